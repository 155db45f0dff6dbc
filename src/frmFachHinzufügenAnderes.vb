''' <summary>
''' Dialog for entering a new subject name with its two flags. The button closes it with OK only for
''' a non-blank name, and the caller then reads the result from Fach.
''' </summary>
Public Class frmFachHinzufügenAnderes

    Private Sub chkHauptfach_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHauptfach.CheckedChanged
        chkSchulaufgabenDoppelt.Enabled = chkHauptfach.Checked
    End Sub


    Private Sub cmdFachHinzufügen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFachHinzufügen.Click
        ' A blank or whitespace-only name leaves DialogResult unset, so the dialog stays open.
        If txtFach.Text.Trim <> "" Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Public ReadOnly Property Fach() As clsStandardFach
        Get
            Dim uFach As New clsStandardFach
            ' The text is stored untrimmed, because only the check in the click handler trims it.
            uFach.Name = Me.txtFach.Text
            uFach.Hauptfach = Me.chkHauptfach.Checked
            uFach.SchulaufgabenDoppelt = Me.chkSchulaufgabenDoppelt.Checked
            Return uFach
        End Get
    End Property
End Class
