<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmZeugnis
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
        Me.lblZeugnis = New System.Windows.Forms.Label()
        Me.tlpZeugnis = New System.Windows.Forms.TableLayoutPanel()
        Me.lblFach2Noten = New System.Windows.Forms.Label()
        Me.lblFach1Noten = New System.Windows.Forms.Label()
        Me.lblFach2 = New System.Windows.Forms.Label()
        Me.lblFach1 = New System.Windows.Forms.Label()
        Me.lblDurchschnitt = New System.Windows.Forms.Label()
        Me.lblDatum = New System.Windows.Forms.Label()
        Me.cmdSchließen = New System.Windows.Forms.Button()
        Me.optZurZeit = New System.Windows.Forms.RadioButton()
        Me.optJahresZeugnis = New System.Windows.Forms.RadioButton()
        Me.optZwischenZeugnis = New System.Windows.Forms.RadioButton()
        Me.tlpZeugnis.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblZeugnis
        '
        Me.lblZeugnis.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblZeugnis.Font = New System.Drawing.Font("Comic Sans MS", 22.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblZeugnis.Location = New System.Drawing.Point(12, 28)
        Me.lblZeugnis.Name = "lblZeugnis"
        Me.lblZeugnis.Size = New System.Drawing.Size(563, 42)
        Me.lblZeugnis.TabIndex = 0
        Me.lblZeugnis.Text = "Zeugnis für {0}"
        Me.lblZeugnis.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tlpZeugnis
        '
        Me.tlpZeugnis.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tlpZeugnis.ColumnCount = 4
        Me.tlpZeugnis.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpZeugnis.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 52.0!))
        Me.tlpZeugnis.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpZeugnis.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 53.0!))
        Me.tlpZeugnis.Controls.Add(Me.lblFach2Noten, 3, 0)
        Me.tlpZeugnis.Controls.Add(Me.lblFach1Noten, 1, 0)
        Me.tlpZeugnis.Controls.Add(Me.lblFach2, 2, 0)
        Me.tlpZeugnis.Controls.Add(Me.lblFach1, 0, 0)
        Me.tlpZeugnis.Location = New System.Drawing.Point(12, 120)
        Me.tlpZeugnis.Name = "tlpZeugnis"
        Me.tlpZeugnis.RowCount = 1
        Me.tlpZeugnis.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpZeugnis.Size = New System.Drawing.Size(563, 292)
        Me.tlpZeugnis.TabIndex = 1
        '
        'lblFach2Noten
        '
        Me.lblFach2Noten.AutoSize = True
        Me.lblFach2Noten.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFach2Noten.Location = New System.Drawing.Point(513, 0)
        Me.lblFach2Noten.Name = "lblFach2Noten"
        Me.lblFach2Noten.Size = New System.Drawing.Size(0, 18)
        Me.lblFach2Noten.TabIndex = 4
        '
        'lblFach1Noten
        '
        Me.lblFach1Noten.AutoSize = True
        Me.lblFach1Noten.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFach1Noten.Location = New System.Drawing.Point(232, 0)
        Me.lblFach1Noten.Name = "lblFach1Noten"
        Me.lblFach1Noten.Size = New System.Drawing.Size(0, 18)
        Me.lblFach1Noten.TabIndex = 5
        '
        'lblFach2
        '
        Me.lblFach2.AutoSize = True
        Me.lblFach2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFach2.Location = New System.Drawing.Point(284, 0)
        Me.lblFach2.Name = "lblFach2"
        Me.lblFach2.Size = New System.Drawing.Size(0, 18)
        Me.lblFach2.TabIndex = 6
        '
        'lblFach1
        '
        Me.lblFach1.AutoSize = True
        Me.lblFach1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFach1.Location = New System.Drawing.Point(3, 0)
        Me.lblFach1.Name = "lblFach1"
        Me.lblFach1.Size = New System.Drawing.Size(0, 18)
        Me.lblFach1.TabIndex = 0
        '
        'lblDurchschnitt
        '
        Me.lblDurchschnitt.AutoSize = True
        Me.lblDurchschnitt.Location = New System.Drawing.Point(12, 104)
        Me.lblDurchschnitt.Name = "lblDurchschnitt"
        Me.lblDurchschnitt.Size = New System.Drawing.Size(104, 13)
        Me.lblDurchschnitt.TabIndex = 2
        Me.lblDurchschnitt.Text = "Gesamtdurchschnitt:"
        '
        'lblDatum
        '
        Me.lblDatum.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDatum.Location = New System.Drawing.Point(312, 5)
        Me.lblDatum.Name = "lblDatum"
        Me.lblDatum.Size = New System.Drawing.Size(263, 23)
        Me.lblDatum.TabIndex = 3
        Me.lblDatum.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmdSchließen
        '
        Me.cmdSchließen.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdSchließen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdSchließen.Location = New System.Drawing.Point(256, 418)
        Me.cmdSchließen.Name = "cmdSchließen"
        Me.cmdSchließen.Size = New System.Drawing.Size(75, 23)
        Me.cmdSchließen.TabIndex = 3
        Me.cmdSchließen.Text = "Schlie&ßen"
        Me.cmdSchließen.UseVisualStyleBackColor = True
        '
        'optZurZeit
        '
        Me.optZurZeit.AutoSize = True
        Me.optZurZeit.Checked = True
        Me.optZurZeit.Location = New System.Drawing.Point(12, 73)
        Me.optZurZeit.Name = "optZurZeit"
        Me.optZurZeit.Size = New System.Drawing.Size(62, 17)
        Me.optZurZeit.TabIndex = 0
        Me.optZurZeit.TabStop = True
        Me.optZurZeit.Text = "Zur Zeit"
        Me.optZurZeit.UseVisualStyleBackColor = True
        '
        'optJahresZeugnis
        '
        Me.optJahresZeugnis.AutoSize = True
        Me.optJahresZeugnis.Location = New System.Drawing.Point(220, 73)
        Me.optJahresZeugnis.Name = "optJahresZeugnis"
        Me.optJahresZeugnis.Size = New System.Drawing.Size(92, 17)
        Me.optJahresZeugnis.TabIndex = 2
        Me.optJahresZeugnis.Text = "Jahreszeugnis"
        Me.optJahresZeugnis.UseVisualStyleBackColor = True
        '
        'optZwischenZeugnis
        '
        Me.optZwischenZeugnis.AutoSize = True
        Me.optZwischenZeugnis.Location = New System.Drawing.Point(89, 73)
        Me.optZwischenZeugnis.Name = "optZwischenZeugnis"
        Me.optZwischenZeugnis.Size = New System.Drawing.Size(107, 17)
        Me.optZwischenZeugnis.TabIndex = 1
        Me.optZwischenZeugnis.Text = "Zwischenzeugnis"
        Me.optZwischenZeugnis.UseVisualStyleBackColor = True
        '
        'frmZeugnis
        '
        Me.AcceptButton = Me.cmdSchließen
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdSchließen
        Me.ClientSize = New System.Drawing.Size(587, 453)
        Me.Controls.Add(Me.cmdSchließen)
        Me.Controls.Add(Me.tlpZeugnis)
        Me.Controls.Add(Me.optJahresZeugnis)
        Me.Controls.Add(Me.optZurZeit)
        Me.Controls.Add(Me.optZwischenZeugnis)
        Me.Controls.Add(Me.lblZeugnis)
        Me.Controls.Add(Me.lblDurchschnitt)
        Me.Controls.Add(Me.lblDatum)
        Me.MinimumSize = New System.Drawing.Size(320, 211)
        Me.Name = "frmZeugnis"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Zeugnis"
        Me.tlpZeugnis.ResumeLayout(False)
        Me.tlpZeugnis.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents lblZeugnis As System.Windows.Forms.Label
    Private WithEvents tlpZeugnis As System.Windows.Forms.TableLayoutPanel
    Private WithEvents lblFach1 As System.Windows.Forms.Label
    Private WithEvents lblDurchschnitt As System.Windows.Forms.Label
    Private WithEvents lblDatum As System.Windows.Forms.Label
    Private WithEvents cmdSchließen As System.Windows.Forms.Button
    Private WithEvents optZurZeit As System.Windows.Forms.RadioButton
    Private WithEvents optJahresZeugnis As System.Windows.Forms.RadioButton
    Private WithEvents optZwischenZeugnis As System.Windows.Forms.RadioButton
    Private WithEvents lblFach2Noten As System.Windows.Forms.Label
    Private WithEvents lblFach1Noten As System.Windows.Forms.Label
    Private WithEvents lblFach2 As System.Windows.Forms.Label
End Class
