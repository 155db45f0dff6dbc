''' <summary>
''' Lets the user edit the saved XML as raw text. The constructor writes the document as indented
''' UTF-8 into memory and loads that text into the text box. The save button closes with OK only
''' after a confirmation. The caller then reads XMLDocument, which parses the current text anew on
''' every access.
''' </summary>
Public Class frmSpeicherungEditieren

    Public Sub New(ByVal document As Xml.XmlDocument)

        ' Dieser Aufruf ist für den Form-Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        Using WriteBuffer As New IO.MemoryStream

            Dim TextWriter As New Xml.XmlTextWriter(WriteBuffer, System.Text.Encoding.UTF8)
            TextWriter.Formatting = Xml.Formatting.Indented
            document.WriteTo(TextWriter)
            TextWriter.Flush()
            WriteBuffer.Flush()
            Dim Reader As New IO.StreamReader(WriteBuffer)
            ' The writer leaves the stream position at the end, so it must be rewound before
            ' ReadToEnd or the text box would be empty.
            WriteBuffer.Seek(0, IO.SeekOrigin.Begin)
            txtSpeicherung.Text = Reader.ReadToEnd()
        End Using
        txtSpeicherung.Select(0, 0)
    End Sub

    Private Sub cmdSpeichern_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSpeichern.Click
        If MessageBox.Show("Sie können ihre Speicherung zerstören, wenn sie einen Fehler in der Datei machen!" & Environment.NewLine & _
                           "Wollen Sie wirklich übernehmen?", "Speicherung editieren", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, _
                           MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            ' Answering No leaves DialogResult unchanged, so the dialog stays open for further
            ' edits.
            Me.DialogResult = DialogResult.OK
        End If
    End Sub

    Friend ReadOnly Property XMLDocument() As Xml.XmlDocument
        Get
            Dim Document As New Xml.XmlDocument
            ' Clearing the resolver stops external entities or DTDs from being fetched. LoadXml
            ' throws if the edited text is not well-formed XML.
            Document.XmlResolver = Nothing
            Document.LoadXml(txtSpeicherung.Text)
            Return Document
        End Get
    End Property

End Class
