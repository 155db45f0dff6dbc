<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNotenstatistik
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNotenstatistik))
        Me.picStatistik = New System.Windows.Forms.PictureBox
        Me.cmbJahr = New System.Windows.Forms.ComboBox
        Me.cmbFach = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmdSchließen = New System.Windows.Forms.Button
        CType(Me.picStatistik, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picStatistik
        '
        Me.picStatistik.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picStatistik.Location = New System.Drawing.Point(15, 33)
        Me.picStatistik.Name = "picStatistik"
        Me.picStatistik.Size = New System.Drawing.Size(477, 390)
        Me.picStatistik.TabIndex = 0
        Me.picStatistik.TabStop = False
        '
        'cmbJahr
        '
        Me.cmbJahr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbJahr.FormattingEnabled = True
        Me.cmbJahr.Location = New System.Drawing.Point(69, 6)
        Me.cmbJahr.Name = "cmbJahr"
        Me.cmbJahr.Size = New System.Drawing.Size(121, 21)
        Me.cmbJahr.TabIndex = 1
        '
        'cmbFach
        '
        Me.cmbFach.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFach.FormattingEnabled = True
        Me.cmbFach.Location = New System.Drawing.Point(236, 6)
        Me.cmbFach.Name = "cmbFach"
        Me.cmbFach.Size = New System.Drawing.Size(121, 21)
        Me.cmbFach.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(196, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Fach:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Jahrgang:"
        '
        'cmdSchließen
        '
        Me.cmdSchließen.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdSchließen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdSchließen.Location = New System.Drawing.Point(213, 429)
        Me.cmdSchließen.Name = "cmdSchließen"
        Me.cmdSchließen.Size = New System.Drawing.Size(75, 23)
        Me.cmdSchließen.TabIndex = 5
        Me.cmdSchließen.Text = "Schlie&ßen"
        Me.cmdSchließen.UseVisualStyleBackColor = True
        '
        'frmNotenstatistik
        '
        Me.AcceptButton = Me.cmdSchließen
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdSchließen
        Me.ClientSize = New System.Drawing.Size(502, 464)
        Me.Controls.Add(Me.cmdSchließen)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbFach)
        Me.Controls.Add(Me.cmbJahr)
        Me.Controls.Add(Me.picStatistik)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNotenstatistik"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Notenstatistik"
        CType(Me.picStatistik, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents picStatistik As System.Windows.Forms.PictureBox
    Private WithEvents cmbJahr As System.Windows.Forms.ComboBox
    Private WithEvents cmbFach As System.Windows.Forms.ComboBox
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents cmdSchließen As System.Windows.Forms.Button
End Class
