<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFachHinzufügenAnderes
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFachHinzufügenAnderes))
        Me.cmdAbbrechen = New System.Windows.Forms.Button
        Me.cmdFachHinzufügen = New System.Windows.Forms.Button
        Me.chkHauptfach = New System.Windows.Forms.CheckBox
        Me.chkSchulaufgabenDoppelt = New System.Windows.Forms.CheckBox
        Me.txtFach = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cmdAbbrechen
        '
        Me.cmdAbbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAbbrechen.Location = New System.Drawing.Point(117, 98)
        Me.cmdAbbrechen.Name = "cmdAbbrechen"
        Me.cmdAbbrechen.Size = New System.Drawing.Size(75, 23)
        Me.cmdAbbrechen.TabIndex = 4
        Me.cmdAbbrechen.Text = "Ab&brechen"
        Me.cmdAbbrechen.UseVisualStyleBackColor = True
        '
        'cmdFachHinzufügen
        '
        Me.cmdFachHinzufügen.Location = New System.Drawing.Point(12, 98)
        Me.cmdFachHinzufügen.Name = "cmdFachHinzufügen"
        Me.cmdFachHinzufügen.Size = New System.Drawing.Size(99, 23)
        Me.cmdFachHinzufügen.TabIndex = 3
        Me.cmdFachHinzufügen.Text = "Fach hinzufügen"
        Me.cmdFachHinzufügen.UseVisualStyleBackColor = True
        '
        'chkHauptfach
        '
        Me.chkHauptfach.AutoSize = True
        Me.chkHauptfach.Location = New System.Drawing.Point(12, 52)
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
        Me.chkSchulaufgabenDoppelt.Location = New System.Drawing.Point(12, 75)
        Me.chkSchulaufgabenDoppelt.Name = "chkSchulaufgabenDoppelt"
        Me.chkSchulaufgabenDoppelt.Size = New System.Drawing.Size(170, 17)
        Me.chkSchulaufgabenDoppelt.TabIndex = 2
        Me.chkSchulaufgabenDoppelt.Text = "Schulaufgaben zählen doppelt"
        Me.chkSchulaufgabenDoppelt.UseVisualStyleBackColor = True
        '
        'txtFach
        '
        Me.txtFach.Location = New System.Drawing.Point(12, 25)
        Me.txtFach.Name = "txtFach"
        Me.txtFach.Size = New System.Drawing.Size(243, 20)
        Me.txtFach.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Name des Fachs:"
        '
        'frmFachHinzufügenAnderes
        '
        Me.AcceptButton = Me.cmdFachHinzufügen
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdAbbrechen
        Me.ClientSize = New System.Drawing.Size(267, 129)
        Me.Controls.Add(Me.txtFach)
        Me.Controls.Add(Me.chkSchulaufgabenDoppelt)
        Me.Controls.Add(Me.chkHauptfach)
        Me.Controls.Add(Me.cmdFachHinzufügen)
        Me.Controls.Add(Me.cmdAbbrechen)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFachHinzufügenAnderes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Anderes Fach hinzufügen"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents cmdAbbrechen As System.Windows.Forms.Button
    Private WithEvents cmdFachHinzufügen As System.Windows.Forms.Button
    Private WithEvents chkHauptfach As System.Windows.Forms.CheckBox
    Private WithEvents chkSchulaufgabenDoppelt As System.Windows.Forms.CheckBox
    Private WithEvents txtFach As System.Windows.Forms.TextBox
    Private WithEvents Label1 As System.Windows.Forms.Label
End Class
