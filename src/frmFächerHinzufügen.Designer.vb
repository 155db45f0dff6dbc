<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFächer
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFächer))
        Me.lstFächer = New System.Windows.Forms.ListBox
        Me.chkHauptfach = New System.Windows.Forms.CheckBox
        Me.chkSchulaufgabenDoppelt = New System.Windows.Forms.CheckBox
        Me.cmdFachHinzufügen = New System.Windows.Forms.Button
        Me.cmdAbbrechen = New System.Windows.Forms.Button
        Me.cmdNeuesFachHinzufügen = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lstFächer
        '
        Me.lstFächer.FormattingEnabled = True
        Me.lstFächer.Location = New System.Drawing.Point(12, 12)
        Me.lstFächer.Name = "lstFächer"
        Me.lstFächer.Size = New System.Drawing.Size(233, 303)
        Me.lstFächer.Sorted = True
        Me.lstFächer.TabIndex = 0
        '
        'chkHauptfach
        '
        Me.chkHauptfach.AutoSize = True
        Me.chkHauptfach.Location = New System.Drawing.Point(12, 321)
        Me.chkHauptfach.Name = "chkHauptfach"
        Me.chkHauptfach.Size = New System.Drawing.Size(76, 17)
        Me.chkHauptfach.TabIndex = 1
        Me.chkHauptfach.Text = "Hauptfach"
        Me.chkHauptfach.UseVisualStyleBackColor = True
        '
        'chkSchulaufgabenDoppelt
        '
        Me.chkSchulaufgabenDoppelt.AutoSize = True
        Me.chkSchulaufgabenDoppelt.Enabled = False
        Me.chkSchulaufgabenDoppelt.Location = New System.Drawing.Point(12, 344)
        Me.chkSchulaufgabenDoppelt.Name = "chkSchulaufgabenDoppelt"
        Me.chkSchulaufgabenDoppelt.Size = New System.Drawing.Size(170, 17)
        Me.chkSchulaufgabenDoppelt.TabIndex = 2
        Me.chkSchulaufgabenDoppelt.Text = "Schulaufgaben zählen doppelt"
        Me.chkSchulaufgabenDoppelt.UseVisualStyleBackColor = True
        '
        'cmdFachHinzufügen
        '
        Me.cmdFachHinzufügen.Location = New System.Drawing.Point(13, 367)
        Me.cmdFachHinzufügen.Name = "cmdFachHinzufügen"
        Me.cmdFachHinzufügen.Size = New System.Drawing.Size(103, 23)
        Me.cmdFachHinzufügen.TabIndex = 3
        Me.cmdFachHinzufügen.Text = "Fach hinzufügen"
        Me.cmdFachHinzufügen.UseVisualStyleBackColor = True
        '
        'cmdAbbrechen
        '
        Me.cmdAbbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAbbrechen.Location = New System.Drawing.Point(122, 367)
        Me.cmdAbbrechen.Name = "cmdAbbrechen"
        Me.cmdAbbrechen.Size = New System.Drawing.Size(75, 23)
        Me.cmdAbbrechen.TabIndex = 4
        Me.cmdAbbrechen.Text = "Ab&brechen"
        Me.cmdAbbrechen.UseVisualStyleBackColor = True
        '
        'cmdNeuesFachHinzufügen
        '
        Me.cmdNeuesFachHinzufügen.Location = New System.Drawing.Point(160, 321)
        Me.cmdNeuesFachHinzufügen.Name = "cmdNeuesFachHinzufügen"
        Me.cmdNeuesFachHinzufügen.Size = New System.Drawing.Size(85, 23)
        Me.cmdNeuesFachHinzufügen.TabIndex = 5
        Me.cmdNeuesFachHinzufügen.Text = "Anderes Fach"
        Me.cmdNeuesFachHinzufügen.UseVisualStyleBackColor = True
        '
        'frmFächer
        '
        Me.AcceptButton = Me.cmdFachHinzufügen
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdAbbrechen
        Me.ClientSize = New System.Drawing.Size(257, 399)
        Me.Controls.Add(Me.cmdNeuesFachHinzufügen)
        Me.Controls.Add(Me.cmdAbbrechen)
        Me.Controls.Add(Me.cmdFachHinzufügen)
        Me.Controls.Add(Me.chkSchulaufgabenDoppelt)
        Me.Controls.Add(Me.chkHauptfach)
        Me.Controls.Add(Me.lstFächer)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFächer"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Fach hinzufügen"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents lstFächer As System.Windows.Forms.ListBox
    Private WithEvents chkHauptfach As System.Windows.Forms.CheckBox
    Private WithEvents chkSchulaufgabenDoppelt As System.Windows.Forms.CheckBox
    Private WithEvents cmdFachHinzufügen As System.Windows.Forms.Button
    Private WithEvents cmdAbbrechen As System.Windows.Forms.Button
    Private WithEvents cmdNeuesFachHinzufügen As System.Windows.Forms.Button
End Class
