Public Class frmNeuesFach

    Sub New(ByVal facher() As Object)

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        cmbFach.Items.AddRange(facher)
    End Sub
    Private Sub cmdHinzufügen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHinzufügen.Click
        ' Empty or blank input leaves the dialog open, because Fach is trimmed before the check.
        If Fach <> "" Then DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Friend ReadOnly Property Fach() As String
        Get
            ' Text is read instead of the selected item, so names typed outside the list are
            ' accepted.
            Return cmbFach.Text.Trim
        End Get
    End Property
End Class
