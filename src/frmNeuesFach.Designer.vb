<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNeuesFach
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
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmbFach = New System.Windows.Forms.ComboBox
        Me.SuspendLayout()
        '
        'cmdHinzufügen
        '
        Me.cmdHinzufügen.Location = New System.Drawing.Point(62, 33)
        Me.cmdHinzufügen.Name = "cmdHinzufügen"
        Me.cmdHinzufügen.Size = New System.Drawing.Size(75, 23)
        Me.cmdHinzufügen.TabIndex = 1
        Me.cmdHinzufügen.Text = "Hinzufügen"
        Me.cmdHinzufügen.UseVisualStyleBackColor = True
        '
        'cmdAbbrechen
        '
        Me.cmdAbbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAbbrechen.Location = New System.Drawing.Point(143, 33)
        Me.cmdAbbrechen.Name = "cmdAbbrechen"
        Me.cmdAbbrechen.Size = New System.Drawing.Size(75, 23)
        Me.cmdAbbrechen.TabIndex = 2
        Me.cmdAbbrechen.Text = "Ab&brechen"
        Me.cmdAbbrechen.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(34, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Fach:"
        '
        'cmbFach
        '
        Me.cmbFach.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbFach.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbFach.FormattingEnabled = True
        Me.cmbFach.Location = New System.Drawing.Point(62, 6)
        Me.cmbFach.Name = "cmbFach"
        Me.cmbFach.Size = New System.Drawing.Size(219, 21)
        Me.cmbFach.TabIndex = 0
        '
        'frmNeuesFach
        '
        Me.AcceptButton = Me.cmdHinzufügen
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdAbbrechen
        Me.ClientSize = New System.Drawing.Size(294, 65)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmbFach)
        Me.Controls.Add(Me.cmdAbbrechen)
        Me.Controls.Add(Me.cmdHinzufügen)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNeuesFach"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Neues Fach"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents cmdHinzufügen As System.Windows.Forms.Button
    Private WithEvents cmdAbbrechen As System.Windows.Forms.Button
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents cmbFach As System.Windows.Forms.ComboBox

End Class
