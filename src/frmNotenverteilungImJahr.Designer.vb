<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNotenverteilungImJahr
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
        Me.cmdSchließen = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbFach = New System.Windows.Forms.ComboBox()
        Me.cmbJahr = New System.Windows.Forms.ComboBox()
        Me.picNotenverteilung = New System.Windows.Forms.PictureBox()
        CType(Me.picNotenverteilung, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdSchließen
        '
        Me.cmdSchließen.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdSchließen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdSchließen.Location = New System.Drawing.Point(323, 519)
        Me.cmdSchließen.Name = "cmdSchließen"
        Me.cmdSchließen.Size = New System.Drawing.Size(75, 23)
        Me.cmdSchließen.TabIndex = 11
        Me.cmdSchließen.Text = "Schlie&ßen"
        Me.cmdSchließen.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Jahrgang:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(196, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Fach:"
        '
        'cmbFach
        '
        Me.cmbFach.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFach.FormattingEnabled = True
        Me.cmbFach.Location = New System.Drawing.Point(236, 6)
        Me.cmbFach.Name = "cmbFach"
        Me.cmbFach.Size = New System.Drawing.Size(121, 21)
        Me.cmbFach.TabIndex = 8
        '
        'cmbJahr
        '
        Me.cmbJahr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbJahr.FormattingEnabled = True
        Me.cmbJahr.Location = New System.Drawing.Point(69, 6)
        Me.cmbJahr.Name = "cmbJahr"
        Me.cmbJahr.Size = New System.Drawing.Size(121, 21)
        Me.cmbJahr.TabIndex = 7
        '
        'picNotenverteilung
        '
        Me.picNotenverteilung.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picNotenverteilung.Location = New System.Drawing.Point(15, 33)
        Me.picNotenverteilung.Name = "picNotenverteilung"
        Me.picNotenverteilung.Size = New System.Drawing.Size(682, 480)
        Me.picNotenverteilung.TabIndex = 6
        Me.picNotenverteilung.TabStop = False
        '
        'frmNotenverteilungImJahr
        '
        Me.AcceptButton = Me.cmdSchließen
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdSchließen
        Me.ClientSize = New System.Drawing.Size(718, 554)
        Me.Controls.Add(Me.cmdSchließen)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbFach)
        Me.Controls.Add(Me.cmbJahr)
        Me.Controls.Add(Me.picNotenverteilung)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNotenverteilungImJahr"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Notenverteilung im Jahr"
        CType(Me.picNotenverteilung, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents cmdSchließen As System.Windows.Forms.Button
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents cmbFach As System.Windows.Forms.ComboBox
    Private WithEvents cmbJahr As System.Windows.Forms.ComboBox
    Private WithEvents picNotenverteilung As System.Windows.Forms.PictureBox
End Class
