Imports Schulnoten.Kollegstufe

''' <summary>
''' Tests the Kollegstufe main window against one fixture that the constructor builds. The fixture
''' is an empty storage folder of its own, an opened user file holding three subjects and five
''' grades, and the window shown on that data. Each test drives the window through controls found by
''' name with Element, Klicke and Gib. It lets the window's timers run with Warte and answers modal
''' dialogs through MitAntwort. It then checks both the controls and Kollegstufe, the object the
''' window edits in place. Dispose marks the data as saved before disposing the window, so no
''' question about unsaved changes is left open.
''' </summary>
Public Class KollegstufenfensterTests
    Implements IDisposable

    ''' <summary>
    ''' The data object handed to the window; the tests read their results back from it, so edits in
    ''' the window must reach it directly.
    ''' </summary>
    Private ReadOnly Kollegstufe As New clsKollegstufe
    Private ReadOnly Fenster As frmKollegstufe
    ''' <summary>
    ''' One week ahead of the run day, so the pending Englisch test is always in the future and
    ''' shows under "Nächste Arbeiten" with this short date, whatever day the tests run.
    ''' </summary>
    Private ReadOnly Nächste As Date = Now.Date.AddDays(7)

    ''' <summary>
    ''' Anna's Kollegstufe from 2024: Leistungskurs Mathematik with a written and an oral grade in 12/1, Englisch as
    ''' 3rd Abitur subject with a test to come in 12/2, Physik in year 12 with a test whose points are pending.
    ''' </summary>
    Public Sub New()
        ' Must come first: Öffnen and any later saving go into a fresh empty folder, and the
        ' updater that the window joins exists before the window is built.
        NeuerSpeicherort()
        Kollegstufe.Öffnen("Anna", "geheim")
        Kollegstufe.Anfangsjahr = 2024
        ' Subjects are appended in this order, which gives the indexes the tests use: 0
        ' Mathematik, 1 Englisch, 2 Physik.
        Dim Mathematik As clsKollegFach = Kollegfach(Kollegstufe.Fächer, "Mathematik", "L"c)
        ' Half-year 0 is 12/1; the fourth argument marks an oral grade, so this is a written 10
        ' and the next line an oral 13.
        Kollegnote(Mathematik, 0, 10, False, New Date(2024, 11, 4))
        Kollegnote(Mathematik, 0, 13, True, New Date(2024, 10, 1))
        Dim Englisch As clsKollegFach = Kollegfach(Kollegstufe.Fächer, "Englisch", "S"c)
        Kollegnote(Englisch, 0, 9, True, New Date(2024, 10, 15))
        ' Points of -1 stand for a grade still to come: this one counts as the next test, and
        ' Physik's one as pending.
        Kollegnote(Englisch, 1, -1, False, Nächste)
        Kollegnote(Kollegfach(Kollegstufe.Fächer, "Physik", "A"c), 0, -1, False, New Date(2024, 12, 2))
        ' The window is built only after the data is complete; Warte then lets its timers fill the
        ' lists.
        Fenster = New frmKollegstufe(Kollegstufe)
        Fenster.Show()
        Warte()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Marks the data as saved, so the window has no unsaved changes to ask about when it goes,
        ' even after a test edited something.
        Fenster.KollegGespeichert = True
        Fenster.Dispose()
    End Sub

    ''' <summary>
    ''' Looked up again on each use, by its field name in the window.
    ''' </summary>
    Private ReadOnly Property Fächer As ListView
        Get
            Return Element(Of ListView)(Fenster, "lsvFächer")
        End Get
    End Property

    ''' <summary>
    ''' Chooses a subject row and then a half-year, waiting after each step because the window takes
    ''' a choice over on a timer tick and not at once.
    ''' </summary>
    Private Sub Wähle(ByVal Fach As String, ByVal Halbjahr As String)
        ' Rows are keyed by the subject's index as text, so Englisch is the item with key "1".
        Fächer.Items(Kollegstufe.Fächer.IndexOf(Fach).ToString).Selected = True
        Warte()
        Element(Of ComboBox)(Fenster, "cmbNotenArt").SelectedItem = Halbjahr
        Warte()
    End Sub

    <Fact>
    Public Sub StartetGespeichertMitDenFächern()
        ' A window that has only loaded data starts with nothing to save.
        Assert.True(Fenster.KollegGespeichert)
        Assert.Equal("Kollegstufenmodul", Fenster.Text)
        ' Wahl L puts Mathematik under Leistungskurse; Englisch (S) and Physik (A) both land under
        ' Grundkurse.
        Assert.Equal({"Leistungskurse|Mathematik", "Grundkurse|Englisch", "Grundkurse|Physik"}, Fächer.Items.Cast(Of ListViewItem).Select(Function(Zeile) Zeile.Group.Header & "|" & Zeile.Text))
        ' Checking the inputs, as closing does, touches no grade before one is chosen.
        Assert.True(New frmKollegstufe(New clsKollegstufe).ValidateChildren())
    End Sub

    <Fact>
    Public Sub KollegstufenfächerKommenAusDemKatalog()
        ' The catalogue is read from files beside the program, so the check runs in a child
        ' process started from a copy of the test folder.
        ImProgrammordner("KollegstufenfensterTests.KatalogFülltDieListen", NeuerOrdner())
    End Sub

    ''' <summary>
    ''' Shared and public because the child process calls it by name through reflection, with no
    ''' instance of the class.
    ''' </summary>
    Public Shared Sub KatalogFülltDieListen()
        Using Dialog As New frmKollegstufenFächer(New clsKollegFächer)
            Dim Leistungskurse As ComboBox = Element(Of ComboBox)(Dialog, "cmbLK1")
            Dim Grundkurse As ComboBox = Element(Of ComboBox)(Dialog, "cmbFach")
            Assert.Contains("Mathematik", Leistungskurse.Items.Cast(Of String))
            ' Sozialkunde is offered only as a Grundkurs, while both Leistungskurs boxes hold the
            ' same catalogue list.
            Assert.DoesNotContain("Sozialkunde", Leistungskurse.Items.Cast(Of String))
            Assert.Contains("Sozialkunde", Grundkurse.Items.Cast(Of String))
            Assert.Equal(Leistungskurse.Items.Count, Element(Of ComboBox)(Dialog, "cmbLK2").Items.Count)
        End Using

        ' A subject added while another row is chosen keeps its name and takes its values from the catalogue, also
        ' those that the chosen row shows already.
        Dim Alte As New clsKollegFächer
        ' Englisch with Wahl X, 4 half-years to count, 4 hours, in group 2; its row reads
        ' "Englisch|4|X|X||4" under the group tagged 2.
        With Kollegfach(Alte, "Englisch", "X"c, 4)
            .GKS = 4
            .Feld = 2
        End With
        Using Dialog As New frmKollegstufenFächer(Alte)
            Dim Zeilen As ListView = Element(Of ListView)(Dialog, "lsvGrundKurs")
            Dialog.Show()
            Warte()
            ' Hinzufügen opens the new-subject dialog, which is filled with Mathematik and
            ' answered OK.
            MitAntwort(Sub() Klicke(Dialog, "cmdHinzufügen"), {DialogResult.OK}, Sub(D) Element(Of ComboBox)(D, "cmbFach").Text = "Mathematik")
            Warte()
            ' Each row is joined as name, its sub-items and finally its group's tag, so the
            ' trailing 2 is the group the new row was put in.
            Assert.Equal({"Englisch|4|X|X||4|2", "Mathematik|4|X|X||4|2"}, Zeilen.Items.Cast(Of ListViewItem).Select(Function(Zeile) String.Join("|", Zeile.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(T) T.Text)) & "|" & Zeile.Group.Tag.ToString))
            ' Gesamt is twice the sum of the two years: 18 = 10 + 4 + 4 per year with both 4-hour
            ' rows, and 2 × (18 + 18) = 72.
            Assert.Equal(String.Format("Wochenstunden:{0}K12: 18{0}K13: 18{0}Gesamt:72", Environment.NewLine), Element(Of Label)(Dialog, "lblStunden").Text)
            ' Two removals take out both rows: each year falls by their 4 + 4 hours to the 10 left
            ' without Grundkurs rows, and Gesamt to 2 × (10 + 10) = 40.
            Klicke(Dialog, "cmdEntfernen")
            Klicke(Dialog, "cmdEntfernen")
            Warte()
            Assert.Equal(String.Format("Wochenstunden:{0}K12: 10{0}K13: 10{0}Gesamt:40", Environment.NewLine), Element(Of Label)(Dialog, "lblStunden").Text)
        End Using
    End Sub

    <Fact>
    Public Sub FächerBearbeiten()
        ' The one callback serves both dialogs: the subject dialog's Hinzufügen opens the
        ' new-subject dialog while the first is still filling, and the timer of MitAntwort catches
        ' that too.
        Dim Meldungen As List(Of String) = MitAntwort(Sub() Klicke(Fenster, "cmdFächerBearbeiten"), {DialogResult.OK},
            Sub(D)
                If TypeOf D Is frmNeuesFach Then
                    Element(Of ComboBox)(D, "cmbFach").Text = "Sozialkunde"
                ElseIf TypeOf D Is frmKollegstufenFächer Then
                    Element(Of ComboBox)(D, "cmbLK2").Text = "Deutsch"
                    Klicke(D, "cmdHinzufügen")
                    Warte()
                    ' The check box applies to the newly added row, which is why Sozialkunde ends
                    ' with Wahl C.
                    Element(Of CheckBox)(D, "chkColloquium").Checked = True
                    Klicke(D, "cmdOk")
                End If
            End Sub)
        ' Texts are gathered in the order the dialogs open: the subject dialog, the new-subject
        ' dialog, then the warning raised by OK.
        Assert.Equal(String.Format("Fehler: {0}Sie haben zuwenig Stunden(40){0}{0}Wollen Sie trotzdem fortfahren?", Environment.NewLine), Meldungen(2))
        ' The three existing subjects keep their places; the second Leistungskurs and the new
        ' Grundkurs are appended after them.
        Assert.Equal({"Mathematik L", "Englisch S", "Physik A", "Deutsch L", "Sozialkunde C"}, Enumerable.Range(0, Kollegstufe.Fächer.Count).Select(Function(i) Kollegstufe.Fächer(i).Name & " " & Kollegstufe.Fächer(i).Wahl))
        Assert.Equal(5, Fächer.Items.Count)
        ' The " *" in the title marks unsaved changes.
        Assert.Equal("Kollegstufenmodul *", Fenster.Text)
    End Sub

    <Fact>
    Public Sub NotenEintragenBearbeitenUndEntfernen()
        Wähle("Physik", "12/1")
        ' Physik, a year-12 subject, offers only the two half-years of year 12.
        Assert.Equal({"12/1", "12/2"}, Element(Of ComboBox)(Fenster, "cmbNotenArt").Items.Cast(Of String))
        ' The new-grade dialog, set to oral, appends a second grade to Physik in 12/1, so it is
        ' Noten(1).
        MitAntwort(Sub() Klicke(Fenster, "cmdNeu"), {DialogResult.OK}, Sub(D) Element(Of RadioButton)(D, "optMündliche").Checked = True)
        Warte()
        ' Physik in 12/1, read from the same object the window edits, so each input below shows up
        ' here at once.
        With Kollegstufe.Fächer(2).HalbjahrNoten(0)
            Assert.True(.Noten(1).IstMündlich)
            ' Validation refuses 16 and takes 14.
            Assert.False(Gib(Fenster, "txtPunkte", "16"))
            Assert.True(Gib(Fenster, "txtPunkte", "14"))
            Assert.True(Gib(Fenster, "txtBeschreibung", "Referat"))
            Element(Of DateTimePicker)(Fenster, "dtpDatum").Value = New Date(2024, 12, 9)
            ' Index 0 of this box turns the grade into a written one, so IstMündlich reads False
            ' below.
            Element(Of ComboBox)(Fenster, "cmbMdlSchrftl").SelectedIndex = 0
            Assert.Equal("14|Referat|" & New Date(2024, 12, 9).ToString & "|False", .Noten(1).Punkte & "|" & .Noten(1).Beschreibung & "|" & .Noten(1).Datum.ToString & "|" & .Noten(1).IstMündlich)
            Assert.Equal("Kollegstufenmodul *", Fenster.Text)
            ' An empty field is accepted and stored as -1, the value for points still to come.
            Assert.True(Gib(Fenster, "txtPunkte", ""))
            Assert.Equal(-1S, .Noten(1).Punkte)
            ' Removes the chosen grade, leaving only the written grade from the fixture in both
            ' the data and the list.
            Klicke(Fenster, "cmdEntfernen")
            Assert.Equal(1, .Count)
            Assert.Equal(1, Element(Of ListView)(Fenster, "lsvNoten").Items.Count)
        End With
    End Sub

    <Fact>
    Public Sub LehrerUndAnfangsjahr()
        Wähle("Englisch", "12/1")
        ' Leading and trailing spaces are trimmed before the teacher is stored.
        Assert.True(Gib(Fenster, "txtLehrer", " Frau Berg "))
        Assert.Equal("Frau Berg", Kollegstufe.Fächer(1).Lehrer)
        ' A text that is no year still passes validation, but the box falls back to the stored
        ' 2024 and the year stays unchanged.
        Assert.True(Gib(Fenster, "txtAnfangsjahr", "zwei"))
        Assert.Equal("2024", Element(Of TextBox)(Fenster, "txtAnfangsjahr").Text)
        Assert.True(Gib(Fenster, "txtAnfangsjahr", "2023"))
        Assert.Equal(2023, Kollegstufe.Anfangsjahr)
        Assert.Equal("Kollegstufenmodul *", Fenster.Text)
    End Sub

    <Fact>
    Public Sub StatistikDerFächerUndHalbjahre()
        ' Each entry ends with ", "; pending tests show their count in brackets, upcoming ones
        ' their date.
        Assert.Equal("Nächste Arbeiten: Englisch (" & Nächste.ToShortDateString & "), " & Environment.NewLine & "Ausstehende Arbeiten: Physik (1), ", Element(Of Label)(Fenster, "lblStatistik").Text)
        ' Englisch shows 9 because its -1 grade is left out; Physik, whose only grade has no
        ' points, shows nothing.
        Assert.Equal({"11", "9", ""}, Fächer.Items.Cast(Of ListViewItem).Select(Function(Zeile) Zeile.SubItems(1).Text))
        Wähle("Mathematik", "12/1")
        ' The Leistungskurs Mathematik shows 22 for 12/1, twice its 11 in the subject list; 12/2
        ' has no grades and shows -1.
        Assert.StartsWith("Durchschnitt in: 12/1: 22;  12/2: -1; ", Element(Of Label)(Fenster, "lblHalbjahresdurchschnitt").Text)
    End Sub

    <Fact>
    Public Sub AktuellerGesamtschnitt()
        Dim Summen As String() = Nothing
        Dim Zeilen As String() = Nothing
        ' The labels and rows are read inside the callback, while the dialog is still open.
        MitAntwort(Sub() Klicke(Fenster, "mnuExtrasAktuellenGesamtschnittAnzeigen"), {DialogResult.OK},
                   Sub(D)
                       Summen = {"lblGrundkurse", "lblLeistungskurse", "lblAbi", "lblGesamt"}.Select(Function(Name) Element(Of Label)(D, Name).Text).ToArray
                       Zeilen = Element(Of ListView)(D, "lsvFächerHalbjahre").Items.Cast(Of ListViewItem).Select(Function(Z) String.Join("|", Z.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(T) T.Text))).ToArray
                   End Sub)
        ' Gesamt adds up the three parts: 27 + 88 + 100 = 215 of 330 + 210 + 300 = 840.
        Assert.Equal({"27 / 330", "88 / 210", "100 / 300", "215 / 840  (" & 4.3F.ToString & ")"}, Summen)
        ' Bracketed values are half-years without a scored grade; the last column is the row's
        ' total, for Mathematik 22 + 22 + 22 + 11 + 22 + 44 = 143.
        Assert.Equal({"Mathematik|22|(22)|(22)|(11)|(22)|(44)|143", "Englisch|9|(9)|(9)|(9)||(36)|72", "Physik|(0)|(0)|||||0"}, Zeilen)
    End Sub

    <Fact>
    Public Sub NotenentwicklungÜber24Monate()
        Dim Verlauf As Short() = Nothing
        ' The statistics dialog keeps its monthly totals in the field tmpGesamte; they are
        ' compared with GetGesamtPunkte on the first of each of the 24 months after September
        ' 2024.
        MitAntwort(Sub() Klicke(Fenster, "mnuExtrasNotenstatistik"), {DialogResult.OK}, Sub(D) Verlauf = Element(Of Short())(D, "tmpGesamte"))
        Assert.Equal(Enumerable.Range(1, 24).Select(Function(Monat) Kollegstufe.Fächer.GetGesamtPunkte(New Date(2024, 9, 1).AddMonths(Monat)).GesamtPunktzahl), Verlauf)
        ' The Englisch grade of 15 October falls between the first two points, 1 October and 1
        ' November 2024, so the total has to rise.
        Assert.True(Verlauf(0) < Verlauf(1))
    End Sub

    <Fact>
    Public Sub SpeichernExportierenUndDieFrageBeimSchließen()
        ' Saving is checked by opening the file into a second object with the same user and
        ' password.
        Klicke(Fenster, "mnuDateiSpeichern")
        Dim Gespeichert As New clsKollegstufe
        Assert.True(Gespeichert.Öffnen("Anna", "geheim"))
        Assert.Equal(3, Gespeichert.Fächer.Count)

        Environment.CurrentDirectory = SpeicherungsPfad
        ' The file dialog suggests Anna.xml in the current folder; its Save button takes it.
        MitAntwort(Sub() Klicke(Fenster, "mnuDateiExportieren"), {DialogResult.OK}, Sub(D) D.AcceptButton.PerformClick())
        Dim Export As New Xml.XmlDocument
        Export.Load(IO.Path.Combine(SpeicherungsPfad, "Anna.xml"))
        ' The export holds the same XML that saving builds, and XmlDocument can read it as it
        ' stands.
        Assert.Equal(Kollegstufe.GetSpeicherungXML.DocumentElement.OuterXml, Export.DocumentElement.OuterXml)

        Wähle("Englisch", "12/1")
        ' A change after saving makes the window unsaved again, so leaving it asks first.
        Gib(Fenster, "txtLehrer", "Herr Graf")
        Assert.Equal({"Wollen Sie noch speichern?"}, MitAntwort(Sub() Fenster.Close(), {DialogResult.Cancel}))
        ' Cancel on the question keeps the window open.
        Assert.True(Fenster.Visible)
        Assert.Equal({"Wollen Sie noch speichern?"}, MitAntwort(Sub() Klicke(Fenster, "mnuDateiBenutzerWechseln"), {DialogResult.Yes}))
        ' Yes saves and lets the window end with Retry; reopening the file below shows the new
        ' teacher, proving it was written.
        Assert.Equal(DialogResult.Retry, Fenster.DialogResult)
        Gespeichert.Öffnen("Anna", "geheim")
        Assert.Equal("Herr Graf", Gespeichert.Fächer(1).Lehrer)
    End Sub
End Class
