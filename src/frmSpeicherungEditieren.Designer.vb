<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSpeicherungEditieren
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSpeicherungEditieren))
        Me.txtSpeicherung = New System.Windows.Forms.TextBox()
        Me.cmdSpeichern = New System.Windows.Forms.Button()
        Me.cmdAbbrechen = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtSpeicherung
        '
        Me.txtSpeicherung.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSpeicherung.Location = New System.Drawing.Point(12, 12)
        Me.txtSpeicherung.MaxLength = 0
        Me.txtSpeicherung.Multiline = True
        Me.txtSpeicherung.Name = "txtSpeicherung"
        Me.txtSpeicherung.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtSpeicherung.Size = New System.Drawing.Size(429, 371)
        Me.txtSpeicherung.TabIndex = 0
        Me.txtSpeicherung.WordWrap = False
        '
        'cmdSpeichern
        '
        Me.cmdSpeichern.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdSpeichern.Location = New System.Drawing.Point(12, 389)
        Me.cmdSpeichern.Name = "cmdSpeichern"
        Me.cmdSpeichern.Size = New System.Drawing.Size(81, 23)
        Me.cmdSpeichern.TabIndex = 1
        Me.cmdSpeichern.Text = "Übernehmen"
        Me.cmdSpeichern.UseVisualStyleBackColor = True
        '
        'cmdAbbrechen
        '
        Me.cmdAbbrechen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAbbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAbbrechen.Location = New System.Drawing.Point(366, 389)
        Me.cmdAbbrechen.Name = "cmdAbbrechen"
        Me.cmdAbbrechen.Size = New System.Drawing.Size(75, 23)
        Me.cmdAbbrechen.TabIndex = 2
        Me.cmdAbbrechen.Text = "Ab&brechen"
        Me.cmdAbbrechen.UseVisualStyleBackColor = True
        '
        'frmSpeicherungEditieren
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdAbbrechen
        Me.ClientSize = New System.Drawing.Size(453, 424)
        Me.Controls.Add(Me.cmdAbbrechen)
        Me.Controls.Add(Me.cmdSpeichern)
        Me.Controls.Add(Me.txtSpeicherung)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(196, 108)
        Me.Name = "frmSpeicherungEditieren"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Speicherung editieren"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents txtSpeicherung As System.Windows.Forms.TextBox
    Private WithEvents cmdSpeichern As System.Windows.Forms.Button
    Private WithEvents cmdAbbrechen As System.Windows.Forms.Button
End Class
