<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNeuNote
Inherits System.Windows.Forms.Form
    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdHinzufügen = New System.Windows.Forms.Button
        Me.cmdAbbrechen = New System.Windows.Forms.Button
        Me.optMündliche = New System.Windows.Forms.RadioButton
        Me.optSchriftliche = New System.Windows.Forms.RadioButton
        Me.SuspendLayout()
        '
        'cmdHinzufügen
        '
        Me.cmdHinzufügen.Location = New System.Drawing.Point(12, 58)
        Me.cmdHinzufügen.Name = "cmdHinzufügen"
        Me.cmdHinzufügen.Size = New System.Drawing.Size(75, 23)
        Me.cmdHinzufügen.TabIndex = 0
        Me.cmdHinzufügen.Text = "Hinzufügen"
        Me.cmdHinzufügen.UseVisualStyleBackColor = True
        '
        'cmdAbbrechen
        '
        Me.cmdAbbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAbbrechen.Location = New System.Drawing.Point(177, 58)
        Me.cmdAbbrechen.Name = "cmdAbbrechen"
        Me.cmdAbbrechen.Size = New System.Drawing.Size(75, 23)
        Me.cmdAbbrechen.TabIndex = 1
        Me.cmdAbbrechen.Text = "Ab&brechen"
        Me.cmdAbbrechen.UseVisualStyleBackColor = True
        '
        'optMündliche
        '
        Me.optMündliche.AutoSize = True
        Me.optMündliche.Location = New System.Drawing.Point(12, 12)
        Me.optMündliche.Name = "optMündliche"
        Me.optMündliche.Size = New System.Drawing.Size(314, 17)
        Me.optMündliche.TabIndex = 2
        Me.optMündliche.TabStop = True
        Me.optMündliche.Text = "&Mündliche Note (Ausfragen, Ex, Referate,Unterrichtsbeiträge)"
        Me.optMündliche.UseVisualStyleBackColor = True
        '
        'optSchriftliche
        '
        Me.optSchriftliche.AutoSize = True
        Me.optSchriftliche.Location = New System.Drawing.Point(12, 35)
        Me.optSchriftliche.Name = "optSchriftliche"
        Me.optSchriftliche.Size = New System.Drawing.Size(287, 17)
        Me.optSchriftliche.TabIndex = 3
        Me.optSchriftliche.TabStop = True
        Me.optSchriftliche.Text = "&Schriftliche Note (Schulaufgabe, Kurzarbeit, Facharbeit)"
        Me.optSchriftliche.UseVisualStyleBackColor = True
        '
        'frmNeuNote
        '
        Me.AcceptButton = Me.cmdHinzufügen
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdAbbrechen
        Me.ClientSize = New System.Drawing.Size(326, 87)
        Me.Controls.Add(Me.optSchriftliche)
        Me.Controls.Add(Me.optMündliche)
        Me.Controls.Add(Me.cmdAbbrechen)
        Me.Controls.Add(Me.cmdHinzufügen)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNeuNote"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Neue Note hinzufügen"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents cmdHinzufügen As System.Windows.Forms.Button
    Private WithEvents cmdAbbrechen As System.Windows.Forms.Button
    Private WithEvents optMündliche As System.Windows.Forms.RadioButton
    Private WithEvents optSchriftliche As System.Windows.Forms.RadioButton
End Class
