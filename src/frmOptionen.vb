''' <summary>
''' Options dialog that edits the number of upcoming Schulaufgaben and the auto-update setting.
''' Validating keeps focus in the count box until it holds a non-negative integer and shows the
''' message through erpOptionen. The properties read and write the controls directly.
''' </summary>
Public Class frmOptionen

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub txtNächsteSchulaufgaben_Validating(ByVal sender As Object, _
                                                  ByVal e As System.ComponentModel.CancelEventArgs) _
                                                  Handles txtNächsteSchulaufgaben.Validating
        Dim result As Integer
        If Integer.TryParse(txtNächsteSchulaufgaben.Text, result) AndAlso result >= 0 Then
            erpOptionen.SetError(txtNächsteSchulaufgaben, "")
        Else
            erpOptionen.SetError(txtNächsteSchulaufgaben, "Geben Sie eine natürliche Zahl ein.")
            e.Cancel = True
        End If
    End Sub

    Friend Property Option_NächsteSchCount() As Integer
        Get
            ' Relies on Validating having accepted the text; Integer.Parse throws on text that is
            ' not an integer.
            Return Integer.Parse(txtNächsteSchulaufgaben.Text)
        End Get
        Set(ByVal value As Integer)
            txtNächsteSchulaufgaben.Text = value.ToString
        End Set
    End Property

    Friend Property Option_AutoUpdate() As Boolean
        Get
            Return Me.chkAutoUpdate.Checked
        End Get
        Set(ByVal value As Boolean)
            chkAutoUpdate.Checked = value
        End Set
    End Property

End Class
