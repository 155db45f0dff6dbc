<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHaupt
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            RemoveHandler Datei.GespeichertChange, AddressOf Datei_GespeichertChange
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHaupt))
        Me.cmbJahrgänge = New System.Windows.Forms.ComboBox()
        Me.mnsSchulnoten = New System.Windows.Forms.MenuStrip()
        Me.mnuDatei = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDateiBenutzerWechseln = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDateiSpeichern = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuDateiEnde = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExtras = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExtrasZeugnis = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExtrasNotenstatistik = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotenverteilungImJahrToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExtrasImportieren = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuExtrasSpeicherungenEditieren = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExtrasOptionen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHilfe = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdatesSuchenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdatehistoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReleasenotesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHilfeHilfe = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHilfeInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.lsvFächer = New System.Windows.Forms.ListView()
        Me.clhFach = New System.Windows.Forms.ColumnHeader()
        Me.clhNote = New System.Windows.Forms.ColumnHeader()
        Me.fraMündlich = New System.Windows.Forms.GroupBox()
        Me.pnlmdlEingabe = New System.Windows.Forms.Panel()
        Me.cmdmdlEntfernen = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dtpmdlDatum = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtmdlBeschreibung = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtmdlNote = New System.Windows.Forms.TextBox()
        Me.txtmdlDurchschnitt = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblmdlDurchschnitt = New System.Windows.Forms.Label()
        Me.cmdmdlHinzufügen = New System.Windows.Forms.Button()
        Me.lsvMündliche = New System.Windows.Forms.ListView()
        Me.clhDatum = New System.Windows.Forms.ColumnHeader()
        Me.clhmdlNote = New System.Windows.Forms.ColumnHeader()
        Me.clhmdlDurchschnitt = New System.Windows.Forms.ColumnHeader()
        Me.clhmdlBeschreibung = New System.Windows.Forms.ColumnHeader()
        Me.fraSchulaufgaben = New System.Windows.Forms.GroupBox()
        Me.pnlschEingabe = New System.Windows.Forms.Panel()
        Me.cmdschEntfernen = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dtpschDatum = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtschBeschreibung = New System.Windows.Forms.TextBox()
        Me.txtschNote = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtschDurchschnitt = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblschDurchschnitt = New System.Windows.Forms.Label()
        Me.cmdschHinzufügen = New System.Windows.Forms.Button()
        Me.lsvSchulaufgaben = New System.Windows.Forms.ListView()
        Me.clhschDatum = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.clhschBeschreibung = New System.Windows.Forms.ColumnHeader()
        Me.erpSchulnoten = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.cmdFachHinzufügen = New System.Windows.Forms.Button()
        Me.cmdFachEntfernen = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.J = New System.Windows.Forms.Label()
        Me.lblZwischenzeugnis = New System.Windows.Forms.Label()
        Me.txtZwischen = New System.Windows.Forms.TextBox()
        Me.fraZeugnisse = New System.Windows.Forms.GroupBox()
        Me.txtJahres = New System.Windows.Forms.TextBox()
        Me.lblGesamtdurchschnitt = New System.Windows.Forms.Label()
        Me.lblEntwicklung = New System.Windows.Forms.Label()
        Me.lblStatistik = New System.Windows.Forms.Label()
        Me.cmdSchuljahrHinzufügen = New System.Windows.Forms.Button()
        Me.lblLehrer = New System.Windows.Forms.Label()
        Me.txtLehrkraft = New System.Windows.Forms.TextBox()
        Me.tmrFächer = New System.Windows.Forms.Timer(Me.components)
        Me.tmrMündliche = New System.Windows.Forms.Timer(Me.components)
        Me.tmrSchulaufgaben = New System.Windows.Forms.Timer(Me.components)
        Me.mnsSchulnoten.SuspendLayout()
        Me.fraMündlich.SuspendLayout()
        Me.pnlmdlEingabe.SuspendLayout()
        Me.fraSchulaufgaben.SuspendLayout()
        Me.pnlschEingabe.SuspendLayout()
        CType(Me.erpSchulnoten, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraZeugnisse.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmbJahrgänge
        '
        Me.cmbJahrgänge.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbJahrgänge.FormattingEnabled = True
        Me.cmbJahrgänge.Location = New System.Drawing.Point(69, 42)
        Me.cmbJahrgänge.Name = "cmbJahrgänge"
        Me.cmbJahrgänge.Size = New System.Drawing.Size(121, 21)
        Me.cmbJahrgänge.TabIndex = 0
        '
        'mnsSchulnoten
        '
        Me.mnsSchulnoten.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDatei, Me.mnuExtras, Me.mnuHilfe})
        Me.mnsSchulnoten.Location = New System.Drawing.Point(0, 0)
        Me.mnsSchulnoten.Name = "mnsSchulnoten"
        Me.mnsSchulnoten.Size = New System.Drawing.Size(851, 24)
        Me.mnsSchulnoten.TabIndex = 9
        Me.mnsSchulnoten.Text = "MenuStrip1"
        '
        'mnuDatei
        '
        Me.mnuDatei.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDateiBenutzerWechseln, Me.mnuDateiSpeichern, Me.ToolStripSeparator1, Me.mnuDateiEnde})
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
        Me.mnuExtras.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuExtrasZeugnis, Me.mnuExtrasNotenstatistik, Me.NotenverteilungImJahrToolStripMenuItem, Me.mnuExtrasImportieren, Me.ToolStripMenuItem2, Me.mnuExtrasSpeicherungenEditieren, Me.mnuExtrasOptionen})
        Me.mnuExtras.Name = "mnuExtras"
        Me.mnuExtras.Size = New System.Drawing.Size(49, 20)
        Me.mnuExtras.Text = "E&xtras"
        '
        'mnuExtrasZeugnis
        '
        Me.mnuExtrasZeugnis.Name = "mnuExtrasZeugnis"
        Me.mnuExtrasZeugnis.Size = New System.Drawing.Size(229, 22)
        Me.mnuExtrasZeugnis.Text = "&Zeugnis"
        '
        'mnuExtrasNotenstatistik
        '
        Me.mnuExtrasNotenstatistik.Image = My.Resources.Resources.Statistik
        Me.mnuExtrasNotenstatistik.Name = "mnuExtrasNotenstatistik"
        Me.mnuExtrasNotenstatistik.Size = New System.Drawing.Size(229, 22)
        Me.mnuExtrasNotenstatistik.Text = "&Notenstatistik"
        '
        'NotenverteilungImJahrToolStripMenuItem
        '
        Me.NotenverteilungImJahrToolStripMenuItem.Name = "NotenverteilungImJahrToolStripMenuItem"
        Me.NotenverteilungImJahrToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.NotenverteilungImJahrToolStripMenuItem.Text = "Notenverteilung im Jahr"
        '
        'mnuExtrasImportieren
        '
        Me.mnuExtrasImportieren.Image = My.Resources.Resources.SchulnotenNeu16
        Me.mnuExtrasImportieren.Name = "mnuExtrasImportieren"
        Me.mnuExtrasImportieren.Size = New System.Drawing.Size(229, 22)
        Me.mnuExtrasImportieren.Text = "Alte Speicherung importieren"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(226, 6)
        '
        'mnuExtrasSpeicherungenEditieren
        '
        Me.mnuExtrasSpeicherungenEditieren.Name = "mnuExtrasSpeicherungenEditieren"
        Me.mnuExtrasSpeicherungenEditieren.Size = New System.Drawing.Size(229, 22)
        Me.mnuExtrasSpeicherungenEditieren.Text = "Speicherung editieren"
        '
        'mnuExtrasOptionen
        '
        Me.mnuExtrasOptionen.Image = My.Resources.Resources.OptionenNeu
        Me.mnuExtrasOptionen.Name = "mnuExtrasOptionen"
        Me.mnuExtrasOptionen.Size = New System.Drawing.Size(229, 22)
        Me.mnuExtrasOptionen.Text = "Optionen"
        '
        'mnuHilfe
        '
        Me.mnuHilfe.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UpdatesSuchenToolStripMenuItem, Me.UpdatehistoryToolStripMenuItem, Me.ReleasenotesToolStripMenuItem, Me.ToolStripMenuItem1, Me.mnuHilfeHilfe, Me.mnuHilfeInfo})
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
        'mnuHilfeHilfe
        '
        Me.mnuHilfeHilfe.Name = "mnuHilfeHilfe"
        Me.mnuHilfeHilfe.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.mnuHilfeHilfe.Size = New System.Drawing.Size(158, 22)
        Me.mnuHilfeHilfe.Text = "Hilfe"
        '
        'mnuHilfeInfo
        '
        Me.mnuHilfeInfo.Image = My.Resources.Resources.InfoNeu
        Me.mnuHilfeInfo.Name = "mnuHilfeInfo"
        Me.mnuHilfeInfo.Size = New System.Drawing.Size(158, 22)
        Me.mnuHilfeInfo.Text = "&Info"
        '
        'lsvFächer
        '
        Me.lsvFächer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lsvFächer.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.clhFach, Me.clhNote})
        Me.lsvFächer.Enabled = False
        Me.lsvFächer.FullRowSelect = True
        Me.lsvFächer.HideSelection = False
        Me.lsvFächer.Location = New System.Drawing.Point(12, 75)
        Me.lsvFächer.MultiSelect = False
        Me.lsvFächer.Name = "lsvFächer"
        Me.lsvFächer.Size = New System.Drawing.Size(193, 468)
        Me.lsvFächer.TabIndex = 2
        Me.lsvFächer.UseCompatibleStateImageBehavior = False
        Me.lsvFächer.View = System.Windows.Forms.View.Details
        '
        'clhFach
        '
        Me.clhFach.Tag = "0"
        Me.clhFach.Text = "Fach"
        Me.clhFach.Width = 126
        '
        'clhNote
        '
        Me.clhNote.Tag = "1"
        Me.clhNote.Text = "Note"
        '
        'fraMündlich
        '
        Me.fraMündlich.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fraMündlich.Controls.Add(Me.pnlmdlEingabe)
        Me.fraMündlich.Controls.Add(Me.lblmdlDurchschnitt)
        Me.fraMündlich.Controls.Add(Me.cmdmdlHinzufügen)
        Me.fraMündlich.Controls.Add(Me.lsvMündliche)
        Me.fraMündlich.Enabled = False
        Me.fraMündlich.Location = New System.Drawing.Point(211, 146)
        Me.fraMündlich.Name = "fraMündlich"
        Me.fraMündlich.Size = New System.Drawing.Size(628, 236)
        Me.fraMündlich.TabIndex = 7
        Me.fraMündlich.TabStop = False
        Me.fraMündlich.Text = "Mündliche Noten"
        '
        'pnlmdlEingabe
        '
        Me.pnlmdlEingabe.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlmdlEingabe.Controls.Add(Me.cmdmdlEntfernen)
        Me.pnlmdlEingabe.Controls.Add(Me.Label4)
        Me.pnlmdlEingabe.Controls.Add(Me.dtpmdlDatum)
        Me.pnlmdlEingabe.Controls.Add(Me.Label3)
        Me.pnlmdlEingabe.Controls.Add(Me.txtmdlBeschreibung)
        Me.pnlmdlEingabe.Controls.Add(Me.Label2)
        Me.pnlmdlEingabe.Controls.Add(Me.txtmdlNote)
        Me.pnlmdlEingabe.Controls.Add(Me.txtmdlDurchschnitt)
        Me.pnlmdlEingabe.Controls.Add(Me.Label1)
        Me.pnlmdlEingabe.Enabled = False
        Me.pnlmdlEingabe.Location = New System.Drawing.Point(341, 48)
        Me.pnlmdlEingabe.Name = "pnlmdlEingabe"
        Me.pnlmdlEingabe.Size = New System.Drawing.Size(283, 152)
        Me.pnlmdlEingabe.TabIndex = 2
        '
        'cmdmdlEntfernen
        '
        Me.cmdmdlEntfernen.Location = New System.Drawing.Point(0, 0)
        Me.cmdmdlEntfernen.Name = "cmdmdlEntfernen"
        Me.cmdmdlEntfernen.Size = New System.Drawing.Size(75, 23)
        Me.cmdmdlEntfernen.TabIndex = 0
        Me.cmdmdlEntfernen.Text = "Entfernen"
        Me.cmdmdlEntfernen.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(0, 26)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(33, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Note:"
        '
        'dtpmdlDatum
        '
        Me.dtpmdlDatum.Location = New System.Drawing.Point(81, 101)
        Me.dtpmdlDatum.Name = "dtpmdlDatum"
        Me.dtpmdlDatum.Size = New System.Drawing.Size(200, 20)
        Me.dtpmdlDatum.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(0, 52)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Durchschnitt:"
        '
        'txtmdlBeschreibung
        '
        Me.txtmdlBeschreibung.Location = New System.Drawing.Point(81, 75)
        Me.txtmdlBeschreibung.Name = "txtmdlBeschreibung"
        Me.txtmdlBeschreibung.Size = New System.Drawing.Size(200, 20)
        Me.txtmdlBeschreibung.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(0, 78)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Beschreibung:"
        '
        'txtmdlNote
        '
        Me.txtmdlNote.Location = New System.Drawing.Point(81, 23)
        Me.txtmdlNote.Name = "txtmdlNote"
        Me.txtmdlNote.Size = New System.Drawing.Size(48, 20)
        Me.txtmdlNote.TabIndex = 1
        '
        'txtmdlDurchschnitt
        '
        Me.txtmdlDurchschnitt.Location = New System.Drawing.Point(81, 49)
        Me.txtmdlDurchschnitt.Name = "txtmdlDurchschnitt"
        Me.txtmdlDurchschnitt.Size = New System.Drawing.Size(48, 20)
        Me.txtmdlDurchschnitt.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(0, 105)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Datum:"
        '
        'lblmdlDurchschnitt
        '
        Me.lblmdlDurchschnitt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblmdlDurchschnitt.AutoSize = True
        Me.lblmdlDurchschnitt.Location = New System.Drawing.Point(420, 17)
        Me.lblmdlDurchschnitt.Name = "lblmdlDurchschnitt"
        Me.lblmdlDurchschnitt.Size = New System.Drawing.Size(82, 13)
        Me.lblmdlDurchschnitt.TabIndex = 11
        Me.lblmdlDurchschnitt.Text = "Durchschnitt: ..."
        '
        'cmdmdlHinzufügen
        '
        Me.cmdmdlHinzufügen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdmdlHinzufügen.Location = New System.Drawing.Point(341, 19)
        Me.cmdmdlHinzufügen.Name = "cmdmdlHinzufügen"
        Me.cmdmdlHinzufügen.Size = New System.Drawing.Size(75, 23)
        Me.cmdmdlHinzufügen.TabIndex = 1
        Me.cmdmdlHinzufügen.Text = "Hinzufügen"
        Me.cmdmdlHinzufügen.UseVisualStyleBackColor = True
        '
        'lsvMündliche
        '
        Me.lsvMündliche.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lsvMündliche.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.clhDatum, Me.clhmdlNote, Me.clhmdlDurchschnitt, Me.clhmdlBeschreibung})
        Me.lsvMündliche.FullRowSelect = True
        Me.lsvMündliche.HideSelection = False
        Me.lsvMündliche.Location = New System.Drawing.Point(6, 19)
        Me.lsvMündliche.MultiSelect = False
        Me.lsvMündliche.Name = "lsvMündliche"
        Me.lsvMündliche.Size = New System.Drawing.Size(329, 211)
        Me.lsvMündliche.TabIndex = 0
        Me.lsvMündliche.UseCompatibleStateImageBehavior = False
        Me.lsvMündliche.View = System.Windows.Forms.View.Details
        '
        'clhDatum
        '
        Me.clhDatum.Tag = "2"
        Me.clhDatum.Text = "Datum"
        Me.clhDatum.Width = 100
        '
        'clhmdlNote
        '
        Me.clhmdlNote.Tag = "1"
        Me.clhmdlNote.Text = "Note"
        Me.clhmdlNote.Width = 39
        '
        'clhmdlDurchschnitt
        '
        Me.clhmdlDurchschnitt.Tag = "1"
        Me.clhmdlDurchschnitt.Text = "Durchschnitt"
        Me.clhmdlDurchschnitt.Width = 78
        '
        'clhmdlBeschreibung
        '
        Me.clhmdlBeschreibung.Tag = "0"
        Me.clhmdlBeschreibung.Text = "Beschreibung"
        Me.clhmdlBeschreibung.Width = 94
        '
        'fraSchulaufgaben
        '
        Me.fraSchulaufgaben.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fraSchulaufgaben.Controls.Add(Me.pnlschEingabe)
        Me.fraSchulaufgaben.Controls.Add(Me.lblschDurchschnitt)
        Me.fraSchulaufgaben.Controls.Add(Me.cmdschHinzufügen)
        Me.fraSchulaufgaben.Controls.Add(Me.lsvSchulaufgaben)
        Me.fraSchulaufgaben.Enabled = False
        Me.fraSchulaufgaben.Location = New System.Drawing.Point(211, 388)
        Me.fraSchulaufgaben.Name = "fraSchulaufgaben"
        Me.fraSchulaufgaben.Size = New System.Drawing.Size(628, 184)
        Me.fraSchulaufgaben.TabIndex = 8
        Me.fraSchulaufgaben.TabStop = False
        Me.fraSchulaufgaben.Text = "Schulaufgaben"
        Me.fraSchulaufgaben.Visible = False
        '
        'pnlschEingabe
        '
        Me.pnlschEingabe.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlschEingabe.Controls.Add(Me.cmdschEntfernen)
        Me.pnlschEingabe.Controls.Add(Me.Label5)
        Me.pnlschEingabe.Controls.Add(Me.dtpschDatum)
        Me.pnlschEingabe.Controls.Add(Me.Label6)
        Me.pnlschEingabe.Controls.Add(Me.txtschBeschreibung)
        Me.pnlschEingabe.Controls.Add(Me.txtschNote)
        Me.pnlschEingabe.Controls.Add(Me.Label7)
        Me.pnlschEingabe.Controls.Add(Me.txtschDurchschnitt)
        Me.pnlschEingabe.Controls.Add(Me.Label8)
        Me.pnlschEingabe.Enabled = False
        Me.pnlschEingabe.Location = New System.Drawing.Point(341, 48)
        Me.pnlschEingabe.Name = "pnlschEingabe"
        Me.pnlschEingabe.Size = New System.Drawing.Size(283, 130)
        Me.pnlschEingabe.TabIndex = 2
        '
        'cmdschEntfernen
        '
        Me.cmdschEntfernen.Location = New System.Drawing.Point(0, 0)
        Me.cmdschEntfernen.Name = "cmdschEntfernen"
        Me.cmdschEntfernen.Size = New System.Drawing.Size(75, 23)
        Me.cmdschEntfernen.TabIndex = 0
        Me.cmdschEntfernen.Text = "Entfernen"
        Me.cmdschEntfernen.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(-3, 30)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(33, 13)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "Note:"
        '
        'dtpschDatum
        '
        Me.dtpschDatum.Location = New System.Drawing.Point(81, 105)
        Me.dtpschDatum.Name = "dtpschDatum"
        Me.dtpschDatum.Size = New System.Drawing.Size(200, 20)
        Me.dtpschDatum.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(-3, 56)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(70, 13)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "Durchschnitt:"
        '
        'txtschBeschreibung
        '
        Me.txtschBeschreibung.Location = New System.Drawing.Point(81, 79)
        Me.txtschBeschreibung.Name = "txtschBeschreibung"
        Me.txtschBeschreibung.Size = New System.Drawing.Size(200, 20)
        Me.txtschBeschreibung.TabIndex = 3
        '
        'txtschNote
        '
        Me.txtschNote.Location = New System.Drawing.Point(81, 27)
        Me.txtschNote.Name = "txtschNote"
        Me.txtschNote.Size = New System.Drawing.Size(48, 20)
        Me.txtschNote.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(-3, 82)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(75, 13)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "Beschreibung:"
        '
        'txtschDurchschnitt
        '
        Me.txtschDurchschnitt.Location = New System.Drawing.Point(81, 53)
        Me.txtschDurchschnitt.Name = "txtschDurchschnitt"
        Me.txtschDurchschnitt.Size = New System.Drawing.Size(48, 20)
        Me.txtschDurchschnitt.TabIndex = 2
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(-3, 109)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(41, 13)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "Datum:"
        '
        'lblschDurchschnitt
        '
        Me.lblschDurchschnitt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblschDurchschnitt.AutoSize = True
        Me.lblschDurchschnitt.Location = New System.Drawing.Point(420, 16)
        Me.lblschDurchschnitt.Name = "lblschDurchschnitt"
        Me.lblschDurchschnitt.Size = New System.Drawing.Size(82, 13)
        Me.lblschDurchschnitt.TabIndex = 12
        Me.lblschDurchschnitt.Text = "Durchschnitt: ..."
        '
        'cmdschHinzufügen
        '
        Me.cmdschHinzufügen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdschHinzufügen.Location = New System.Drawing.Point(341, 19)
        Me.cmdschHinzufügen.Name = "cmdschHinzufügen"
        Me.cmdschHinzufügen.Size = New System.Drawing.Size(75, 23)
        Me.cmdschHinzufügen.TabIndex = 1
        Me.cmdschHinzufügen.Text = "Hinzufügen"
        Me.cmdschHinzufügen.UseVisualStyleBackColor = True
        '
        'lsvSchulaufgaben
        '
        Me.lsvSchulaufgaben.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lsvSchulaufgaben.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.clhschDatum, Me.ColumnHeader2, Me.ColumnHeader3, Me.clhschBeschreibung})
        Me.lsvSchulaufgaben.FullRowSelect = True
        Me.lsvSchulaufgaben.HideSelection = False
        Me.lsvSchulaufgaben.Location = New System.Drawing.Point(6, 19)
        Me.lsvSchulaufgaben.MultiSelect = False
        Me.lsvSchulaufgaben.Name = "lsvSchulaufgaben"
        Me.lsvSchulaufgaben.Size = New System.Drawing.Size(329, 159)
        Me.lsvSchulaufgaben.TabIndex = 0
        Me.lsvSchulaufgaben.UseCompatibleStateImageBehavior = False
        Me.lsvSchulaufgaben.View = System.Windows.Forms.View.Details
        '
        'clhschDatum
        '
        Me.clhschDatum.Tag = "2"
        Me.clhschDatum.Text = "Datum"
        Me.clhschDatum.Width = 100
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Tag = "1"
        Me.ColumnHeader2.Text = "Note"
        Me.ColumnHeader2.Width = 39
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Tag = "1"
        Me.ColumnHeader3.Text = "Durchschnitt"
        Me.ColumnHeader3.Width = 78
        '
        'clhschBeschreibung
        '
        Me.clhschBeschreibung.Tag = "0"
        Me.clhschBeschreibung.Text = "Beschreibung"
        Me.clhschBeschreibung.Width = 99
        '
        'erpSchulnoten
        '
        Me.erpSchulnoten.ContainerControl = Me
        Me.erpSchulnoten.Icon = CType(resources.GetObject("erpSchulnoten.Icon"), System.Drawing.Icon)
        '
        'cmdFachHinzufügen
        '
        Me.cmdFachHinzufügen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdFachHinzufügen.Enabled = False
        Me.cmdFachHinzufügen.Location = New System.Drawing.Point(12, 549)
        Me.cmdFachHinzufügen.Name = "cmdFachHinzufügen"
        Me.cmdFachHinzufügen.Size = New System.Drawing.Size(75, 23)
        Me.cmdFachHinzufügen.TabIndex = 3
        Me.cmdFachHinzufügen.Text = "Hinzufügen"
        Me.cmdFachHinzufügen.UseVisualStyleBackColor = True
        '
        'cmdFachEntfernen
        '
        Me.cmdFachEntfernen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdFachEntfernen.Enabled = False
        Me.cmdFachEntfernen.Location = New System.Drawing.Point(130, 549)
        Me.cmdFachEntfernen.Name = "cmdFachEntfernen"
        Me.cmdFachEntfernen.Size = New System.Drawing.Size(75, 23)
        Me.cmdFachEntfernen.TabIndex = 4
        Me.cmdFachEntfernen.Text = "Entfernen"
        Me.cmdFachEntfernen.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(9, 45)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(54, 13)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "Schuljahr:"
        '
        'J
        '
        Me.J.AutoSize = True
        Me.J.Location = New System.Drawing.Point(171, 20)
        Me.J.Name = "J"
        Me.J.Size = New System.Drawing.Size(77, 13)
        Me.J.TabIndex = 7
        Me.J.Text = "Jahreszeugnis:"
        '
        'lblZwischenzeugnis
        '
        Me.lblZwischenzeugnis.AutoSize = True
        Me.lblZwischenzeugnis.Location = New System.Drawing.Point(6, 20)
        Me.lblZwischenzeugnis.Name = "lblZwischenzeugnis"
        Me.lblZwischenzeugnis.Size = New System.Drawing.Size(92, 13)
        Me.lblZwischenzeugnis.TabIndex = 8
        Me.lblZwischenzeugnis.Text = "Zwischenzeugnis:"
        '
        'txtZwischen
        '
        Me.txtZwischen.Location = New System.Drawing.Point(104, 17)
        Me.txtZwischen.Name = "txtZwischen"
        Me.txtZwischen.Size = New System.Drawing.Size(35, 20)
        Me.txtZwischen.TabIndex = 0
        '
        'fraZeugnisse
        '
        Me.fraZeugnisse.Controls.Add(Me.txtJahres)
        Me.fraZeugnisse.Controls.Add(Me.J)
        Me.fraZeugnisse.Controls.Add(Me.lblZwischenzeugnis)
        Me.fraZeugnisse.Controls.Add(Me.txtZwischen)
        Me.fraZeugnisse.Enabled = False
        Me.fraZeugnisse.Location = New System.Drawing.Point(211, 88)
        Me.fraZeugnisse.Name = "fraZeugnisse"
        Me.fraZeugnisse.Size = New System.Drawing.Size(312, 52)
        Me.fraZeugnisse.TabIndex = 5
        Me.fraZeugnisse.TabStop = False
        Me.fraZeugnisse.Text = "Zeugnisse:"
        '
        'txtJahres
        '
        Me.txtJahres.Location = New System.Drawing.Point(254, 17)
        Me.txtJahres.Name = "txtJahres"
        Me.txtJahres.Size = New System.Drawing.Size(40, 20)
        Me.txtJahres.TabIndex = 1
        '
        'lblGesamtdurchschnitt
        '
        Me.lblGesamtdurchschnitt.AutoSize = True
        Me.lblGesamtdurchschnitt.Enabled = False
        Me.lblGesamtdurchschnitt.Location = New System.Drawing.Point(642, 105)
        Me.lblGesamtdurchschnitt.Name = "lblGesamtdurchschnitt"
        Me.lblGesamtdurchschnitt.Size = New System.Drawing.Size(131, 13)
        Me.lblGesamtdurchschnitt.TabIndex = 13
        Me.lblGesamtdurchschnitt.Text = "Gesamtdurchschnitt(...): ..."
        '
        'lblEntwicklung
        '
        Me.lblEntwicklung.AutoSize = True
        Me.lblEntwicklung.Enabled = False
        Me.lblEntwicklung.Location = New System.Drawing.Point(642, 123)
        Me.lblEntwicklung.Name = "lblEntwicklung"
        Me.lblEntwicklung.Size = New System.Drawing.Size(95, 13)
        Me.lblEntwicklung.TabIndex = 14
        Me.lblEntwicklung.Text = "Entwicklung(...): ..."
        '
        'lblStatistik
        '
        Me.lblStatistik.AutoSize = True
        Me.lblStatistik.Enabled = False
        Me.lblStatistik.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblStatistik.Location = New System.Drawing.Point(327, 33)
        Me.lblStatistik.Name = "lblStatistik"
        Me.lblStatistik.Size = New System.Drawing.Size(125, 52)
        Me.lblStatistik.TabIndex = 15
        Me.lblStatistik.Text = "Bestes Fach:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Schlechtestes Fach:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Nächste Schulaufgaben:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ausstehende Arbeit" & _
            "en:"
        '
        'cmdSchuljahrHinzufügen
        '
        Me.cmdSchuljahrHinzufügen.Location = New System.Drawing.Point(196, 40)
        Me.cmdSchuljahrHinzufügen.Name = "cmdSchuljahrHinzufügen"
        Me.cmdSchuljahrHinzufügen.Size = New System.Drawing.Size(125, 23)
        Me.cmdSchuljahrHinzufügen.TabIndex = 1
        Me.cmdSchuljahrHinzufügen.Text = "Schuljahr hinzufügen"
        Me.cmdSchuljahrHinzufügen.UseVisualStyleBackColor = True
        '
        'lblLehrer
        '
        Me.lblLehrer.AutoSize = True
        Me.lblLehrer.Enabled = False
        Me.lblLehrer.Location = New System.Drawing.Point(526, 104)
        Me.lblLehrer.Name = "lblLehrer"
        Me.lblLehrer.Size = New System.Drawing.Size(52, 13)
        Me.lblLehrer.TabIndex = 16
        Me.lblLehrer.Text = "Lehrkraft:"
        '
        'txtLehrkraft
        '
        Me.txtLehrkraft.Enabled = False
        Me.txtLehrkraft.Location = New System.Drawing.Point(529, 120)
        Me.txtLehrkraft.Name = "txtLehrkraft"
        Me.txtLehrkraft.Size = New System.Drawing.Size(100, 20)
        Me.txtLehrkraft.TabIndex = 6
        '
        'tmrFächer
        '
        Me.tmrFächer.Interval = 5
        '
        'tmrMündliche
        '
        Me.tmrMündliche.Interval = 5
        '
        'tmrSchulaufgaben
        '
        Me.tmrSchulaufgaben.Interval = 5
        '
        'frmHaupt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(851, 582)
        Me.Controls.Add(Me.txtLehrkraft)
        Me.Controls.Add(Me.lblLehrer)
        Me.Controls.Add(Me.cmdSchuljahrHinzufügen)
        Me.Controls.Add(Me.lblStatistik)
        Me.Controls.Add(Me.lblEntwicklung)
        Me.Controls.Add(Me.lblGesamtdurchschnitt)
        Me.Controls.Add(Me.fraZeugnisse)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.cmdFachEntfernen)
        Me.Controls.Add(Me.cmdFachHinzufügen)
        Me.Controls.Add(Me.fraSchulaufgaben)
        Me.Controls.Add(Me.fraMündlich)
        Me.Controls.Add(Me.lsvFächer)
        Me.Controls.Add(Me.cmbJahrgänge)
        Me.Controls.Add(Me.mnsSchulnoten)
        Me.MainMenuStrip = Me.mnsSchulnoten
        Me.MinimumSize = New System.Drawing.Size(696, 549)
        Me.Name = "frmHaupt"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Schulnoten"
        Me.mnsSchulnoten.ResumeLayout(False)
        Me.mnsSchulnoten.PerformLayout()
        Me.fraMündlich.ResumeLayout(False)
        Me.fraMündlich.PerformLayout()
        Me.pnlmdlEingabe.ResumeLayout(False)
        Me.pnlmdlEingabe.PerformLayout()
        Me.fraSchulaufgaben.ResumeLayout(False)
        Me.fraSchulaufgaben.PerformLayout()
        Me.pnlschEingabe.ResumeLayout(False)
        Me.pnlschEingabe.PerformLayout()
        CType(Me.erpSchulnoten, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraZeugnisse.ResumeLayout(False)
        Me.fraZeugnisse.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbJahrgänge As System.Windows.Forms.ComboBox
    Friend WithEvents mnsSchulnoten As System.Windows.Forms.MenuStrip
    Friend WithEvents lsvFächer As System.Windows.Forms.ListView
    Friend WithEvents clhFach As System.Windows.Forms.ColumnHeader
    Friend WithEvents clhNote As System.Windows.Forms.ColumnHeader
    Friend WithEvents fraMündlich As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtmdlDurchschnitt As System.Windows.Forms.TextBox
    Friend WithEvents txtmdlNote As System.Windows.Forms.TextBox
    Friend WithEvents txtmdlBeschreibung As System.Windows.Forms.TextBox
    Friend WithEvents dtpmdlDatum As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmdmdlEntfernen As System.Windows.Forms.Button
    Friend WithEvents cmdmdlHinzufügen As System.Windows.Forms.Button
    Friend WithEvents lsvMündliche As System.Windows.Forms.ListView
    Friend WithEvents clhDatum As System.Windows.Forms.ColumnHeader
    Friend WithEvents clhmdlNote As System.Windows.Forms.ColumnHeader
    Friend WithEvents clhmdlDurchschnitt As System.Windows.Forms.ColumnHeader
    Friend WithEvents fraSchulaufgaben As System.Windows.Forms.GroupBox
    Friend WithEvents lsvSchulaufgaben As System.Windows.Forms.ListView
    Friend WithEvents clhschDatum As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtschDurchschnitt As System.Windows.Forms.TextBox
    Friend WithEvents txtschNote As System.Windows.Forms.TextBox
    Friend WithEvents txtschBeschreibung As System.Windows.Forms.TextBox
    Friend WithEvents dtpschDatum As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmdschEntfernen As System.Windows.Forms.Button
    Friend WithEvents cmdschHinzufügen As System.Windows.Forms.Button
    Friend WithEvents erpSchulnoten As System.Windows.Forms.ErrorProvider
    Friend WithEvents cmdFachEntfernen As System.Windows.Forms.Button
    Friend WithEvents cmdFachHinzufügen As System.Windows.Forms.Button
    Friend WithEvents mnuDatei As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDateiBenutzerWechseln As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDateiSpeichern As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuDateiEnde As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents fraZeugnisse As System.Windows.Forms.GroupBox
    Friend WithEvents txtJahres As System.Windows.Forms.TextBox
    Friend WithEvents J As System.Windows.Forms.Label
    Friend WithEvents lblZwischenzeugnis As System.Windows.Forms.Label
    Friend WithEvents txtZwischen As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblmdlDurchschnitt As System.Windows.Forms.Label
    Friend WithEvents lblschDurchschnitt As System.Windows.Forms.Label
    Friend WithEvents lblEntwicklung As System.Windows.Forms.Label
    Friend WithEvents lblGesamtdurchschnitt As System.Windows.Forms.Label
    Friend WithEvents lblStatistik As System.Windows.Forms.Label
    Friend WithEvents mnuExtras As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExtrasZeugnis As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExtrasNotenstatistik As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuExtrasSpeicherungenEditieren As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExtrasOptionen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHilfe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHilfeInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlmdlEingabe As System.Windows.Forms.Panel
    Friend WithEvents pnlschEingabe As System.Windows.Forms.Panel
    Friend WithEvents cmdSchuljahrHinzufügen As System.Windows.Forms.Button
    Friend WithEvents clhmdlBeschreibung As System.Windows.Forms.ColumnHeader
    Friend WithEvents clhschBeschreibung As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtLehrkraft As System.Windows.Forms.TextBox
    Friend WithEvents lblLehrer As System.Windows.Forms.Label
    Friend WithEvents mnuExtrasImportieren As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotenverteilungImJahrToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdatesSuchenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents UpdatehistoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReleasenotesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tmrFächer As System.Windows.Forms.Timer
    Private WithEvents tmrMündliche As System.Windows.Forms.Timer
    Private WithEvents tmrSchulaufgaben As System.Windows.Forms.Timer
    Friend WithEvents mnuHilfeHilfe As System.Windows.Forms.ToolStripMenuItem

End Class
