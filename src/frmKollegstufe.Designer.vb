<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKollegstufe
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            RemoveHandler ProgrammUpdate.Neustarten, AddressOf ProgrammUpdate_Neustarten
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
        Dim ListViewGroup5 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("Leistungskurse", System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewGroup6 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("Grundkurse", System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewGroup1 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("Schriftlich", System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewGroup2 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("Mündlich", System.Windows.Forms.HorizontalAlignment.Left)
        Me.lsvFächer = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.cmdFächerBearbeiten = New System.Windows.Forms.Button
        Me.lsvNoten = New System.Windows.Forms.ListView
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.cmbNotenArt = New System.Windows.Forms.ComboBox
        Me.dtpDatum = New System.Windows.Forms.DateTimePicker
        Me.txtPunkte = New System.Windows.Forms.TextBox
        Me.txtBeschreibung = New System.Windows.Forms.TextBox
        Me.cmbMdlSchrftl = New System.Windows.Forms.ComboBox
        Me.mnsSchulnoten = New System.Windows.Forms.MenuStrip
        Me.mnuDatei = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDateiBenutzerWechseln = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDateiSpeichern = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuDateiEnde = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuExtras = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuExtrasNotenstatistik = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuExtrasAktuellenGesamtschnittAnzeigen = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuExtrasSpeicherungenEditieren = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuExtrasOptionen = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHilfe = New System.Windows.Forms.ToolStripMenuItem
        Me.UpdatesSuchenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UpdatehistoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReleasenotesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuHilfeInfo = New System.Windows.Forms.ToolStripMenuItem
        Me.txtLehrer = New System.Windows.Forms.TextBox
        Me.cmdEntfernen = New System.Windows.Forms.Button
        Me.cmdNeu = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.pnlNote = New System.Windows.Forms.Panel
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.pnlNoten = New System.Windows.Forms.Panel
        Me.lblHalbjahresdurchschnitt = New System.Windows.Forms.Label
        Me.erpKollegstufe = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.cmdGesamtPunkte = New System.Windows.Forms.Button
        Me.lblStatistik = New System.Windows.Forms.Label
        Me.txtAnfangsjahr = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.tmrFächer = New System.Windows.Forms.Timer(Me.components)
        Me.tmrNoten = New System.Windows.Forms.Timer(Me.components)
        Me.tmrNotenArt = New System.Windows.Forms.Timer(Me.components)
        Me.mnuDateiExportieren = New System.Windows.Forms.ToolStripMenuItem
        Me.mnsSchulnoten.SuspendLayout()
        Me.pnlNote.SuspendLayout()
        Me.pnlNoten.SuspendLayout()
        CType(Me.erpKollegstufe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lsvFächer
        '
        Me.lsvFächer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lsvFächer.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.lsvFächer.FullRowSelect = True
        ListViewGroup5.Header = "Leistungskurse"
        ListViewGroup5.Name = "ListViewGroup1"
        ListViewGroup6.Header = "Grundkurse"
        ListViewGroup6.Name = "ListViewGroup2"
        Me.lsvFächer.Groups.AddRange(New System.Windows.Forms.ListViewGroup() {ListViewGroup5, ListViewGroup6})
        Me.lsvFächer.HideSelection = False
        Me.lsvFächer.Location = New System.Drawing.Point(12, 50)
        Me.lsvFächer.MultiSelect = False
        Me.lsvFächer.Name = "lsvFächer"
        Me.lsvFächer.Size = New System.Drawing.Size(194, 310)
        Me.lsvFächer.TabIndex = 0
        Me.lsvFächer.UseCompatibleStateImageBehavior = False
        Me.lsvFächer.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Fach"
        Me.ColumnHeader1.Width = 111
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Durchschnitt"
        Me.ColumnHeader2.Width = 76
        '
        'cmdFächerBearbeiten
        '
        Me.cmdFächerBearbeiten.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdFächerBearbeiten.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdFächerBearbeiten.Location = New System.Drawing.Point(12, 366)
        Me.cmdFächerBearbeiten.Name = "cmdFächerBearbeiten"
        Me.cmdFächerBearbeiten.Size = New System.Drawing.Size(115, 23)
        Me.cmdFächerBearbeiten.TabIndex = 1
        Me.cmdFächerBearbeiten.Text = "Fächer bearbeiten"
        Me.cmdFächerBearbeiten.UseVisualStyleBackColor = True
        '
        'lsvNoten
        '
        Me.lsvNoten.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lsvNoten.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5})
        Me.lsvNoten.FullRowSelect = True
        ListViewGroup1.Header = "Schriftlich"
        ListViewGroup1.Name = "ListViewGroup1"
        ListViewGroup2.Header = "Mündlich"
        ListViewGroup2.Name = "ListViewGroup2"
        Me.lsvNoten.Groups.AddRange(New System.Windows.Forms.ListViewGroup() {ListViewGroup1, ListViewGroup2})
        Me.lsvNoten.HideSelection = False
        Me.lsvNoten.Location = New System.Drawing.Point(5, 27)
        Me.lsvNoten.MultiSelect = False
        Me.lsvNoten.Name = "lsvNoten"
        Me.lsvNoten.Size = New System.Drawing.Size(269, 265)
        Me.lsvNoten.TabIndex = 1
        Me.lsvNoten.UseCompatibleStateImageBehavior = False
        Me.lsvNoten.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Punkte"
        Me.ColumnHeader3.Width = 83
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Datum"
        Me.ColumnHeader4.Width = 76
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Beschreibung"
        Me.ColumnHeader5.Width = 98
        '
        'cmbNotenArt
        '
        Me.cmbNotenArt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNotenArt.FormattingEnabled = True
        Me.cmbNotenArt.Location = New System.Drawing.Point(58, 0)
        Me.cmbNotenArt.Name = "cmbNotenArt"
        Me.cmbNotenArt.Size = New System.Drawing.Size(194, 21)
        Me.cmbNotenArt.TabIndex = 0
        '
        'dtpDatum
        '
        Me.dtpDatum.Location = New System.Drawing.Point(110, 81)
        Me.dtpDatum.Name = "dtpDatum"
        Me.dtpDatum.Size = New System.Drawing.Size(181, 20)
        Me.dtpDatum.TabIndex = 2
        '
        'txtPunkte
        '
        Me.txtPunkte.Location = New System.Drawing.Point(110, 55)
        Me.txtPunkte.Name = "txtPunkte"
        Me.txtPunkte.Size = New System.Drawing.Size(100, 20)
        Me.txtPunkte.TabIndex = 1
        '
        'txtBeschreibung
        '
        Me.txtBeschreibung.Location = New System.Drawing.Point(110, 107)
        Me.txtBeschreibung.Name = "txtBeschreibung"
        Me.txtBeschreibung.Size = New System.Drawing.Size(100, 20)
        Me.txtBeschreibung.TabIndex = 3
        '
        'cmbMdlSchrftl
        '
        Me.cmbMdlSchrftl.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMdlSchrftl.FormattingEnabled = True
        Me.cmbMdlSchrftl.Items.AddRange(New Object() {"Schriftlich", "Mündlich"})
        Me.cmbMdlSchrftl.Location = New System.Drawing.Point(110, 133)
        Me.cmbMdlSchrftl.Name = "cmbMdlSchrftl"
        Me.cmbMdlSchrftl.Size = New System.Drawing.Size(121, 21)
        Me.cmbMdlSchrftl.TabIndex = 4
        '
        'mnsSchulnoten
        '
        Me.mnsSchulnoten.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDatei, Me.mnuExtras, Me.mnuHilfe})
        Me.mnsSchulnoten.Location = New System.Drawing.Point(0, 0)
        Me.mnsSchulnoten.Name = "mnsSchulnoten"
        Me.mnsSchulnoten.Size = New System.Drawing.Size(794, 24)
        Me.mnsSchulnoten.TabIndex = 4
        Me.mnsSchulnoten.Text = "MenuStrip1"
        '
        'mnuDatei
        '
        Me.mnuDatei.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDateiBenutzerWechseln, Me.mnuDateiExportieren, Me.mnuDateiSpeichern, Me.ToolStripSeparator1, Me.mnuDateiEnde})
        Me.mnuDatei.Name = "mnuDatei"
        Me.mnuDatei.Size = New System.Drawing.Size(46, 20)
        Me.mnuDatei.Text = "&Datei"
        '
        'mnuDateiBenutzerWechseln
        '
        Me.mnuDateiBenutzerWechseln.Image = My.Resources.Resources.Wechseln
        Me.mnuDateiBenutzerWechseln.Name = "mnuDateiBenutzerWechseln"
        Me.mnuDateiBenutzerWechseln.Size = New System.Drawing.Size(172, 22)
        Me.mnuDateiBenutzerWechseln.Text = "Benutzer wechseln"
        '
        'mnuDateiSpeichern
        '
        Me.mnuDateiSpeichern.Image = My.Resources.Resources.DISK04
        Me.mnuDateiSpeichern.Name = "mnuDateiSpeichern"
        Me.mnuDateiSpeichern.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuDateiSpeichern.Size = New System.Drawing.Size(172, 22)
        Me.mnuDateiSpeichern.Text = "&Speichern"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(169, 6)
        '
        'mnuDateiEnde
        '
        Me.mnuDateiEnde.Name = "mnuDateiEnde"
        Me.mnuDateiEnde.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.mnuDateiEnde.Size = New System.Drawing.Size(172, 22)
        Me.mnuDateiEnde.Text = "&Ende"
        '
        'mnuExtras
        '
        Me.mnuExtras.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuExtrasNotenstatistik, Me.mnuExtrasAktuellenGesamtschnittAnzeigen, Me.ToolStripMenuItem2, Me.mnuExtrasSpeicherungenEditieren, Me.mnuExtrasOptionen})
        Me.mnuExtras.Name = "mnuExtras"
        Me.mnuExtras.Size = New System.Drawing.Size(49, 20)
        Me.mnuExtras.Text = "E&xtras"
        '
        'mnuExtrasNotenstatistik
        '
        Me.mnuExtrasNotenstatistik.Name = "mnuExtrasNotenstatistik"
        Me.mnuExtrasNotenstatistik.Size = New System.Drawing.Size(253, 22)
        Me.mnuExtrasNotenstatistik.Text = "&Notenentwicklung"
        '
        'mnuExtrasAktuellenGesamtschnittAnzeigen
        '
        Me.mnuExtrasAktuellenGesamtschnittAnzeigen.Name = "mnuExtrasAktuellenGesamtschnittAnzeigen"
        Me.mnuExtrasAktuellenGesamtschnittAnzeigen.Size = New System.Drawing.Size(253, 22)
        Me.mnuExtrasAktuellenGesamtschnittAnzeigen.Text = "Aktuellen &Gesamtschnitt anzeigen"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(250, 6)
        Me.ToolStripMenuItem2.Visible = False
        '
        'mnuExtrasSpeicherungenEditieren
        '
        Me.mnuExtrasSpeicherungenEditieren.Name = "mnuExtrasSpeicherungenEditieren"
        Me.mnuExtrasSpeicherungenEditieren.Size = New System.Drawing.Size(253, 22)
        Me.mnuExtrasSpeicherungenEditieren.Text = "Speicherung editieren"
        Me.mnuExtrasSpeicherungenEditieren.Visible = False
        '
        'mnuExtrasOptionen
        '
        Me.mnuExtrasOptionen.Image = My.Resources.Resources.OptionenNeu
        Me.mnuExtrasOptionen.Name = "mnuExtrasOptionen"
        Me.mnuExtrasOptionen.Size = New System.Drawing.Size(253, 22)
        Me.mnuExtrasOptionen.Text = "Optionen"
        Me.mnuExtrasOptionen.Visible = False
        '
        'mnuHilfe
        '
        Me.mnuHilfe.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UpdatesSuchenToolStripMenuItem, Me.UpdatehistoryToolStripMenuItem, Me.ReleasenotesToolStripMenuItem, Me.ToolStripMenuItem1, Me.mnuHilfeInfo})
        Me.mnuHilfe.Name = "mnuHilfe"
        Me.mnuHilfe.Size = New System.Drawing.Size(44, 20)
        Me.mnuHilfe.Text = "&Hilfe"
        '
        'UpdatesSuchenToolStripMenuItem
        '
        Me.UpdatesSuchenToolStripMenuItem.Name = "UpdatesSuchenToolStripMenuItem"
        Me.UpdatesSuchenToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.UpdatesSuchenToolStripMenuItem.Text = "Updates suchen"
        '
        'UpdatehistoryToolStripMenuItem
        '
        Me.UpdatehistoryToolStripMenuItem.Name = "UpdatehistoryToolStripMenuItem"
        Me.UpdatehistoryToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.UpdatehistoryToolStripMenuItem.Text = "Updatehistory"
        '
        'ReleasenotesToolStripMenuItem
        '
        Me.ReleasenotesToolStripMenuItem.Name = "ReleasenotesToolStripMenuItem"
        Me.ReleasenotesToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.ReleasenotesToolStripMenuItem.Text = "Releasenotes"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(155, 6)
        '
        'mnuHilfeInfo
        '
        Me.mnuHilfeInfo.Image = My.Resources.Resources.InfoNeu
        Me.mnuHilfeInfo.Name = "mnuHilfeInfo"
        Me.mnuHilfeInfo.Size = New System.Drawing.Size(158, 22)
        Me.mnuHilfeInfo.Text = "&Info"
        '
        'txtLehrer
        '
        Me.txtLehrer.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLehrer.Location = New System.Drawing.Point(402, 0)
        Me.txtLehrer.Name = "txtLehrer"
        Me.txtLehrer.Size = New System.Drawing.Size(168, 20)
        Me.txtLehrer.TabIndex = 4
        '
        'cmdEntfernen
        '
        Me.cmdEntfernen.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdEntfernen.Location = New System.Drawing.Point(1, 0)
        Me.cmdEntfernen.Name = "cmdEntfernen"
        Me.cmdEntfernen.Size = New System.Drawing.Size(86, 23)
        Me.cmdEntfernen.TabIndex = 0
        Me.cmdEntfernen.Text = "Note entfernen"
        Me.cmdEntfernen.UseVisualStyleBackColor = True
        '
        'cmdNeu
        '
        Me.cmdNeu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNeu.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdNeu.Location = New System.Drawing.Point(280, 25)
        Me.cmdNeu.Name = "cmdNeu"
        Me.cmdNeu.Size = New System.Drawing.Size(87, 23)
        Me.cmdNeu.TabIndex = 2
        Me.cmdNeu.Text = "Neue Note"
        Me.cmdNeu.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(2, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 13)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Noten in:"
        '
        'pnlNote
        '
        Me.pnlNote.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlNote.Controls.Add(Me.Label5)
        Me.pnlNote.Controls.Add(Me.Label4)
        Me.pnlNote.Controls.Add(Me.Label3)
        Me.pnlNote.Controls.Add(Me.Label2)
        Me.pnlNote.Controls.Add(Me.dtpDatum)
        Me.pnlNote.Controls.Add(Me.txtPunkte)
        Me.pnlNote.Controls.Add(Me.cmdEntfernen)
        Me.pnlNote.Controls.Add(Me.txtBeschreibung)
        Me.pnlNote.Controls.Add(Me.cmbMdlSchrftl)
        Me.pnlNote.Enabled = False
        Me.pnlNote.Location = New System.Drawing.Point(280, 54)
        Me.pnlNote.Name = "pnlNote"
        Me.pnlNote.Size = New System.Drawing.Size(295, 238)
        Me.pnlNote.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(0, 136)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(104, 13)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "Mündlich/Schriftlich:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(0, 110)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(75, 13)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Beschreibung:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(0, 58)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(44, 13)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Punkte:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(0, 85)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 13)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Datum:"
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(356, 3)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 13)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "Lehrer:"
        '
        'pnlNoten
        '
        Me.pnlNoten.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlNoten.Controls.Add(Me.Label1)
        Me.pnlNoten.Controls.Add(Me.Label6)
        Me.pnlNoten.Controls.Add(Me.pnlNote)
        Me.pnlNoten.Controls.Add(Me.lsvNoten)
        Me.pnlNoten.Controls.Add(Me.cmdNeu)
        Me.pnlNoten.Controls.Add(Me.cmbNotenArt)
        Me.pnlNoten.Controls.Add(Me.txtLehrer)
        Me.pnlNoten.Enabled = False
        Me.pnlNoten.Location = New System.Drawing.Point(212, 67)
        Me.pnlNoten.Name = "pnlNoten"
        Me.pnlNoten.Size = New System.Drawing.Size(578, 293)
        Me.pnlNoten.TabIndex = 2
        '
        'lblHalbjahresdurchschnitt
        '
        Me.lblHalbjahresdurchschnitt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHalbjahresdurchschnitt.AutoSize = True
        Me.lblHalbjahresdurchschnitt.Location = New System.Drawing.Point(209, 371)
        Me.lblHalbjahresdurchschnitt.Name = "lblHalbjahresdurchschnitt"
        Me.lblHalbjahresdurchschnitt.Size = New System.Drawing.Size(81, 13)
        Me.lblHalbjahresdurchschnitt.TabIndex = 18
        Me.lblHalbjahresdurchschnitt.Text = "Durchschnitt in:"
        '
        'erpKollegstufe
        '
        Me.erpKollegstufe.ContainerControl = Me
        '
        'cmdGesamtPunkte
        '
        Me.cmdGesamtPunkte.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdGesamtPunkte.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdGesamtPunkte.Location = New System.Drawing.Point(653, 366)
        Me.cmdGesamtPunkte.Name = "cmdGesamtPunkte"
        Me.cmdGesamtPunkte.Size = New System.Drawing.Size(129, 23)
        Me.cmdGesamtPunkte.TabIndex = 3
        Me.cmdGesamtPunkte.Text = "Aktueller Gesamtschnitt"
        Me.cmdGesamtPunkte.UseVisualStyleBackColor = True
        '
        'lblStatistik
        '
        Me.lblStatistik.AutoSize = True
        Me.lblStatistik.Location = New System.Drawing.Point(214, 27)
        Me.lblStatistik.Name = "lblStatistik"
        Me.lblStatistik.Size = New System.Drawing.Size(0, 13)
        Me.lblStatistik.TabIndex = 20
        '
        'txtAnfangsjahr
        '
        Me.txtAnfangsjahr.Location = New System.Drawing.Point(84, 27)
        Me.txtAnfangsjahr.Name = "txtAnfangsjahr"
        Me.txtAnfangsjahr.Size = New System.Drawing.Size(100, 20)
        Me.txtAnfangsjahr.TabIndex = 21
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 30)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(66, 13)
        Me.Label7.TabIndex = 22
        Me.Label7.Text = "Anfangsjahr:"
        '
        'tmrFächer
        '
        Me.tmrFächer.Interval = 5
        '
        'tmrNoten
        '
        Me.tmrNoten.Interval = 5
        '
        'tmrNotenArt
        '
        Me.tmrNotenArt.Interval = 5
        '
        'mnuDateiExportieren
        '
        Me.mnuDateiExportieren.Name = "mnuDateiExportieren"
        Me.mnuDateiExportieren.Size = New System.Drawing.Size(192, 22)
        Me.mnuDateiExportieren.Text = "Speicherung exportieren"
        '
        'frmKollegstufe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(794, 401)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtAnfangsjahr)
        Me.Controls.Add(Me.lblStatistik)
        Me.Controls.Add(Me.cmdGesamtPunkte)
        Me.Controls.Add(Me.lblHalbjahresdurchschnitt)
        Me.Controls.Add(Me.pnlNoten)
        Me.Controls.Add(Me.mnsSchulnoten)
        Me.Controls.Add(Me.cmdFächerBearbeiten)
        Me.Controls.Add(Me.lsvFächer)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmKollegstufe"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Kollegstufenmodul"
        Me.mnsSchulnoten.ResumeLayout(False)
        Me.mnsSchulnoten.PerformLayout()
        Me.pnlNote.ResumeLayout(False)
        Me.pnlNote.PerformLayout()
        Me.pnlNoten.ResumeLayout(False)
        Me.pnlNoten.PerformLayout()
        CType(Me.erpKollegstufe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents lsvFächer As System.Windows.Forms.ListView
    Private WithEvents cmdFächerBearbeiten As System.Windows.Forms.Button
    Private WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Private WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Private WithEvents lsvNoten As System.Windows.Forms.ListView
    Private WithEvents cmbNotenArt As System.Windows.Forms.ComboBox
    Private WithEvents dtpDatum As System.Windows.Forms.DateTimePicker
    Private WithEvents txtPunkte As System.Windows.Forms.TextBox
    Private WithEvents txtBeschreibung As System.Windows.Forms.TextBox
    Private WithEvents cmbMdlSchrftl As System.Windows.Forms.ComboBox
    Private WithEvents mnsSchulnoten As System.Windows.Forms.MenuStrip
    Private WithEvents mnuDatei As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuDateiBenutzerWechseln As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuDateiSpeichern As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuDateiEnde As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuExtras As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuExtrasNotenstatistik As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuExtrasSpeicherungenEditieren As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuExtrasOptionen As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuHilfe As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents UpdatesSuchenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents UpdatehistoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ReleasenotesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuHilfeInfo As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents txtLehrer As System.Windows.Forms.TextBox
    Private WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Private WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Private WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Private WithEvents cmdEntfernen As System.Windows.Forms.Button
    Private WithEvents cmdNeu As System.Windows.Forms.Button
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents pnlNote As System.Windows.Forms.Panel
    Private WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents pnlNoten As System.Windows.Forms.Panel
    Private WithEvents erpKollegstufe As System.Windows.Forms.ErrorProvider
    Private WithEvents lblHalbjahresdurchschnitt As System.Windows.Forms.Label
    Private WithEvents cmdGesamtPunkte As System.Windows.Forms.Button
    Private WithEvents lblStatistik As System.Windows.Forms.Label
    Private WithEvents Label7 As System.Windows.Forms.Label
    Private WithEvents txtAnfangsjahr As System.Windows.Forms.TextBox
    Private WithEvents mnuExtrasAktuellenGesamtschnittAnzeigen As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tmrFächer As System.Windows.Forms.Timer
    Private WithEvents tmrNoten As System.Windows.Forms.Timer
    Private WithEvents tmrNotenArt As System.Windows.Forms.Timer
    Private WithEvents mnuDateiExportieren As System.Windows.Forms.ToolStripMenuItem

End Class
