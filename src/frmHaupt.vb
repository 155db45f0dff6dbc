''' <summary>
''' Main window for editing the grade data held in a clsSchulnoten object: the combo of school years
''' fills the subject list, and a subject selection fills the oral list, the Schulaufgaben list and
''' their input panels. Each selection change only restarts a timer, and the timer's Tick does the
''' real loading, so quick clicking through a list rebuilds the panes once. Every ListViewItem's
''' Name holds its entry's index in the model, which is how handlers map a selected row back to data
''' even after column sorting. Edits are written back into AktuellesFach by Validated and
''' ValueChanged handlers, which clear Datei.Gespeichert (the title then gains an asterisk) and
''' usually rerun StatistikAnzeigen. Closing, switching user and an update restart each offer to
''' save while Gespeichert is false.
''' </summary>
Public Class frmHaupt
    ''' <summary>
    ''' The data model behind the whole form; it can be replaced by another instance in
    ''' mnuExtrasSpeicherungenEditieren_Click, which moves the GespeichertChange handler to the new
    ''' object.
    ''' </summary>
    Private Datei As clsSchulnoten
    Private StandardFächer As clsStandardFächer
    ''' <summary>
    ''' Assigned only in tmrFächer_Tick, from the index stored in the selected subject item's Name,
    ''' and reset to Nothing there when no subject is selected.
    ''' </summary>
    Private AktuellesFach As clsFach '... stellt temporär das aktuelle Fach, welches momentan angezeigt wird dar
    ''' <summary>
    ''' True while fraMündlich is stretched over the space of the hidden Schulaufgaben frame, so the
    ''' resize runs only once when switching between Hauptfach and non-Hauptfach subjects.
    ''' </summary>
    Private VorherMdlGroß As Boolean
    ''' <summary>
    ''' Sort column and direction per list view; direction alternates between 1 and 2 and is passed
    ''' unchanged to ListViewItemComparer.
    ''' </summary>
    Private Spaltefach, Richtungfach As Byte
    Private Spaltemdl, Richtungmdl As Byte
    Private Spaltesch, Richtungsch As Byte

    ''' <summary>
    ''' FormClosing and the two external events are wired here by hand instead of with Handles; the
    ''' Datei handler must be rewired whenever Datei is replaced.
    ''' </summary>
    Public Sub New(ByVal Datei As clsSchulnoten, ByVal StandardFächer As clsStandardFächer)
        InitializeComponent()
        Me.Datei = Datei
        Me.StandardFächer = StandardFächer
        AddHandler Datei.GespeichertChange, AddressOf Datei_GespeichertChange
        AddHandler ProgrammUpdate.Neustarten, AddressOf ProgrammUpdate_Neustarten
        AddHandler FormClosing, AddressOf frmHaupt_FormClosing
    End Sub

    ''' <summary>
    ''' Raised by ProgrammUpdate before a restart; only Yes/No is offered, so the user cannot stop
    ''' the restart from here. Manual.Set is reached on every path, so whatever waits on the event
    ''' is released whether or not the user saved.
    ''' </summary>
    Private Sub ProgrammUpdate_Neustarten(ByVal Manual As System.Threading.ManualResetEvent)
        If Not Datei.Gespeichert Then
            If MessageBox.Show("Wollen Sie noch speichern?", "Schulnoten", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                Datei.Speichern()
            End If
            ' Marking the data as saved even after No means frmHaupt_FormClosing, which prompts
            ' only while Gespeichert is false, will not ask a second time.
            Datei.Gespeichert = True
        End If
        Manual.Set()
    End Sub

    Private Sub Datei_GespeichertChange(ByVal Gespeichert As Boolean)
        ' Keeps the title in step with the save state: an asterisk means unsaved changes.
        If Gespeichert Then Me.Text = "Schulnoten" Else Me.Text = "Schulnoten *"
    End Sub

    ''' <summary>
    ''' Assigning DialogResult is the only result of this handler: Retry for a saved or deliberately
    ''' discarded state, while Cancel leaves DialogResult untouched. If the form was shown with
    ''' ShowDialog, the assignment closes it and the caller receives Retry.
    ''' </summary>
    Private Sub mnuDateiBenutzerWechseln_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDateiBenutzerWechseln.Click
        ' Forces the Validated handlers of the focused box to run first, so a pending edit is
        ' already in the model and counted by Gespeichert before the question is asked.
        Me.ValidateChildren()
        If Not Datei.Gespeichert Then
            Dim Dialog As DialogResult
            Dialog = MessageBox.Show("Wollen Sie noch speichern?", "Schulnoten", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If Dialog = Windows.Forms.DialogResult.Yes Then
                Datei.Speichern()
                Me.DialogResult = Windows.Forms.DialogResult.Retry
            ElseIf Dialog = Windows.Forms.DialogResult.No Then
                ' Marks the data as saved so the close that follows does not bring up the save
                ' prompt in frmHaupt_FormClosing again.
                Datei.Gespeichert = True
                Me.DialogResult = Windows.Forms.DialogResult.Retry
            End If
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Retry
        End If
    End Sub

    ''' <summary>
    ''' Signature matching frmHaupt_FormClosing, so the handler can be marshalled onto the UI thread
    ''' by Control.Invoke.
    ''' </summary>
    Public Delegate Sub FormClosingCallback(ByVal sender As Object, ByVal e As FormClosingEventArgs)

    Public Sub frmHaupt_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' When FormClosing arrives from another thread, the handler reruns itself on the UI
        ' thread; Invoke blocks until that run ends, and since the same event args object is
        ' passed on, an e.Cancel set there is seen by the raiser.
        If Me.InvokeRequired Then
            '...wegen des vorherigen Fehlers als Delegate, da es sonst zu 2x auf "Ja" drücken komm
            Dim d As New FormClosingCallback(AddressOf frmHaupt_FormClosing)
            Me.Invoke(d, New Object() {sender, e})
        Else
            ' Pushes any pending text box edit into the model first, so an edit made just before
            ' closing still counts as unsaved.
            Me.ValidateChildren()
            If Not Datei.Gespeichert Then
                Dim Art As MessageBoxButtons
                ' During a Windows shutdown the closing cannot usefully be refused, so Cancel is
                ' left out and only Yes or No is offered.
                If e.CloseReason = CloseReason.WindowsShutDown Then Art = MessageBoxButtons.YesNo Else Art = MessageBoxButtons.YesNoCancel
                Dim Dialog As DialogResult = MessageBox.Show("Wollen Sie noch speichern?", "Schulnoten", Art, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                If Dialog = Windows.Forms.DialogResult.Yes Then
                    Datei.Speichern()
                ElseIf Dialog = Windows.Forms.DialogResult.Cancel Then
                    ' Cancel keeps the form open; No falls through and lets it close without
                    ' saving.
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the year combo from Datei.Jahrgänge and selects the last year, whose
    ''' SelectedIndexChanged then fills the subject list. Each entry shows the start year and the
    ''' following one, e.g. Jahrgang 2019 becomes "2019/2020"; with no years the index stays -1 and
    ''' the subject controls are disabled.
    ''' </summary>
    Private Sub DatenNeuLaden()
        'Jahrgänge
        cmbJahrgänge.SelectedIndex = -1
        cmbJahrgänge.Items.Clear()
        For j As Integer = 0 To Datei.Jahrgänge.Count - 1
            cmbJahrgänge.Items.Add(Datei.Jahrgänge(j).Jahrgang.ToString & "/" & Datei.Jahrgänge(j).Jahrgang + 1)
        Next
        cmbJahrgänge.SelectedIndex = cmbJahrgänge.Items.Count - 1
    End Sub

    Private Sub mnuDateiEnde_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDateiEnde.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills the subject list for the chosen year, keyed by each subject's index in Fächer, then
    ''' selects the first row so tmrFächer loads it. With no year selected the list is emptied and
    ''' its controls are disabled.
    ''' </summary>
    Private Sub cmbJahrgänge_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbJahrgänge.SelectedIndexChanged
        'Fächer...
        If cmbJahrgänge.SelectedIndex > -1 Then
            lsvFächer.SelectedIndices.Clear()
            lsvFächer.Items.Clear()
            With Datei.Jahrgänge(cmbJahrgänge.SelectedIndex)
                Dim Ausgabe As ListViewItem
                For i = 0 To .Fächer.Count - 1
                    ' The key i.ToString is what tmrFächer_Tick, StatistikAnzeigen and
                    ' cmdFachEntfernen_Click parse back into an index into Fächer.
                    Ausgabe = lsvFächer.Items.Add(i.ToString, .Fächer(i).Name, 0)
                    Ausgabe.SubItems.Add(.Fächer(i).GetDurchschnitt.ToString)
                Next
            End With
            ' Selecting the first row raises SelectedIndexChanged, which starts tmrFächer; the
            ' details pane is filled only when the timer ticks.
            If lsvFächer.Items.Count > 0 Then lsvFächer.Items(0).Selected = True
            lsvFächer.Enabled = True
            cmdFachHinzufügen.Enabled = True
            ' Called only in this branch because StatistikAnzeigen indexes Datei.Jahrgänge with
            ' cmbJahrgänge.SelectedIndex.
            StatistikAnzeigen()
        Else
            lsvFächer.SelectedIndices.Clear()
            lsvFächer.Items.Clear()
            lsvFächer.Enabled = False
            cmdFachHinzufügen.Enabled = False
            lblStatistik.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Builds the summary label for the selected year in one pass over its subjects: refreshes each
    ''' row's average, tracks the best and worst nonzero average, gathers ungraded Schulaufgaben of
    ''' Hauptfach subjects, and counts ungraded entries dated today or earlier. Lower averages count
    ''' as better, e.g. averages 2.5, 0 and 3.1 give best 2.5 and worst 3.1, the 0 being skipped as
    ''' a subject without grades.
    ''' </summary>
    Private Sub StatistikAnzeigen()
        If Datei.Jahrgänge.Count > 0 Then
            lblStatistik.Enabled = True

            Dim BestesFach As String = ""
            Dim SchlechtesFach As String = ""
            ' Start values outside the accepted 0 to 6 range, so the first nonzero average always
            ' replaces both.
            Dim BestesFachNote As Single = 7
            Dim SchlechtesFachNote As Single = -1

            ' Two parallel arrays that grow by one slot per ungraded Schulaufgabe; Nothing means
            ' none were found, which skips the whole next-Schulaufgaben section below.
            Dim SaufgGatherNames() As String = Nothing
            Dim SaufgGatherDates() As Date = Nothing
            Dim NächsteSaufg As String

            Dim AusstehendeArbeiten As String
            AusstehendeArbeiten = ""

            With Datei.Jahrgänge(cmbJahrgänge.SelectedIndex)
                Dim Fach As clsFach
                For i = 0 To .Fächer.Count - 1
                    Fach = .Fächer(i)

                    ' Finds the row by its index key; the format "#.###" keeps at most three
                    ' decimals and drops a leading zero, so 2.33333 shows as "2.333", 0.5 as ".5"
                    ' and 0 as an empty cell.
                    lsvFächer.Items(i.ToString).SubItems(1).Text = Fach.GetDurchschnitt.ToString("#.###")
                    If Fach.GetDurchschnitt < BestesFachNote AndAlso Fach.GetDurchschnitt <> 0 Then
                        BestesFach = Fach.Name : BestesFachNote = Fach.GetDurchschnitt
                    End If
                    If Fach.GetDurchschnitt > SchlechtesFachNote AndAlso Fach.GetDurchschnitt <> 0 Then
                        SchlechtesFach = Fach.Name : SchlechtesFachNote = Fach.GetDurchschnitt
                    End If

                    'Nächste Schulaufgaben
                    If Fach.Hauptfach Then
                        ' A count of 0 in the options turns the next-Schulaufgaben list off, so
                        ' nothing is gathered.
                        If Datei.Optionen.NächsteSchCount > 0 Then
                            For j As Integer = 0 To Fach.SchulaufgabenNoten.Count - 1
                                ' A Note of 0 is how an ungraded entry is stored, since an empty
                                ' grade box writes 0.
                                If Fach.SchulaufgabenNoten(j).Note = 0 Then
                                    If SaufgGatherNames Is Nothing Then
                                        ReDim SaufgGatherNames(0)
                                        ReDim SaufgGatherDates(0)
                                    Else
                                        ReDim Preserve SaufgGatherNames(SaufgGatherNames.GetUpperBound(0) + 1)
                                        ReDim Preserve SaufgGatherDates(SaufgGatherDates.GetUpperBound(0) + 1)
                                    End If
                                    SaufgGatherNames(SaufgGatherNames.GetUpperBound(0)) = Fach.Name
                                    SaufgGatherDates(SaufgGatherDates.GetUpperBound(0)) = Fach.SchulaufgabenNoten(j).Datum
                                End If
                            Next
                        End If
                    End If

                    'Aussehende Arbeiten
                    Dim Anzahl As Integer
                    ' Per-subject count of ungraded oral entries and, for Hauptfach subjects,
                    ' ungraded Schulaufgaben whose date is today or already past.
                    Anzahl = 0
                    For j As Integer = 0 To Fach.MündlicheNoten.Count - 1
                        If Fach.MündlicheNoten(j).Note = 0 Then
                            ' Comparing only the Date parts ignores the time of day, so an entry
                            ' dated today counts regardless of its time.
                            If Fach.MündlicheNoten(j).Datum.Date.CompareTo(Now.Date) <= 0 Then
                                Anzahl += 1
                            End If
                        End If
                    Next
                    If Fach.Hauptfach Then
                        For j As Integer = 0 To Fach.SchulaufgabenNoten.Count - 1
                            If Fach.SchulaufgabenNoten(j).Note = 0 Then
                                If Fach.SchulaufgabenNoten(j).Datum.Date.CompareTo(Now.Date) <= 0 Then
                                    Anzahl += 1
                                End If
                            End If
                        Next
                    End If
                    ' A subject with two overdue entries adds its name followed by "(2); " to the
                    ' list.
                    If Anzahl > 0 Then _
                        AusstehendeArbeiten = AusstehendeArbeiten & Fach.Name & "(" & CStr(Anzahl) & "); "
                    Fach = Nothing
                Next

                lblStatistik.Text = ""
                ' Int(x * 1000) / 1000 cuts the average to three decimals, e.g. 2.34567 becomes
                ' 2345.67, then 2345, then 2.345.
                If BestesFach <> "" Then lblStatistik.Text = "Bestes Fach: " & BestesFach & "(" & ((Int(BestesFachNote * 1000)) / 1000) & ")" & Environment.NewLine
                If SchlechtesFach <> "" Then lblStatistik.Text = lblStatistik.Text & "Schlechtestes Fach: " & SchlechtesFach & "(" & ((Int(SchlechtesFachNote * 1000)) / 1000) & ")" & Environment.NewLine

                If Not SaufgGatherDates Is Nothing Then
                    ' Sorting the dates with the names as companion array keeps each name beside
                    ' its date, giving the Schulaufgaben in ascending date order.
                    Array.Sort(SaufgGatherDates, SaufgGatherNames)
                    NächsteSaufg = ""
                    Dim anzahlAusgegeben As Integer = 0
                    For i = 0 To SaufgGatherNames.GetUpperBound(0)
                        ' Only dates strictly after today are listed; past or today's entries are
                        ' skipped without ending the loop.
                        If SaufgGatherDates(i).Date.CompareTo(Now.Date) > 0 Then
                            NächsteSaufg = NächsteSaufg & SaufgGatherNames(i) & "(" & SaufgGatherDates(i).ToShortDateString & "); "
                            anzahlAusgegeben += 1
                        End If
                        ' Stops once NächsteSchCount entries are shown, e.g. with a count of 2 and
                        ' sorted dates past, +3, +5, +9 days, the +3 and +5 entries are listed and
                        ' the loop exits.
                        If anzahlAusgegeben >= Datei.Optionen.NächsteSchCount Then
                            Exit For
                        End If
                    Next

                    If NächsteSaufg <> "" Then lblStatistik.Text = lblStatistik.Text & "Nächste Schulaufgaben: " & NächsteSaufg & Environment.NewLine
                End If

                If AusstehendeArbeiten <> "" Then lblStatistik.Text = lblStatistik.Text & "Ausstehende Arbeiten: " & AusstehendeArbeiten
            End With

            ' Also refreshes the labels for the subject currently shown.
            FachStatistikAnzeigen()
        End If
    End Sub

    ''' <summary>
    ''' Fills the labels for AktuellesFach: its overall, oral and Schulaufgaben averages cut to
    ''' three decimals, and its development against the subject with the same name in the previous
    ''' combo entry. Does nothing while no subject is selected.
    ''' </summary>
    Public Sub FachStatistikAnzeigen()
        If Not AktuellesFach Is Nothing Then
            With AktuellesFach
                '...Gesamtstatistik
                lblGesamtdurchschnitt.Text = "Gesamtdurchschnitt(" & .Name & "): " & (Int(.GetDurchschnitt * 1000)) / 1000
                ' Year 0 has no predecessor, so development is shown only from the second year
                ' onward; the previous year is taken to be the neighbouring combo entry.
                If cmbJahrgänge.SelectedIndex > 0 Then
                    Dim index As Integer = Datei.Jahrgänge(cmbJahrgänge.SelectedIndex - 1).Fächer.IndexOf(.Name)
                    If index > -1 Then
                        Dim vorher As Single = Datei.Jahrgänge(cmbJahrgänge.SelectedIndex - 1).Fächer(index).GetDurchschnitt
                        ' A previous average of 0 means no grades there, so no comparison is
                        ' shown; otherwise previous minus current is positive when the average
                        ' went down, e.g. 3.0 then 2.5 shows "+0.5".
                        If vorher > 0 Then
                            lblEntwicklung.Text = "Entwicklung(" & .Name & "): " & Vorzeichen(vorher - .GetDurchschnitt)
                        Else
                            lblEntwicklung.Text = ""
                        End If
                    Else
                        lblEntwicklung.Text = ""
                    End If
                Else
                    lblEntwicklung.Text = ""
                End If

                lblmdlDurchschnitt.Text = "Durchschnitt: " & (Int(.MündlicheNoten.GetDurchschnitt * 1000)) / 1000

                lblschDurchschnitt.Text = "Durchschnitt: " & (Int(.SchulaufgabenNoten.GetDurchschnitt * 1000)) / 1000
            End With
        End If
    End Sub

    ''' <summary>
    ''' Asks for the starting year, with the current year prefilled and a hint made from the last
    ''' two digits of this and next year. Short.TryParse rejects text that is not a whole number, as
    ''' well as the empty string returned when the box is cancelled, so nothing changes then.
    ''' </summary>
    Private Sub cmdSchuljahrHinzufügen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSchuljahrHinzufügen.Click
        Dim EingabeJahr As String = InputBox("Geben Sie das Anfangsjahr ein." & Environment.NewLine & "Im Schuljahr " & (Now.Year.ToString.Substring(2) & "/" & (Now.Year + 1).ToString.Substring(2)) & " geben Sie " & Now.Year.ToString & " ein.", "Neues Schuljahr hinzufügen", Now.Year.ToString, -1, -1)
        Dim y As Short
        If Short.TryParse(EingabeJahr, y) Then
            ' The returned index is the new year's position; the combo is rebuilt in the same
            ' order as Jahrgänge, so that index selects it.
            Dim i As Integer = Datei.Jahrgänge.Add(y, "")
            cmbJahrgänge.Items.Clear()
            For j As Integer = 0 To Datei.Jahrgänge.Count - 1
                cmbJahrgänge.Items.Add(Datei.Jahrgänge(j).Jahrgang.ToString & "/" & (Datei.Jahrgänge(j).Jahrgang + 1).ToString)
            Next
            cmbJahrgänge.SelectedIndex = i
            ' Selecting the new index has already filled the now empty subject list through
            ' SelectedIndexChanged.
            Datei.Gespeichert = False
        End If
    End Sub

    ''' <summary>
    ''' Clicking the same column again flips the direction with (x Mod 2) + 1, which maps 1 to 2 and
    ''' 2 to 1, while a new column starts at 1. The column's Tag, as a Byte, goes to
    ''' ListViewItemComparer, and assigning ListViewItemSorter resorts the rows; their index keys
    ''' keep the mapping to the model intact.
    ''' </summary>
    Private Sub lsvFächer_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lsvFächer.ColumnClick
        ' At start both fields are 0, so a first click on column 0 takes this branch and gives (0
        ' Mod 2) + 1 = 1.
        If Spaltefach = e.Column Then
            Richtungfach = (Richtungfach Mod 2) + 1
        Else
            Spaltefach = e.Column
            Richtungfach = 1
        End If
        lsvFächer.ListViewItemSorter = New ListViewItemComparer(CByte(lsvFächer.Columns(Spaltefach).Tag), Richtungfach, Spaltefach)
    End Sub

    ''' <summary>
    ''' Lets the user change the Hauptfach and SchulaufgabenDoppelt flags of the shown subject; only
    ''' a real change is applied and marked unsaved.
    ''' </summary>
    Private Sub lsvFächer_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lsvFächer.DoubleClick
        If lsvFächer.SelectedIndices.Count > 0 Then
            Using frm As New frmFachBearbeiten
                frm.HauptFach = AktuellesFach.Hauptfach
                frm.SchulaufgabenDoppelt = AktuellesFach.SchulaufgabenDoppelt
                If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    If AktuellesFach.Hauptfach <> frm.HauptFach OrElse AktuellesFach.SchulaufgabenDoppelt <> frm.SchulaufgabenDoppelt Then
                        AktuellesFach.Hauptfach = frm.HauptFach
                        AktuellesFach.SchulaufgabenDoppelt = frm.SchulaufgabenDoppelt
                        ' Restarts tmrFächer, so the details pane is rebuilt and the Schulaufgaben
                        ' frame is shown or hidden to match the new Hauptfach flag.
                        lsvFächer_SelectedIndexChanged(sender, e)
                        StatistikAnzeigen()
                        Datei.Gespeichert = False
                    End If
                End If
            End Using
        End If
    End Sub

    ''' <summary>
    ''' One-shot load of the selected subject: stopping the timer first means repeated selection
    ''' changes lead to one rebuild. Grade values of 0 are shown as empty boxes and cells, matching
    ''' how empty input is stored.
    ''' </summary>
    Private Sub tmrFächer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrFächer.Tick
        tmrFächer.Stop()
        If lsvFächer.SelectedIndices.Count > 0 Then
            ' The row's Name is the subject's index within the selected year's Fächer, so the
            ' lookup works regardless of the current sort order.
            AktuellesFach = Datei.Jahrgänge(cmbJahrgänge.SelectedIndex).Fächer(Integer.Parse(lsvFächer.SelectedItems(0).Name))
            With AktuellesFach
                If .Zwischenzeugnis > 0 Then
                    txtZwischen.Text = .Zwischenzeugnis.ToString
                Else
                    txtZwischen.Text = String.Empty
                End If
                If .Jahreszeugnis > 0 Then
                    txtJahres.Text = .Jahreszeugnis.ToString
                Else
                    txtJahres.Text = String.Empty
                End If
                txtLehrkraft.Text = .Lehrer

                'mündliche noten
                lsvMündliche.BeginUpdate()
                lsvMündliche.Items.Clear()
                Dim Ausgabe As ListViewItem
                Dim n As clsNote
                For i = 0 To .MündlicheNoten.Count - 1
                    n = .MündlicheNoten(i)
                    Ausgabe = lsvMündliche.Items.Add(CStr(i), n.Datum.ToShortDateString, 0)
                    If n.Note > 0 Then Ausgabe.SubItems.Add(n.Note.ToString) Else Ausgabe.SubItems.Add(String.Empty)
                    If n.Durchschnitt > 0 Then Ausgabe.SubItems.Add(n.Durchschnitt.ToString) Else Ausgabe.SubItems.Add(String.Empty)
                    Ausgabe.SubItems.Add(n.Beschreibung)
                    n = Nothing
                Next
                ' Selecting row 0 starts tmrMündliche; with an empty list no selection event would
                ' occur, so the handler is called directly and the tick then disables the input
                ' panel.
                If lsvMündliche.Items.Count > 0 Then
                    lsvMündliche.SelectedIndices.Add(0)
                Else
                    lsvMündliche_SelectedIndexChanged(sender, e)
                End If
                lsvMündliche.EndUpdate()

                'Schulaufgaben...
                If .Hauptfach Then
                    'Sichtbar
                    fraSchulaufgaben.Visible = True
                    ' Coming from a non-Hauptfach subject, fraMündlich is shrunk back to end just
                    ' above fraSchulaufgaben, minus its bottom margin.
                    If VorherMdlGroß Then 'Vorher mündliche noten groß gemacht, müssen wieder kleiner
                        fraMündlich.Height = fraSchulaufgaben.Top - fraMündlich.Top - fraMündlich.Margin.Bottom
                    End If
                    VorherMdlGroß = False

                    'Dinger anzeigen
                    lsvSchulaufgaben.BeginUpdate()
                    lsvSchulaufgaben.Items.Clear()
                    For i = 0 To .SchulaufgabenNoten.Count - 1
                        n = .SchulaufgabenNoten(i)
                        Ausgabe = lsvSchulaufgaben.Items.Add(CStr(i), n.Datum.ToShortDateString, 0)
                        If n.Note > 0 Then Ausgabe.SubItems.Add(n.Note.ToString) Else Ausgabe.SubItems.Add(String.Empty)
                        If n.Durchschnitt > 0 Then Ausgabe.SubItems.Add(n.Durchschnitt.ToString) Else Ausgabe.SubItems.Add(String.Empty)
                        Ausgabe.SubItems.Add(n.Beschreibung)
                        n = Nothing
                    Next
                    If lsvSchulaufgaben.Items.Count > 0 Then
                        lsvSchulaufgaben.SelectedIndices.Add(0)
                    Else
                        lsvSchulaufgaben_SelectedIndexChanged(sender, e)
                    End If
                    lsvSchulaufgaben.EndUpdate()
                Else
                    'Nicht sichtbar
                    If Not VorherMdlGroß Then 'Vorher klein => groß machen
                        ' Stretches fraMündlich down to the bottom edge of the hidden
                        ' Schulaufgaben frame, whose bounds stay valid while invisible.
                        fraMündlich.Height = fraSchulaufgaben.Bottom - fraMündlich.Top
                    End If
                    VorherMdlGroß = True
                    fraSchulaufgaben.Visible = False
                    ' Emptied so no rows of the previous subject linger in the hidden list.
                    lsvSchulaufgaben.Items.Clear()
                End If

                '... und auch enabled
                fraZeugnisse.Enabled = True
                fraMündlich.Enabled = True
                fraSchulaufgaben.Enabled = True
                cmdFachEntfernen.Enabled = True
                lblEntwicklung.Enabled = True
                lblGesamtdurchschnitt.Enabled = True
                lblLehrer.Enabled = True
                txtLehrkraft.Enabled = True

                ' Run last, after AktuellesFach points to the new subject.
                FachStatistikAnzeigen()
            End With

        Else
            lsvMündliche.Items.Clear()
            lsvSchulaufgaben.Items.Clear()
            ' With AktuellesFach at Nothing, the Zeugnis and Lehrkraft Validated handlers skip
            ' writing.
            AktuellesFach = Nothing
            fraZeugnisse.Enabled = False
            fraMündlich.Enabled = False
            fraSchulaufgaben.Enabled = False
            cmdFachEntfernen.Enabled = False
            lblEntwicklung.Enabled = False
            lblGesamtdurchschnitt.Enabled = False
            lblLehrer.Enabled = False
            txtLehrkraft.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Debounce: every change restarts the timer, so only the last selection within one interval is
    ''' loaded.
    ''' </summary>
    Private Sub lsvFächer_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lsvFächer.SelectedIndexChanged
        tmrFächer.Stop()
        tmrFächer.Start()
    End Sub

    ''' <summary>
    ''' Cuts a number to three decimals and adds "+" for positive values; negatives keep their own
    ''' minus sign. Int rounds down, so 0.12345 gives "+0.123" while -0.4561 gives Int(-456.1) =
    ''' -457 and "-0.457"; 0 gives "0".
    ''' </summary>
    Public Shared Function Vorzeichen(ByVal Zahl As Single) As String
        If Zahl > 0 Then
            Return "+" & ((Int(Zahl * 1000)) / 1000).ToString
        Else
            Return ((Int(Zahl * 1000)) / 1000).ToString
        End If
    End Function

    ''' <summary>
    ''' frmFächer receives the standard subjects and the year's current list; on OK the chosen
    ''' subject is added and its row keyed by the index Add returns.
    ''' </summary>
    Private Sub cmdFachHinzufügen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFachHinzufügen.Click
        Using frm As New frmFächer(StandardFächer, Datei.Jahrgänge(cmbJahrgänge.SelectedIndex).Fächer)
            If frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Dim i As Integer
                Dim Ausgabe As ListViewItem
                With Datei.Jahrgänge(cmbJahrgänge.SelectedIndex)
                    i = .Fächer.Add(frm.GewähltesFach)
                    Ausgabe = lsvFächer.Items.Add(i.ToString, .Fächer(i).Name, 0)
                    Ausgabe.SubItems.Add(.Fächer(i).GetDurchschnitt.ToString)
                    ' Selecting the new row starts tmrFächer, which makes it the current subject.
                    Ausgabe.Selected = True
                    Datei.Gespeichert = False
                End With
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Runs only after Note_Validating accepted the text, so it is empty or a number from 0 to 6.
    ''' Empty leaves s at 0, meaning no grade; a fractional entry is rounded to a whole number by
    ''' CByte, halves going to the even neighbour, so 2.5 is stored as 2 and 3.5 as 4.
    ''' </summary>
    Private Sub txtZwischen_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtZwischen.Validated
        If Not AktuellesFach Is Nothing Then
            Dim s As Byte
            If Not String.IsNullOrEmpty(txtZwischen.Text.Trim) Then
                s = CByte(txtZwischen.Text)
            End If
            ' Writing only on a real difference keeps a plain focus change from marking the data
            ' unsaved.
            If s <> AktuellesFach.Zwischenzeugnis Then
                AktuellesFach.Zwischenzeugnis = s
                Datei.Gespeichert = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same handling as txtZwischen_Validated, for Jahreszeugnis.
    ''' </summary>
    Private Sub txtJahres_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtJahres.Validated
        If Not AktuellesFach Is Nothing Then
            Dim s As Byte
            If Not String.IsNullOrEmpty(txtJahres.Text.Trim) Then
                s = CByte(txtJahres.Text)
            End If
            If s <> AktuellesFach.Jahreszeugnis Then
                AktuellesFach.Jahreszeugnis = s
                Datei.Gespeichert = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds an oral entry with no grade, no average, no description and the current date and time;
    ''' the index Add returns becomes the row key. Selecting the row loads it into the input panel,
    ''' and because its date is today the statistics now count it as outstanding.
    ''' </summary>
    Private Sub cmdmdlHinzufügen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdmdlHinzufügen.Click
        Dim i As Integer = AktuellesFach.MündlicheNoten.Add(0, 0, "", Now)
        Dim Ausgabe As ListViewItem = lsvMündliche.Items.Add(CStr(i), AktuellesFach.MündlicheNoten(i).Datum.ToShortDateString, 0)
        Ausgabe.SubItems.Add(AktuellesFach.MündlicheNoten(i).Note.ToString)
        Ausgabe.SubItems.Add(AktuellesFach.MündlicheNoten(i).Durchschnitt.ToString)
        Ausgabe.SubItems.Add(AktuellesFach.MündlicheNoten(i).Beschreibung)
        Ausgabe.Selected = True
        Datei.Gespeichert = False
        StatistikAnzeigen()
    End Sub

    ''' <summary>
    ''' Same as cmdmdlHinzufügen_Click for Schulaufgaben; a new entry dated today counts as
    ''' outstanding but not as an upcoming Schulaufgabe, which needs a date after today.
    ''' </summary>
    Private Sub cmdschHinzufügen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdschHinzufügen.Click
        Dim i As Integer = AktuellesFach.SchulaufgabenNoten.Add(0, 0, "", Now)
        Dim Ausgabe As ListViewItem = lsvSchulaufgaben.Items.Add(i.ToString, AktuellesFach.SchulaufgabenNoten(i).Datum.ToShortDateString, 0)
        Ausgabe.SubItems.Add(AktuellesFach.SchulaufgabenNoten(i).Note.ToString)
        Ausgabe.SubItems.Add(AktuellesFach.SchulaufgabenNoten(i).Durchschnitt.ToString)
        Ausgabe.SubItems.Add(AktuellesFach.SchulaufgabenNoten(i).Beschreibung)
        Ausgabe.Selected = True
        Datei.Gespeichert = False
        StatistikAnzeigen()
    End Sub

    ''' <summary>
    ''' Same toggling scheme as lsvFächer_ColumnClick, kept in separate fields for the oral list.
    ''' </summary>
    Private Sub lsvMündliche_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lsvMündliche.ColumnClick
        If Spaltemdl = e.Column Then
            Richtungmdl = (Richtungmdl Mod 2) + 1
        Else
            Spaltemdl = e.Column
            Richtungmdl = 1
        End If
        lsvMündliche.ListViewItemSorter = New ListViewItemComparer(CByte(lsvMündliche.Columns(Spaltemdl).Tag), Richtungmdl, Spaltemdl)
    End Sub

    ''' <summary>
    ''' One-shot load of the selected oral entry into the input panel; grades of 0 appear as empty
    ''' boxes, and the panel is disabled when nothing is selected.
    ''' </summary>
    Private Sub tmrMündliche_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrMündliche.Tick
        tmrMündliche.Stop()
        If lsvMündliche.SelectedIndices.Count > 0 Then
            Dim lsvItem As Integer = Integer.Parse(lsvMündliche.SelectedItems(0).Name)
            With AktuellesFach.MündlicheNoten(lsvItem)
                If .Note > 0 Then txtmdlNote.Text = .Note.ToString Else txtmdlNote.Text = String.Empty
                If .Durchschnitt > 0 Then txtmdlDurchschnitt.Text = .Durchschnitt.ToString Else txtmdlDurchschnitt.Text = String.Empty
                txtmdlBeschreibung.Text = .Beschreibung
                ' Assigning Value raises dtpmdlDatum_ValueChanged, which writes only when the date
                ' differs from the stored one, so loading does not mark the data unsaved.
                dtpmdlDatum.Value = .Datum
            End With
            pnlmdlEingabe.Enabled = True
        Else
            pnlmdlEingabe.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Debounce for the oral list, as for the subject list.
    ''' </summary>
    Private Sub lsvMündliche_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lsvMündliche.SelectedIndexChanged
        tmrMündliche.Stop()
        tmrMündliche.Start()
    End Sub

    ''' <summary>
    ''' Same toggling scheme as lsvFächer_ColumnClick, for the Schulaufgaben list.
    ''' </summary>
    Private Sub lsvSchulaufgaben_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lsvSchulaufgaben.ColumnClick
        If Spaltesch = e.Column Then
            Richtungsch = (Richtungsch Mod 2) + 1
        Else
            Spaltesch = e.Column
            Richtungsch = 1
        End If
        lsvSchulaufgaben.ListViewItemSorter = New ListViewItemComparer(CByte(lsvSchulaufgaben.Columns(Spaltesch).Tag), Richtungsch, Spaltesch)
    End Sub

    ''' <summary>
    ''' One-shot load of the selected Schulaufgabe, mirroring tmrMündliche_Tick.
    ''' </summary>
    Private Sub tmrSchulaufgaben_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrSchulaufgaben.Tick
        tmrSchulaufgaben.Stop()
        If lsvSchulaufgaben.SelectedIndices.Count > 0 Then
            Dim lsvItem As Integer = Integer.Parse(lsvSchulaufgaben.SelectedItems(0).Name)
            With AktuellesFach.SchulaufgabenNoten(lsvItem)
                If .Note > 0 Then txtschNote.Text = .Note.ToString Else txtschNote.Text = String.Empty
                If .Durchschnitt > 0 Then txtschDurchschnitt.Text = .Durchschnitt.ToString Else txtschDurchschnitt.Text = String.Empty
                txtschBeschreibung.Text = .Beschreibung
                ' As with the oral picker, the ValueChanged this raises finds an equal date and
                ' changes nothing.
                dtpschDatum.Value = .Datum
            End With
            pnlschEingabe.Enabled = True
        Else
            pnlschEingabe.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Debounce for the Schulaufgaben list.
    ''' </summary>
    Private Sub lsvSchulaufgaben_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lsvSchulaufgaben.SelectedIndexChanged
        tmrSchulaufgaben.Stop()
        tmrSchulaufgaben.Start()
    End Sub

    ''' <summary>
    ''' Writes the grade of the selected oral entry, empty text meaning 0, updates column 1 and
    ''' reruns the statistics because averages and outstanding counts depend on the grade.
    ''' </summary>
    Private Sub txtmdlNote_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtmdlNote.Validated
        If lsvMündliche.SelectedItems.Count > 0 Then
            With AktuellesFach.MündlicheNoten(Integer.Parse(lsvMündliche.SelectedItems(0).Name))
                Dim s As Single
                If Not String.IsNullOrEmpty(txtmdlNote.Text.Trim) Then
                    s = CSng(txtmdlNote.Text)
                End If
                If s <> .Note Then
                    .Note = s
                    Datei.Gespeichert = False
                    If .Note > 0 Then
                        lsvMündliche.SelectedItems(0).SubItems(1).Text = .Note.ToString
                    Else
                        lsvMündliche.SelectedItems(0).SubItems(1).Text = String.Empty
                    End If
                    StatistikAnzeigen()
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Shared check for all six grade boxes: empty text is allowed, otherwise it must parse as a
    ''' Single from 0 to 6; 0 is accepted and stored the same as an empty box. Setting e.Cancel
    ''' keeps focus in the box and stops its Validated handler, so CByte and CSng there only see
    ''' accepted text.
    ''' </summary>
    Private Sub Note_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtmdlDurchschnitt.Validating, txtschNote.Validating, txtschDurchschnitt.Validating, txtZwischen.Validating, txtmdlNote.Validating, txtJahres.Validating
        Dim txtBox As TextBox = CType(sender, TextBox)
        If String.IsNullOrEmpty(txtBox.Text.Trim) Then
            erpSchulnoten.SetError(txtBox, String.Empty)
        Else
            Dim Temp As Single
            If Single.TryParse(txtBox.Text, Temp) AndAlso Temp >= 0 AndAlso Temp <= 6 Then
                erpSchulnoten.SetError(txtBox, String.Empty)
            Else
                erpSchulnoten.SetError(txtBox, "Geben Sie eine Zahl zwischen 1 und 6 ein.")
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the Durchschnitt of the selected oral entry into the model and column 2; 0 shows as
    ''' an empty cell.
    ''' </summary>
    Private Sub txtmdlDurchschnitt_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtmdlDurchschnitt.Validated
        If lsvMündliche.SelectedItems.Count > 0 Then
            With AktuellesFach.MündlicheNoten(Integer.Parse(lsvMündliche.SelectedItems(0).Name))
                Dim s As Single
                If Not String.IsNullOrEmpty(txtmdlDurchschnitt.Text.Trim) Then
                    s = CSng(txtmdlDurchschnitt.Text)
                End If
                If s <> .Durchschnitt Then
                    .Durchschnitt = s
                    Datei.Gespeichert = False
                    If .Durchschnitt > 0 Then
                        lsvMündliche.SelectedItems(0).SubItems(2).Text = .Durchschnitt.ToString
                    Else
                        lsvMündliche.SelectedItems(0).SubItems(2).Text = String.Empty
                    End If
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Schulaufgaben counterpart of txtmdlNote_Validated, writing column 1 and refreshing the
    ''' statistics.
    ''' </summary>
    Private Sub txtschNote_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtschNote.Validated
        If lsvSchulaufgaben.SelectedItems.Count > 0 Then
            With AktuellesFach.SchulaufgabenNoten(Integer.Parse(lsvSchulaufgaben.SelectedItems(0).Name))
                Dim s As Single
                If Not String.IsNullOrEmpty(txtschNote.Text.Trim) Then
                    s = CSng(txtschNote.Text)
                End If
                If s <> .Note Then
                    .Note = s
                    Datei.Gespeichert = False
                    If .Note > 0 Then
                        lsvSchulaufgaben.SelectedItems(0).SubItems(1).Text = .Note.ToString
                    Else
                        lsvSchulaufgaben.SelectedItems(0).SubItems(1).Text = String.Empty
                    End If
                    StatistikAnzeigen()
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Schulaufgaben counterpart of txtmdlDurchschnitt_Validated, writing column 2.
    ''' </summary>
    Private Sub txtschDurchschnitt_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtschDurchschnitt.Validated
        If lsvSchulaufgaben.SelectedItems.Count > 0 Then
            With AktuellesFach.SchulaufgabenNoten(Integer.Parse(lsvSchulaufgaben.SelectedItems(0).Name))
                Dim s As Single
                If Not String.IsNullOrEmpty(txtschDurchschnitt.Text.Trim) Then
                    s = CSng(txtschDurchschnitt.Text)
                End If
                If s <> .Durchschnitt Then
                    .Durchschnitt = s
                    Datei.Gespeichert = False
                    If .Durchschnitt > 0 Then
                        lsvSchulaufgaben.SelectedItems(0).SubItems(2).Text = .Durchschnitt.ToString
                    Else
                        lsvSchulaufgaben.SelectedItems(0).SubItems(2).Text = String.Empty
                    End If
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Stores the description untrimmed in the model and column 3, only when it differs.
    ''' </summary>
    Private Sub txtmdlBeschreibung_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtmdlBeschreibung.Validated
        If lsvMündliche.SelectedItems.Count > 0 Then
            With AktuellesFach.MündlicheNoten(Integer.Parse(lsvMündliche.SelectedItems(0).Name))
                If .Beschreibung <> txtmdlBeschreibung.Text Then
                    .Beschreibung = txtmdlBeschreibung.Text
                    lsvMündliche.SelectedItems(0).SubItems(3).Text = .Beschreibung
                    Datei.Gespeichert = False
                End If
            End With
        End If
    End Sub

    Private Sub txtschBeschreibung_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtschBeschreibung.Validated
        If lsvSchulaufgaben.SelectedItems.Count > 0 Then
            With AktuellesFach.SchulaufgabenNoten(Integer.Parse(lsvSchulaufgaben.SelectedItems(0).Name))
                If .Beschreibung <> txtschBeschreibung.Text Then
                    .Beschreibung = txtschBeschreibung.Text
                    lsvSchulaufgaben.SelectedItems(0).SubItems(3).Text = .Beschreibung
                    Datei.Gespeichert = False
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Fires both on user edits and when tmrMündliche_Tick loads an entry; only a differing date is
    ''' written. The statistics rerun because the outstanding count depends on dates.
    ''' </summary>
    Private Sub dtpmdlDatum_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpmdlDatum.ValueChanged
        If lsvMündliche.SelectedItems.Count > 0 Then
            With AktuellesFach.MündlicheNoten(Integer.Parse(lsvMündliche.SelectedItems(0).Name))
                If Date.Compare(.Datum, dtpmdlDatum.Value) <> 0 Then
                    .Datum = dtpmdlDatum.Value
                    lsvMündliche.SelectedItems(0).SubItems(0).Text = .Datum.ToShortDateString
                    Datei.Gespeichert = False
                    StatistikAnzeigen()
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Schulaufgaben counterpart of dtpmdlDatum_ValueChanged; the date also decides whether an
    ''' entry appears under the next Schulaufgaben.
    ''' </summary>
    Private Sub dtpschDatum_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpschDatum.ValueChanged
        If lsvSchulaufgaben.SelectedItems.Count > 0 Then
            With AktuellesFach.SchulaufgabenNoten(Integer.Parse(lsvSchulaufgaben.SelectedItems(0).Name))
                If Date.Compare(.Datum, dtpschDatum.Value) <> 0 Then
                    .Datum = dtpschDatum.Value
                    lsvSchulaufgaben.SelectedItems(0).SubItems(0).Text = .Datum.ToShortDateString
                    Datei.Gespeichert = False
                    StatistikAnzeigen()
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Asks with No as the default and then removes the entry of the selected row. Removing shifts
    ''' the indices of later entries, so all rows are rebuilt with keys 0 to n-1 to keep row keys
    ''' and model indices in step.
    ''' </summary>
    Private Sub cmdmdlEntfernen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdmdlEntfernen.Click
        If MessageBox.Show("Wollen Sie diese Note wirklich entfernen?", "Note entfernen", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            AktuellesFach.MündlicheNoten.Remove(Integer.Parse(lsvMündliche.SelectedItems(0).Name))
            lsvMündliche.Items.Clear()
            For i = 0 To AktuellesFach.MündlicheNoten.Count - 1
                Dim Ausgabe As ListViewItem = lsvMündliche.Items.Add(CStr(i), AktuellesFach.MündlicheNoten(i).Datum.ToShortDateString, 0)
                Ausgabe.SubItems.Add(AktuellesFach.MündlicheNoten(i).Note.ToString)
                Ausgabe.SubItems.Add(AktuellesFach.MündlicheNoten(i).Durchschnitt.ToString)
                Ausgabe.SubItems.Add(AktuellesFach.MündlicheNoten(i).Beschreibung)
            Next
            If lsvMündliche.Items.Count > 0 Then
                lsvMündliche.SelectedIndices.Add(0)
            Else
                ' With the list now empty no selection event occurs, so the handler is called
                ' directly to let the tick disable the input panel.
                lsvMündliche_SelectedIndexChanged(sender, e)
            End If
            Datei.Gespeichert = False
            StatistikAnzeigen()
        End If
    End Sub

    ''' <summary>
    ''' Schulaufgaben counterpart of cmdmdlEntfernen_Click, with the same rebuild of row keys after
    ''' removal.
    ''' </summary>
    Private Sub cmdschEntfernen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdschEntfernen.Click
        If MessageBox.Show("Wollen Sie diese Note wirklich entfernen?", "Note entfernen", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            AktuellesFach.SchulaufgabenNoten.Remove(Integer.Parse(lsvSchulaufgaben.SelectedItems(0).Name))
            lsvSchulaufgaben.Items.Clear()
            For i = 0 To AktuellesFach.SchulaufgabenNoten.Count - 1
                Dim Ausgabe As ListViewItem = lsvSchulaufgaben.Items.Add(CStr(i), AktuellesFach.SchulaufgabenNoten(i).Datum.ToShortDateString, 0)
                Ausgabe.SubItems.Add(AktuellesFach.SchulaufgabenNoten(i).Note.ToString)
                Ausgabe.SubItems.Add(AktuellesFach.SchulaufgabenNoten(i).Durchschnitt.ToString)
                Ausgabe.SubItems.Add(AktuellesFach.SchulaufgabenNoten(i).Beschreibung)
            Next
            If lsvSchulaufgaben.Items.Count > 0 Then
                lsvSchulaufgaben.SelectedIndices.Add(0)
            Else
                lsvSchulaufgaben_SelectedIndexChanged(sender, e)
            End If
            Datei.Gespeichert = False
            StatistikAnzeigen()
        End If
    End Sub

    ''' <summary>
    ''' Removes the selected subject from the current year and rebuilds the subject rows so their
    ''' keys again match positions in Fächer.
    ''' </summary>
    Private Sub cmdFachEntfernen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdFachEntfernen.Click
        If MessageBox.Show("Wollen Sie dieses Fach wirklich entfernen?", "Fach entfernen", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            With Datei.Jahrgänge(cmbJahrgänge.SelectedIndex)
                .Fächer.Remove(Integer.Parse(lsvFächer.SelectedItems(0).Name))
                lsvFächer.Items.Clear()
                For i = 0 To .Fächer.Count - 1
                    Dim Ausgabe As ListViewItem = lsvFächer.Items.Add(i.ToString, .Fächer(i).Name, 0)
                    Ausgabe.SubItems.Add(.Fächer(i).GetDurchschnitt.ToString)
                Next
            End With
            If lsvFächer.Items.Count > 0 Then lsvFächer.Items(0).Selected = True
            ' Called explicitly so tmrFächer runs even when the list is now empty, clearing
            ' AktuellesFach and disabling the details pane.
            lsvFächer_SelectedIndexChanged(sender, e)
            StatistikAnzeigen()
            Datei.Gespeichert = False
        End If
    End Sub

    ''' <summary>
    ''' The teacher name is stored trimmed, and the comparison uses the trimmed text, so changes in
    ''' surrounding spaces alone do not mark the data unsaved.
    ''' </summary>
    Private Sub txtLehrkraft_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLehrkraft.Validated
        If Not AktuellesFach Is Nothing Then
            If AktuellesFach.Lehrer <> txtLehrkraft.Text.Trim Then
                AktuellesFach.Lehrer = txtLehrkraft.Text.Trim
                Datei.Gespeichert = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Validating first puts the focused box's pending edit into the model before it is written.
    ''' </summary>
    Private Sub mnuDateiSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDateiSpeichern.Click
        ValidateChildren()
        Datei.Speichern()
    End Sub

    ''' <summary>
    ''' After confirmation the current state is saved and then replaced by the imported text from
    ''' frmImportieren. The combo is rebuilt from the new data and the last year selected, which
    ''' reloads the subject list.
    ''' </summary>
    Private Sub mnuExtrasImportieren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExtrasImportieren.Click
        If MessageBox.Show("Wenn Sie jetzt eine alte Speicherung importieren, sind alle bisherigen Änderungen futsch!" & Environment.NewLine & "Wollen Sie wirklich fortfahren", "Importieren", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            If frmImportieren.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Datei.Speichern()
                Datei.Importieren(frmImportieren.ImportText)
                cmbJahrgänge.Items.Clear()
                For j As Integer = 0 To Datei.Jahrgänge.Count - 1
                    cmbJahrgänge.Items.Add(Datei.Jahrgänge(j).Jahrgang.ToString & "/" & (Datei.Jahrgänge(j).Jahrgang + 1).ToString)
                Next
                If cmbJahrgänge.Items.Count > 0 Then
                    cmbJahrgänge.SelectedIndex = cmbJahrgänge.Items.Count - 1
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the statistics dialog with all years and the index of the one selected.
    ''' </summary>
    Private Sub mnuExtrasNotenstatistik_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExtrasNotenstatistik.Click
        Using frm As New frmNotenstatistik(Datei.Jahrgänge, cmbJahrgänge.SelectedIndex)
            frm.ShowDialog(Me)
        End Using
    End Sub

    Private Sub mnuHilfeInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHilfeInfo.Click
        frmInfo.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Without any year there is nothing to pass to frmZeugnis, so an error message is shown
    ''' instead.
    ''' </summary>
    Private Sub mnuExtrasZeugnis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExtrasZeugnis.Click
        If Datei.Jahrgänge.Count > 0 Then
            Using frm As New frmZeugnis(Datei.Jahrgänge(cmbJahrgänge.SelectedIndex), Datei.Benutzer)
                frm.ShowDialog(Me)
            End Using
        Else
            MessageBox.Show("Sie haben noch gar keine Noten eingegeben!", "Zeugnis", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Me.Validate returns False when the active control's validation is cancelled, so an invalid
    ''' grade box blocks this. The edited XML is loaded into a fresh clsSchulnoten; if Öffnen
    ''' throws, the message is shown and Datei stays as it was, because the swap happens only after
    ''' loading succeeds.
    ''' </summary>
    Private Sub mnuExtrasSpeicherungenEditieren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExtrasSpeicherungenEditieren.Click
        If Me.Validate Then
            Using frm As New frmSpeicherungEditieren(Datei.SpeichernXMLDocument)
                If frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    Dim TempDatei As New clsSchulnoten()
                    Try
                        TempDatei.Öffnen(frm.XMLDocument)
                        ' Benutzer and Passwort are carried over from the current object, so the
                        ' new one is set up for the same user.
                        TempDatei.Benutzer = Datei.Benutzer
                        TempDatei.Passwort = Datei.Passwort
                        ' Detaching from the old object first means only the new object drives the
                        ' title asterisk from now on.
                        RemoveHandler Datei.GespeichertChange, AddressOf Datei_GespeichertChange
                        Datei = TempDatei
                        AddHandler Datei.GespeichertChange, AddressOf Datei_GespeichertChange
                        ' Set after the handler is attached, so the title shows the unsaved mark
                        ' for the loaded data.
                        Datei.Gespeichert = False
                        DatenNeuLaden()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
            End Using
        End If
    End Sub

    ''' <summary>
    ''' NächsteSchCount lives in Datei and so marks the data unsaved, while AutoUpdate lives in
    ''' Einstellungen and is saved right away; StatistikAnzeigen applies the new count to the label.
    ''' </summary>
    Private Sub mnuExtrasOptionen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExtrasOptionen.Click
        Using frm As New frmOptionen
            frm.Option_AutoUpdate = Einstellungen.AutoUpdate
            frm.Option_NächsteSchCount = Datei.Optionen.NächsteSchCount
            If frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Datei.Optionen.NächsteSchCount = frm.Option_NächsteSchCount
                Datei.Gespeichert = False
                Einstellungen.AutoUpdate = frm.Option_AutoUpdate
                Einstellungen.Speichern()
                StatistikAnzeigen()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Opens the grade distribution dialog with all years and the index of the one selected.
    ''' </summary>
    Private Sub NotenverteilungImJahrToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NotenverteilungImJahrToolStripMenuItem.Click
        Using frm As New frmNotenverteilungImJahr(Datei.Jahrgänge, cmbJahrgänge.SelectedIndex)
            frm.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>
    ''' End stops the process at once, so frmHaupt_FormClosing and its save prompt do not run on
    ''' this path.
    ''' </summary>
    Private Sub UpdatesSuchenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdatesSuchenToolStripMenuItem.Click
        ' As at the start, an installed update ends the program.
        If ProgrammUpdate.InstalliereUpdate(True) = True Then End
    End Sub

    ''' <summary>
    ''' Shows the update history, with this form passed along to ProgrammUpdate.ZeigeUpdateHistory.
    ''' </summary>
    Private Sub UpdatehistoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdatehistoryToolStripMenuItem.Click
        ProgrammUpdate.ZeigeUpdateHistory(Me)
    End Sub

    ''' <summary>
    ''' Opens the release notes page through the shell's default handler; any failure is ignored.
    ''' </summary>
    Private Sub ReleasenotesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReleasenotesToolStripMenuItem.Click
        Try
            Process.Start("http://www.notenprogramm.example/xx/schulnoten/releasenotes")
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Initial fill of the year combo, which cascades into the subject list and the details pane.
    ''' </summary>
    Private Sub frmHaupt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        DatenNeuLaden()
    End Sub

    ''' <summary>
    ''' Opens the help PDF next to the executable; the path is quoted so spaces survive, and any
    ''' exception from Process.Start is reported as a missing PDF viewer.
    ''' </summary>
    Private Sub mnuHilfeHilfe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHilfeHilfe.Click
        If IO.File.Exists(System.IO.Path.Combine(Application.StartupPath, "Hilfe-German.pdf")) Then
            Try
                Process.Start("""" & System.IO.Path.Combine(Application.StartupPath, "Hilfe-German.pdf") & """")
            Catch
                MessageBox.Show("Es ist kein PDF-Anzeigeprogramm installiert!", "Hilfe", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Else
            MessageBox.Show("Die Hilfedatei ist nicht vorhanden!", "Hilfe", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub
End Class
