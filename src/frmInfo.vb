''' <summary>
''' About box that fills its title and labels from the assembly's application info when constructed,
''' and opens a web page or a mail message from its two link labels.
''' </summary>
Public NotInheritable Class frmInfo

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Set the title of the form.
        Dim applicationTitle As String
        ' An empty assembly title falls back to the assembly name with any extension stripped.
        If My.Application.Info.Title <> "" Then
            applicationTitle = My.Application.Info.Title
        Else
            applicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = String.Format("Info über {0}", applicationTitle)
        ' Initialize all of the text displayed on the About Box.
        Me.LabelProductName.Text = My.Application.Info.ProductName
        Me.LabelVersion.Text = String.Format("Version {0}", My.Application.Info.Version.ToString(3))
        Me.LabelCopyright.Text = My.Application.Info.Copyright
        Me.LabelCompanyName.Text = My.Application.Info.CompanyName

    End Sub

    Private Sub lblLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblLink.LinkClicked
        Try
            e.Link.Visited = True
            ' Any failure to launch the default handler is swallowed, so a click raises no error
            ' from here.
            System.Diagnostics.Process.Start("http://www.grades-app.example/xx/schulnoten")
        Catch

        End Try
    End Sub

    Private Sub lblEmail_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblEmail.LinkClicked
        Try
            e.Link.Visited = True
            System.Diagnostics.Process.Start("mailto:schulnoten@grades-app.example")
        Catch

        End Try
    End Sub
End Class
