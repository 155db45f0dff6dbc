''' <summary>
''' Dialog that edits a subject's Hauptfach and SchulaufgabenDoppelt flags through two checkboxes,
''' where chkSchulaufgabenDoppelt stays enabled only while chkHauptfach is checked.
''' </summary>
Public Class frmFachBearbeiten
    Private Sub chkHauptfach_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHauptfach.CheckedChanged
        chkSchulaufgabenDoppelt.Enabled = chkHauptfach.Checked
    End Sub
    Friend Property HauptFach() As Boolean
        Set(ByVal value As Boolean)
            chkHauptfach.Checked = value
            ' Enabled is also set here, because CheckedChanged does not fire when the assigned
            ' value equals the current one.
            chkSchulaufgabenDoppelt.Enabled = value
        End Set
        Get
            Return chkHauptfach.Checked
        End Get
    End Property
    Friend Property SchulaufgabenDoppelt() As Boolean
        Set(ByVal value As Boolean)
            chkSchulaufgabenDoppelt.Checked = value
        End Set
        Get
            Return chkSchulaufgabenDoppelt.Checked
        End Get
    End Property
End Class
