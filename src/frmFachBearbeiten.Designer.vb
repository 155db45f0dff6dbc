<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFachBearbeiten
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFachBearbeiten))
        Me.cmdAbbrechen = New System.Windows.Forms.Button
        Me.cmdOk = New System.Windows.Forms.Button
        Me.chkHauptfach = New System.Windows.Forms.CheckBox
        Me.chkSchulaufgabenDoppelt = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'cmdAbbrechen
        '
        Me.cmdAbbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAbbrechen.Location = New System.Drawing.Point(107, 58)
        Me.cmdAbbrechen.Name = "cmdAbbrechen"
        Me.cmdAbbrechen.Size = New System.Drawing.Size(75, 23)
        Me.cmdAbbrechen.TabIndex = 0
        Me.cmdAbbrechen.Text = "Ab&brechen"
        Me.cmdAbbrechen.UseVisualStyleBackColor = True
        '
        'cmdOk
        '
        Me.cmdOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOk.Location = New System.Drawing.Point(13, 58)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(75, 23)
        Me.cmdOk.TabIndex = 1
        Me.cmdOk.Text = "O&k"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'chkHauptfach
        '
        Me.chkHauptfach.AutoSize = True
        Me.chkHauptfach.Location = New System.Drawing.Point(12, 12)
        Me.chkHauptfach.Name = "chkHauptfach"
        Me.chkHauptfach.Size = New System.Drawing.Size(76, 17)
        Me.chkHauptfach.TabIndex = 2
        Me.chkHauptfach.Text = "Hauptfach"
        Me.chkHauptfach.UseVisualStyleBackColor = True
        '
        'chkSchulaufgabenDoppelt
        '
        Me.chkSchulaufgabenDoppelt.AutoSize = True
        Me.chkSchulaufgabenDoppelt.Location = New System.Drawing.Point(12, 35)
        Me.chkSchulaufgabenDoppelt.Name = "chkSchulaufgabenDoppelt"
        Me.chkSchulaufgabenDoppelt.Size = New System.Drawing.Size(170, 17)
        Me.chkSchulaufgabenDoppelt.TabIndex = 3
        Me.chkSchulaufgabenDoppelt.Text = "Schulaufgaben zählen doppelt"
        Me.chkSchulaufgabenDoppelt.UseVisualStyleBackColor = True
        '
        'frmFachBearbeiten
        '
        Me.AcceptButton = Me.cmdOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdAbbrechen
        Me.ClientSize = New System.Drawing.Size(196, 92)
        Me.Controls.Add(Me.chkSchulaufgabenDoppelt)
        Me.Controls.Add(Me.chkHauptfach)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.cmdAbbrechen)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFachBearbeiten"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Fach bearbeiten"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents cmdAbbrechen As System.Windows.Forms.Button
    Private WithEvents cmdOk As System.Windows.Forms.Button
    Private WithEvents chkHauptfach As System.Windows.Forms.CheckBox
    Private WithEvents chkSchulaufgabenDoppelt As System.Windows.Forms.CheckBox
End Class
