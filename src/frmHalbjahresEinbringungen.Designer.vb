<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHalbjahresEinbringungen
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows-Formular-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows-Formular-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows-Formular-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lsvFächerHalbjahre = New System.Windows.Forms.ListView()
        Me.FachSpalte = New System.Windows.Forms.ColumnHeader()
        Me.HJ1Spalte = New System.Windows.Forms.ColumnHeader()
        Me.HJ2Spalte = New System.Windows.Forms.ColumnHeader()
        Me.HJ3Spalte = New System.Windows.Forms.ColumnHeader()
        Me.HJ4Spalte = New System.Windows.Forms.ColumnHeader()
        Me.FacharbeitSpalte = New System.Windows.Forms.ColumnHeader()
        Me.AbiturSpalte = New System.Windows.Forms.ColumnHeader()
        Me.GesamtSpalte = New System.Windows.Forms.ColumnHeader()
        Me.lblGrundkurse = New System.Windows.Forms.Label()
        Me.lblLeistungskurse = New System.Windows.Forms.Label()
        Me.lblAbi = New System.Windows.Forms.Label()
        Me.lblGesamt = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdSchließen = New System.Windows.Forms.Button()
        Me.tlpGesamtPunkte = New System.Windows.Forms.TableLayoutPanel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tlpGesamtPunkte.SuspendLayout()
        Me.SuspendLayout()
        '
        'lsvFächerHalbjahre
        '
        Me.lsvFächerHalbjahre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lsvFächerHalbjahre.BackColor = System.Drawing.SystemColors.Window
        Me.lsvFächerHalbjahre.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.FachSpalte, Me.HJ1Spalte, Me.HJ2Spalte, Me.HJ3Spalte, Me.HJ4Spalte, Me.FacharbeitSpalte, Me.AbiturSpalte, Me.GesamtSpalte})
        Me.lsvFächerHalbjahre.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lsvFächerHalbjahre.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lsvFächerHalbjahre.HideSelection = False
        Me.lsvFächerHalbjahre.Location = New System.Drawing.Point(12, 12)
        Me.lsvFächerHalbjahre.MultiSelect = False
        Me.lsvFächerHalbjahre.Name = "lsvFächerHalbjahre"
        Me.lsvFächerHalbjahre.Size = New System.Drawing.Size(697, 264)
        Me.lsvFächerHalbjahre.TabIndex = 0
        Me.lsvFächerHalbjahre.UseCompatibleStateImageBehavior = False
        Me.lsvFächerHalbjahre.View = System.Windows.Forms.View.Details
        '
        'FachSpalte
        '
        Me.FachSpalte.Text = "Fach"
        Me.FachSpalte.Width = 127
        '
        'HJ1Spalte
        '
        Me.HJ1Spalte.Text = "1. Semester"
        Me.HJ1Spalte.Width = 78
        '
        'HJ2Spalte
        '
        Me.HJ2Spalte.Text = "2. Semester"
        Me.HJ2Spalte.Width = 75
        '
        'HJ3Spalte
        '
        Me.HJ3Spalte.Text = "3. Semester"
        Me.HJ3Spalte.Width = 80
        '
        'HJ4Spalte
        '
        Me.HJ4Spalte.Text = "4. Semester"
        Me.HJ4Spalte.Width = 76
        '
        'FacharbeitSpalte
        '
        Me.FacharbeitSpalte.Text = "Facharbeit"
        Me.FacharbeitSpalte.Width = 68
        '
        'AbiturSpalte
        '
        Me.AbiturSpalte.Text = "Abitur"
        '
        'GesamtSpalte
        '
        Me.GesamtSpalte.Text = "Gesamt einbringung"
        Me.GesamtSpalte.Width = 108
        '
        'lblGrundkurse
        '
        Me.lblGrundkurse.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblGrundkurse.AutoSize = True
        Me.lblGrundkurse.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblGrundkurse.Location = New System.Drawing.Point(295, 0)
        Me.lblGrundkurse.Name = "lblGrundkurse"
        Me.lblGrundkurse.Size = New System.Drawing.Size(0, 13)
        Me.lblGrundkurse.TabIndex = 2
        '
        'lblLeistungskurse
        '
        Me.lblLeistungskurse.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblLeistungskurse.AutoSize = True
        Me.lblLeistungskurse.BackColor = System.Drawing.Color.SandyBrown
        Me.lblLeistungskurse.Location = New System.Drawing.Point(295, 13)
        Me.lblLeistungskurse.Name = "lblLeistungskurse"
        Me.lblLeistungskurse.Size = New System.Drawing.Size(0, 13)
        Me.lblLeistungskurse.TabIndex = 3
        '
        'lblAbi
        '
        Me.lblAbi.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblAbi.AutoSize = True
        Me.lblAbi.BackColor = System.Drawing.Color.Gold
        Me.lblAbi.Location = New System.Drawing.Point(295, 26)
        Me.lblAbi.Name = "lblAbi"
        Me.lblAbi.Size = New System.Drawing.Size(0, 13)
        Me.lblAbi.TabIndex = 4
        '
        'lblGesamt
        '
        Me.lblGesamt.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblGesamt.AutoSize = True
        Me.lblGesamt.Location = New System.Drawing.Point(295, 39)
        Me.lblGesamt.Name = "lblGesamt"
        Me.lblGesamt.Size = New System.Drawing.Size(0, 13)
        Me.lblGesamt.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(499, 279)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(210, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "(Werte in Klammern sind Hochrechnungen)"
        '
        'cmdSchließen
        '
        Me.cmdSchließen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSchließen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdSchließen.Location = New System.Drawing.Point(634, 311)
        Me.cmdSchließen.Name = "cmdSchließen"
        Me.cmdSchließen.Size = New System.Drawing.Size(75, 23)
        Me.cmdSchließen.TabIndex = 1
        Me.cmdSchließen.Text = "Schli&eßen"
        Me.cmdSchließen.UseVisualStyleBackColor = True
        '
        'tlpGesamtPunkte
        '
        Me.tlpGesamtPunkte.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tlpGesamtPunkte.AutoSize = True
        Me.tlpGesamtPunkte.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tlpGesamtPunkte.ColumnCount = 2
        Me.tlpGesamtPunkte.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpGesamtPunkte.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpGesamtPunkte.Controls.Add(Me.lblGrundkurse, 1, 0)
        Me.tlpGesamtPunkte.Controls.Add(Me.lblLeistungskurse, 1, 1)
        Me.tlpGesamtPunkte.Controls.Add(Me.lblAbi, 1, 2)
        Me.tlpGesamtPunkte.Controls.Add(Me.lblGesamt, 1, 3)
        Me.tlpGesamtPunkte.Controls.Add(Me.Label2, 0, 3)
        Me.tlpGesamtPunkte.Controls.Add(Me.Label3, 0, 2)
        Me.tlpGesamtPunkte.Controls.Add(Me.Label4, 0, 1)
        Me.tlpGesamtPunkte.Controls.Add(Me.Label5, 0, 0)
        Me.tlpGesamtPunkte.Location = New System.Drawing.Point(12, 282)
        Me.tlpGesamtPunkte.Name = "tlpGesamtPunkte"
        Me.tlpGesamtPunkte.RowCount = 4
        Me.tlpGesamtPunkte.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpGesamtPunkte.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpGesamtPunkte.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpGesamtPunkte.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpGesamtPunkte.Size = New System.Drawing.Size(298, 52)
        Me.tlpGesamtPunkte.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label2.AutoSize = True
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(188, 39)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(101, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Gesamt Punkte: "
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label3.AutoSize = True
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label3.Location = New System.Drawing.Point(7, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(282, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Punkte aus 4 Abiturfächern (4. Semester + Abiturprüfung): "
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label4.AutoSize = True
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label4.Location = New System.Drawing.Point(3, 13)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(286, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Punkte aus Leistungskursen (1.-3. Semester + Facharbeit): "
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label5.AutoSize = True
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label5.Location = New System.Drawing.Point(106, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(183, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Punkte aus 22 Grundkurshalbjahren: "
        '
        'frmHalbjahresEinbringungen
        '
        Me.AcceptButton = Me.cmdSchließen
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdSchließen
        Me.ClientSize = New System.Drawing.Size(721, 346)
        Me.Controls.Add(Me.tlpGesamtPunkte)
        Me.Controls.Add(Me.cmdSchließen)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lsvFächerHalbjahre)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(599, 158)
        Me.Name = "frmHalbjahresEinbringungen"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Halbjahres Einbringungen"
        Me.tlpGesamtPunkte.ResumeLayout(False)
        Me.tlpGesamtPunkte.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents lsvFächerHalbjahre As System.Windows.Forms.ListView
    Private WithEvents FachSpalte As System.Windows.Forms.ColumnHeader
    Private WithEvents HJ1Spalte As System.Windows.Forms.ColumnHeader
    Private WithEvents HJ2Spalte As System.Windows.Forms.ColumnHeader
    Private WithEvents HJ3Spalte As System.Windows.Forms.ColumnHeader
    Private WithEvents HJ4Spalte As System.Windows.Forms.ColumnHeader
    Private WithEvents GesamtSpalte As System.Windows.Forms.ColumnHeader
    Private WithEvents FacharbeitSpalte As System.Windows.Forms.ColumnHeader
    Private WithEvents AbiturSpalte As System.Windows.Forms.ColumnHeader
    Private WithEvents lblGrundkurse As System.Windows.Forms.Label
    Private WithEvents lblLeistungskurse As System.Windows.Forms.Label
    Private WithEvents lblAbi As System.Windows.Forms.Label
    Private WithEvents lblGesamt As System.Windows.Forms.Label
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents cmdSchließen As System.Windows.Forms.Button
    Private WithEvents tlpGesamtPunkte As System.Windows.Forms.TableLayoutPanel
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents Label5 As System.Windows.Forms.Label
End Class
