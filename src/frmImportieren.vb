''' <summary>
''' Closes with OK on the import button; the caller then reads the entered text through ImportText.
''' </summary>
Public Class frmImportieren

    Private Sub cmdImportieren_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles cmdImportieren.Click
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Friend ReadOnly Property ImportText() As String
        Get
            Return txtImport.Text
        End Get
    End Property

End Class
