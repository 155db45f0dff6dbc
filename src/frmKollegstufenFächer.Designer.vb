<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKollegstufenFächer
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim ListViewGroup1 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("SLK", System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewGroup2 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("GPR", System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewGroup3 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("MNT", System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewGroup4 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("Sport", System.Windows.Forms.HorizontalAlignment.Left)
        Me.cmbLK1 = New System.Windows.Forms.ComboBox
        Me.cmbLK2 = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lsvGrundKurs = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.cmdEntfernen = New System.Windows.Forms.Button
        Me.cmdHinzufügen = New System.Windows.Forms.Button
        Me.pnlFach = New System.Windows.Forms.Panel
        Me.txtEHalbjahr = New System.Windows.Forms.TextBox
        Me.chkColloquium = New System.Windows.Forms.CheckBox
        Me.chk13Klasse = New System.Windows.Forms.CheckBox
        Me.chk12Klasse = New System.Windows.Forms.CheckBox
        Me.chk3Fach = New System.Windows.Forms.CheckBox
        Me.cmbFeld = New System.Windows.Forms.ComboBox
        Me.txtGKS = New System.Windows.Forms.TextBox
        Me.cmbFach = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmdAbbrechen = New System.Windows.Forms.Button
        Me.cmdOk = New System.Windows.Forms.Button
        Me.lblStunden = New System.Windows.Forms.Label
        Me.tmrFächer = New System.Windows.Forms.Timer(Me.components)
        Me.pnlFach.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmbLK1
        '
        Me.cmbLK1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbLK1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbLK1.FormattingEnabled = True
        Me.cmbLK1.Location = New System.Drawing.Point(102, 6)
        Me.cmbLK1.Name = "cmbLK1"
        Me.cmbLK1.Size = New System.Drawing.Size(234, 21)
        Me.cmbLK1.TabIndex = 0
        '
        'cmbLK2
        '
        Me.cmbLK2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbLK2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbLK2.FormattingEnabled = True
        Me.cmbLK2.Location = New System.Drawing.Point(102, 30)
        Me.cmbLK2.Name = "cmbLK2"
        Me.cmbLK2.Size = New System.Drawing.Size(234, 21)
        Me.cmbLK2.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "1. Leistungskurs"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(84, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "2. Leistungskurs"
        '
        'lsvGrundKurs
        '
        Me.lsvGrundKurs.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lsvGrundKurs.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader5, Me.ColumnHeader7, Me.ColumnHeader4})
        Me.lsvGrundKurs.FullRowSelect = True
        ListViewGroup1.Header = "SLK"
        ListViewGroup1.Name = "ListViewGroup1"
        ListViewGroup1.Tag = "0"
        ListViewGroup2.Header = "GPR"
        ListViewGroup2.Name = "ListViewGroup2"
        ListViewGroup2.Tag = "1"
        ListViewGroup3.Header = "MNT"
        ListViewGroup3.Name = "ListViewGroup3"
        ListViewGroup3.Tag = "2"
        ListViewGroup4.Header = "Sport"
        ListViewGroup4.Name = "ListViewGroup4"
        ListViewGroup4.Tag = "3"
        Me.lsvGrundKurs.Groups.AddRange(New System.Windows.Forms.ListViewGroup() {ListViewGroup1, ListViewGroup2, ListViewGroup3, ListViewGroup4})
        Me.lsvGrundKurs.HideSelection = False
        Me.lsvGrundKurs.Location = New System.Drawing.Point(12, 57)
        Me.lsvGrundKurs.MultiSelect = False
        Me.lsvGrundKurs.Name = "lsvGrundKurs"
        Me.lsvGrundKurs.Size = New System.Drawing.Size(587, 348)
        Me.lsvGrundKurs.TabIndex = 2
        Me.lsvGrundKurs.UseCompatibleStateImageBehavior = False
        Me.lsvGrundKurs.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Fach"
        Me.ColumnHeader1.Width = 93
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "GKS"
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "12. Klasse"
        Me.ColumnHeader3.Width = 64
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "13. Klasse"
        Me.ColumnHeader5.Width = 70
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "3./4. Abiturfach"
        Me.ColumnHeader7.Width = 101
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Einbringungspflicht"
        Me.ColumnHeader4.Width = 107
        '
        'cmdEntfernen
        '
        Me.cmdEntfernen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdEntfernen.Location = New System.Drawing.Point(605, 86)
        Me.cmdEntfernen.Name = "cmdEntfernen"
        Me.cmdEntfernen.Size = New System.Drawing.Size(75, 23)
        Me.cmdEntfernen.TabIndex = 5
        Me.cmdEntfernen.Text = "Entfernen"
        Me.cmdEntfernen.UseVisualStyleBackColor = True
        '
        'cmdHinzufügen
        '
        Me.cmdHinzufügen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdHinzufügen.Location = New System.Drawing.Point(605, 57)
        Me.cmdHinzufügen.Name = "cmdHinzufügen"
        Me.cmdHinzufügen.Size = New System.Drawing.Size(75, 23)
        Me.cmdHinzufügen.TabIndex = 4
        Me.cmdHinzufügen.Text = "Hinzufügen"
        Me.cmdHinzufügen.UseVisualStyleBackColor = True
        '
        'pnlFach
        '
        Me.pnlFach.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlFach.Controls.Add(Me.txtEHalbjahr)
        Me.pnlFach.Controls.Add(Me.chkColloquium)
        Me.pnlFach.Controls.Add(Me.chk13Klasse)
        Me.pnlFach.Controls.Add(Me.chk12Klasse)
        Me.pnlFach.Controls.Add(Me.chk3Fach)
        Me.pnlFach.Controls.Add(Me.cmbFeld)
        Me.pnlFach.Controls.Add(Me.txtGKS)
        Me.pnlFach.Controls.Add(Me.cmbFach)
        Me.pnlFach.Controls.Add(Me.Label6)
        Me.pnlFach.Controls.Add(Me.Label5)
        Me.pnlFach.Controls.Add(Me.Label4)
        Me.pnlFach.Controls.Add(Me.Label3)
        Me.pnlFach.Enabled = False
        Me.pnlFach.Location = New System.Drawing.Point(12, 411)
        Me.pnlFach.Name = "pnlFach"
        Me.pnlFach.Size = New System.Drawing.Size(414, 114)
        Me.pnlFach.TabIndex = 3
        '
        'txtEHalbjahr
        '
        Me.txtEHalbjahr.Location = New System.Drawing.Point(223, 58)
        Me.txtEHalbjahr.Name = "txtEHalbjahr"
        Me.txtEHalbjahr.Size = New System.Drawing.Size(56, 20)
        Me.txtEHalbjahr.TabIndex = 2
        '
        'chkColloquium
        '
        Me.chkColloquium.AutoSize = True
        Me.chkColloquium.Location = New System.Drawing.Point(309, 30)
        Me.chkColloquium.Name = "chkColloquium"
        Me.chkColloquium.Size = New System.Drawing.Size(77, 17)
        Me.chkColloquium.TabIndex = 5
        Me.chkColloquium.Text = "Colloquium"
        Me.chkColloquium.UseVisualStyleBackColor = True
        '
        'chk13Klasse
        '
        Me.chk13Klasse.AutoSize = True
        Me.chk13Klasse.Location = New System.Drawing.Point(309, 81)
        Me.chk13Klasse.Name = "chk13Klasse"
        Me.chk13Klasse.Size = New System.Drawing.Size(75, 17)
        Me.chk13Klasse.TabIndex = 7
        Me.chk13Klasse.Text = "13. Klasse"
        Me.chk13Klasse.UseVisualStyleBackColor = True
        '
        'chk12Klasse
        '
        Me.chk12Klasse.AutoSize = True
        Me.chk12Klasse.Location = New System.Drawing.Point(309, 58)
        Me.chk12Klasse.Name = "chk12Klasse"
        Me.chk12Klasse.Size = New System.Drawing.Size(75, 17)
        Me.chk12Klasse.TabIndex = 6
        Me.chk12Klasse.Text = "12. Klasse"
        Me.chk12Klasse.UseVisualStyleBackColor = True
        '
        'chk3Fach
        '
        Me.chk3Fach.AutoSize = True
        Me.chk3Fach.Location = New System.Drawing.Point(309, 7)
        Me.chk3Fach.Name = "chk3Fach"
        Me.chk3Fach.Size = New System.Drawing.Size(86, 17)
        Me.chk3Fach.TabIndex = 4
        Me.chk3Fach.Text = "3. Abiturfach"
        Me.chk3Fach.UseVisualStyleBackColor = True
        '
        'cmbFeld
        '
        Me.cmbFeld.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFeld.FormattingEnabled = True
        Me.cmbFeld.Items.AddRange(New Object() {"SLK", "GPR", "MNT", "Sport"})
        Me.cmbFeld.Location = New System.Drawing.Point(82, 30)
        Me.cmbFeld.Name = "cmbFeld"
        Me.cmbFeld.Size = New System.Drawing.Size(121, 21)
        Me.cmbFeld.TabIndex = 1
        '
        'txtGKS
        '
        Me.txtGKS.Location = New System.Drawing.Point(103, 82)
        Me.txtGKS.Name = "txtGKS"
        Me.txtGKS.Size = New System.Drawing.Size(61, 20)
        Me.txtGKS.TabIndex = 3
        '
        'cmbFach
        '
        Me.cmbFach.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbFach.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbFach.FormattingEnabled = True
        Me.cmbFach.Location = New System.Drawing.Point(53, 3)
        Me.cmbFach.Name = "cmbFach"
        Me.cmbFach.Size = New System.Drawing.Size(219, 21)
        Me.cmbFach.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 61)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(214, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Einbringungspflichtige Halbjahresleistungen:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 33)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(73, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Aufgabenfeld:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 85)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(97, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Grundkursstunden:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(34, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Fach:"
        '
        'cmdAbbrechen
        '
        Me.cmdAbbrechen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdAbbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAbbrechen.Location = New System.Drawing.Point(262, 531)
        Me.cmdAbbrechen.Name = "cmdAbbrechen"
        Me.cmdAbbrechen.Size = New System.Drawing.Size(75, 23)
        Me.cmdAbbrechen.TabIndex = 7
        Me.cmdAbbrechen.Text = "Ab&brechen"
        Me.cmdAbbrechen.UseVisualStyleBackColor = True
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(66, 531)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(75, 23)
        Me.cmdOk.TabIndex = 6
        Me.cmdOk.Text = "O&k"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'lblStunden
        '
        Me.lblStunden.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblStunden.AutoSize = True
        Me.lblStunden.Location = New System.Drawing.Point(432, 411)
        Me.lblStunden.Name = "lblStunden"
        Me.lblStunden.Size = New System.Drawing.Size(0, 13)
        Me.lblStunden.TabIndex = 11
        '
        'tmrFächer
        '
        Me.tmrFächer.Interval = 5
        '
        'frmKollegstufenFächer
        '
        Me.AcceptButton = Me.cmdOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdAbbrechen
        Me.ClientSize = New System.Drawing.Size(692, 566)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.cmdAbbrechen)
        Me.Controls.Add(Me.pnlFach)
        Me.Controls.Add(Me.cmdHinzufügen)
        Me.Controls.Add(Me.cmdEntfernen)
        Me.Controls.Add(Me.lsvGrundKurs)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbLK2)
        Me.Controls.Add(Me.cmbLK1)
        Me.Controls.Add(Me.lblStunden)
        Me.MinimizeBox = False
        Me.Name = "frmKollegstufenFächer"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Kollegstufen Fächer ändern"
        Me.pnlFach.ResumeLayout(False)
        Me.pnlFach.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents cmbLK1 As System.Windows.Forms.ComboBox
    Private WithEvents cmbLK2 As System.Windows.Forms.ComboBox
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents lsvGrundKurs As System.Windows.Forms.ListView
    Private WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Private WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Private WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Private WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Private WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Private WithEvents cmdEntfernen As System.Windows.Forms.Button
    Private WithEvents cmdHinzufügen As System.Windows.Forms.Button
    Private WithEvents pnlFach As System.Windows.Forms.Panel
    Private WithEvents cmbFeld As System.Windows.Forms.ComboBox
    Private WithEvents txtGKS As System.Windows.Forms.TextBox
    Private WithEvents cmbFach As System.Windows.Forms.ComboBox
    Private WithEvents chkColloquium As System.Windows.Forms.CheckBox
    Private WithEvents chk13Klasse As System.Windows.Forms.CheckBox
    Private WithEvents chk12Klasse As System.Windows.Forms.CheckBox
    Private WithEvents chk3Fach As System.Windows.Forms.CheckBox
    Private WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents cmdAbbrechen As System.Windows.Forms.Button
    Private WithEvents cmdOk As System.Windows.Forms.Button
    Private WithEvents lblStunden As System.Windows.Forms.Label
    Private WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents txtEHalbjahr As System.Windows.Forms.TextBox
    Private WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Private WithEvents tmrFächer As System.Windows.Forms.Timer
End Class
