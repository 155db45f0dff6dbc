<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportieren
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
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
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich. Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportieren))
        Me.txtImport = New System.Windows.Forms.TextBox
        Me.cmdImportieren = New System.Windows.Forms.Button
        Me.cmdAbbrechen = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'txtImport
        '
        Me.txtImport.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtImport.Location = New System.Drawing.Point(12, 12)
        Me.txtImport.MaxLength = 0
        Me.txtImport.Multiline = True
        Me.txtImport.Name = "txtImport"
        Me.txtImport.Size = New System.Drawing.Size(554, 400)
        Me.txtImport.TabIndex = 0
        '
        'cmdImportieren
        '
        Me.cmdImportieren.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdImportieren.Location = New System.Drawing.Point(252, 418)
        Me.cmdImportieren.Name = "cmdImportieren"
        Me.cmdImportieren.Size = New System.Drawing.Size(75, 23)
        Me.cmdImportieren.TabIndex = 1
        Me.cmdImportieren.Text = "Importieren"
        Me.cmdImportieren.UseVisualStyleBackColor = True
        '
        'cmdAbbrechen
        '
        Me.cmdAbbrechen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAbbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAbbrechen.Location = New System.Drawing.Point(491, 418)
        Me.cmdAbbrechen.Name = "cmdAbbrechen"
        Me.cmdAbbrechen.Size = New System.Drawing.Size(75, 23)
        Me.cmdAbbrechen.TabIndex = 2
        Me.cmdAbbrechen.Text = "Ab&brechen"
        Me.cmdAbbrechen.UseVisualStyleBackColor = True
        '
        'frmImportieren
        '
        Me.AcceptButton = Me.cmdImportieren
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdAbbrechen
        Me.ClientSize = New System.Drawing.Size(578, 453)
        Me.Controls.Add(Me.cmdAbbrechen)
        Me.Controls.Add(Me.cmdImportieren)
        Me.Controls.Add(Me.txtImport)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmImportieren"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Alte Speicherungen importieren"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents txtImport As System.Windows.Forms.TextBox
    Private WithEvents cmdImportieren As System.Windows.Forms.Button
    Private WithEvents cmdAbbrechen As System.Windows.Forms.Button
End Class
