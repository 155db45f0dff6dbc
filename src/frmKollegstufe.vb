' Shows and edits the upper-school grade data held in a clsKollegstufe: a list of subjects, the
' grades of the chosen half-year or exam, and the fields of the chosen grade. Selection changes
' only restart timers, and the timer ticks load the next level in a chain (subject, then grade
' type, then single grade), keeping the chosen position in FächerIndex, NotenArtIndex and
' NotenIndex. Edit handlers write straight into Datei through those three indices, refresh the
' statistics and averages, and set KollegGespeichert to False. Ausschalten is the single save
' prompt used before closing, switching user or restarting for an update.
Imports Schulnoten.Kollegstufe
Imports System.Windows.Forms
Imports System.ComponentModel
Imports ValdaVio.UpdateLib

Public Class frmKollegstufe
    ''' <summary>
    ''' The data this form shows and edits. It is passed in by the caller, and every edit changes it
    ''' in place until Speichern writes it.
    ''' </summary>
    Dim Datei As clsKollegstufe
    ''' <summary>
    ''' Backing field of KollegGespeichert. It starts False, so the constructor's assignment of True
    ''' counts as a change and sets the window title.
    ''' </summary>
    Dim inKollegGespeichert As Boolean
    ''' <summary>
    ''' Index into HalbjahrNoten: 0 to 3 are the half-years 12/1 to 13/2, 4 is Facharbeit and 5 is
    ''' Abiturprüfung, as mapped in tmrNotenArt_Tick.
    ''' </summary>
    Dim NotenArtIndex As Short

    ''' <summary>
    ''' Position of the chosen subject in Datei.Fächer, taken from the list item's Name rather than
    ''' its display position; -1 means no subject is chosen.
    ''' </summary>
    Dim FächerIndex As Integer = -1
    ''' <summary>
    ''' Position of the chosen grade within the current HalbjahrNoten entry; -1 means none. The edit
    ''' handlers write nothing while it is -1.
    ''' </summary>
    Dim NotenIndex As Integer = -1
    ''' <summary>
    ''' Set while tmrNoten_Tick loads a grade into the date and oral/written controls, so that their
    ''' change handlers do not write the loaded values back and mark the data unsaved.
    ''' </summary>
    Dim NichtsMachen As Boolean

    Public Sub New(ByVal Datei As clsKollegstufe)
        InitializeComponent()
        Me.Datei = Datei
        ' When an update wants to restart, the updater calls ProgrammUpdate_Neustarten so unsaved
        ' data can be saved first.
        AddHandler ProgrammUpdate.Neustarten, AddressOf ProgrammUpdate_Neustarten
        ' Also shows the title without the unsaved marker, because of the setter's change check.
        KollegGespeichert = True
        Aktualisieren()
    End Sub

    Private Sub frmKollegstufe_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If e.CloseReason = Windows.Forms.CloseReason.WindowsShutDown Then
            ' On a Windows shutdown the prompt offers no Cancel, so the user can save or discard
            ' but cannot block the shutdown.
            e.Cancel = Not Me.Ausschalten(True)
        Else
            e.Cancel = Not Me.Ausschalten()
        End If
    End Sub

    Private Sub ProgrammUpdate_Neustarten(ByVal Manual As System.Threading.ManualResetEvent)
        ' With nothing unsaved, no prompt is shown and the event is only signalled.
        If KollegGespeichert = False Then
            ' Tells Ausschalten to skip ValidateChildren during the update restart.
            AusmachenZwingenUpdate = True

            Call Ausschalten(True)
            ' Marks the data as saved so the FormClosing that follows the restart does not ask a
            ' second time.
            KollegGespeichert = True
        End If

        ' Releases the updater, which waits on this event; it must be set on every path or the
        ' updater would keep waiting.
        Manual.Set()
    End Sub

    Private Sub cmdFächerBearbeiten_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFächerBearbeiten.Click
        Using Fächer As New frmKollegstufenFächer(Datei.Fächer)
            If Fächer.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Me.Aktualisieren()
                ' The edit dialog receives the subject collection itself. Only OK rebuilds the
                ' lists and marks the data unsaved.
                KollegGespeichert = False
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Rebuilds the subject list from Datei. Each item's Name holds its index in Datei.Fächer, and
    ''' ZeigeStatistik and tmrFächer_Tick map back through that Name, because grouping changes the
    ''' display order.
    ''' </summary>
    Public Sub Aktualisieren()
        Dim lvi As ListViewItem

        lsvFächer.BeginUpdate()

        lsvFächer.Items.Clear()
        For Anzahl As Integer = 0 To Datei.Fächer.Count - 1
            lvi = lsvFächer.Items.Add(Datei.Fächer(Anzahl).Name)
            ' Empty sub-item that ZeigeStatistik fills with the subject's average.
            lvi.SubItems.Add("")
            lvi.Name = Anzahl.ToString

            ' Subjects with choice "L" go into the first group and all others into the second.
            If Datei.Fächer(Anzahl).Wahl = "L"c Then
                lvi.Group = lsvFächer.Groups(0)
            Else
                lvi.Group = lsvFächer.Groups(1)
            End If
        Next

        If Me.lsvFächer.Items.Count > 0 Then
            ' Selecting the first subject fires SelectedIndexChanged, so tmrFächer_Tick later
            ' loads its grades.
            Me.lsvFächer.Items(0).Selected = True
        Else
            ' With no subjects there is no selection to trigger tmrFächer_Tick, so the grade area
            ' is cleared here.
            pnlNoten.Enabled = False
            Me.lsvNoten.Items.Clear()
            Me.lblHalbjahresdurchschnitt.Text = ""
        End If


        Me.lsvFächer.EndUpdate()

        txtAnfangsjahr.Text = Datei.Anfangsjahr.ToString
        ' Must run after the items are rebuilt, because it looks up each subject's item by its
        ' Name key.
        ZeigeStatistik()
    End Sub

    ''' <summary>
    ''' Builds the status text from grades whose points are -1 and fills each subject's average
    ''' column. Pending grades dated before now are counted per subject as outstanding. Those dated
    ''' from now on are listed in date order as next tests.
    ''' </summary>
    Public Sub ZeigeStatistik()
        Dim Datum() As DateTime = Nothing
        Dim DatumFach() As Integer = Nothing

        ' One counter per subject. With no subjects the upper bound is -1, giving an empty array,
        ' and the loops below do not run.
        Dim AusstehendeNoten(Datei.Fächer.Count - 1) As Integer

        'Alle Daten nach Fächern durchgehen und schauen ob Note -1 vorhanden, wenn ja, 
        'dann als ausstehende Arbeiten ueberpruefen
        'ab dem aktuellen Datum (<Now) oder ohne
        For CountFacher As Integer = 0 To Datei.Fächer.Count - 1
            ' Covers every HalbjahrNoten entry, so pending Facharbeit and exam grades are counted
            ' too.
            For CountHalbjahr As Integer = 0 To Datei.Fächer(CountFacher).HalbjahrNoten.Length - 1

                For CountNote As Integer = 0 To Datei.Fächer(CountFacher).HalbjahrNoten(CountHalbjahr).Count - 1

                    If Datei.Fächer(CountFacher).HalbjahrNoten(CountHalbjahr)(CountNote).Punkte = -1 Then

                        If Datei.Fächer(CountFacher).HalbjahrNoten(CountHalbjahr)(CountNote).Datum < Now Then
                            AusstehendeNoten(CountFacher) += 1
                        Else
                            If Datum Is Nothing Then
                                ' Datum and DatumFach grow together, one slot per upcoming grade,
                                ' so the same position always refers to the same grade.
                                ReDim Datum(0)
                                ReDim DatumFach(0)
                            Else
                                ReDim Preserve Datum(Datum.GetUpperBound(0) + 1)
                                ReDim Preserve DatumFach(DatumFach.GetUpperBound(0) + 1)
                            End If

                            Datum(Datum.GetUpperBound(0)) = Datei.Fächer(CountFacher).HalbjahrNoten(CountHalbjahr)(CountNote).Datum
                            DatumFach(DatumFach.GetUpperBound(0)) = CountFacher
                        End If
                    End If

                Next
            Next
        Next

        Me.lblStatistik.Text = ""
        If Datum Is Nothing = False Then
            Me.lblStatistik.Text = "Nächste Arbeiten: "
            ' Sorts the dates and reorders the subject indices the same way, so each name stays
            ' paired with its date after sorting.
            Array.Sort(Datum, DatumFach)

            For CountDatum As Integer = 0 To Datum.GetUpperBound(0)
                ' Each entry ends with ", ", so the text also ends with one.
                Me.lblStatistik.Text &= Datei.Fächer(DatumFach(CountDatum)).Name & " (" & Datum(CountDatum).ToShortDateString() & "), "
            Next

            Me.lblStatistik.Text &= Environment.NewLine
        End If

        Me.lblStatistik.Text &= "Ausstehende Arbeiten: "
        For CountFacher As Integer = 0 To Datei.Fächer.Count - 1
            If AusstehendeNoten(CountFacher) > 0 Then
                Me.lblStatistik.Text &= Datei.Fächer(CountFacher).Name & " (" & AusstehendeNoten(CountFacher) & "), "
            End If
        Next

        'Fachdurchschnitt berechnen
        lsvFächer.BeginUpdate()
        Dim Punkte As Short
        Dim PunkteHolen As Short
        Dim GeteilterDurchschnitt As Integer
        ' For each subject, the averages of the half-years that belong to its choice are added up,
        ' skipping any average of -1. The displayed value is the sum divided by the number of
        ' averages used. For example, a "C" subject with half-year averages 10, 12, -1 and 9 gives
        ' 31 / 3, shown as the Double 10.333… .
        For CountFacher As Integer = 0 To Datei.Fächer.Count - 1
            ' The inner Select does not depend on CountHalbjahr, so each pass computes the same
            ' value and writes it to the same item.
            For CountHalbjahr As Integer = 0 To Datei.Fächer(CountFacher).HalbjahrNoten.Length - 1
                Punkte = 0
                GeteilterDurchschnitt = 0

                Select Case Datei.Fächer(CountFacher).Wahl
                    Case "L"c
                        For i As Short = 0 To 3
                            PunkteHolen = Datei.Fächer(CountFacher).HalbjahrNoten(i).GetDurchschnitt

                            If PunkteHolen > -1 Then
                                Punkte += PunkteHolen
                                GeteilterDurchschnitt = GeteilterDurchschnitt + 1
                            End If
                        Next
                        ' For "L" the sum is halved with integer division before the division by
                        ' the count. For example, 10, 12 and 14 give 36, then 18, and the display
                        ' shows 18 / 3 = 6.
                        Punkte = Punkte \ 2
                    Case "C"c, "S"c, "X"c
                        For i As Short = 0 To 3
                            PunkteHolen = Datei.Fächer(CountFacher).HalbjahrNoten(i).GetDurchschnitt

                            If PunkteHolen > -1 Then
                                Punkte += PunkteHolen
                                GeteilterDurchschnitt = GeteilterDurchschnitt + 1
                            End If
                        Next
                    ' "A" subjects use only the first two half-years and "B" subjects only the
                    ' last two, matching the grade types offered in tmrFächer_Tick.
                    Case "A"c
                        For i As Short = 0 To 1
                            PunkteHolen = Datei.Fächer(CountFacher).HalbjahrNoten(i).GetDurchschnitt

                            If PunkteHolen > -1 Then
                                Punkte += PunkteHolen
                                GeteilterDurchschnitt = GeteilterDurchschnitt + 1
                            End If
                        Next
                    Case "B"c
                        For i As Short = 2 To 3
                            PunkteHolen = Datei.Fächer(CountFacher).HalbjahrNoten(i).GetDurchschnitt

                            If PunkteHolen > -1 Then
                                Punkte += PunkteHolen
                                GeteilterDurchschnitt = GeteilterDurchschnitt + 1
                            End If
                        Next
                End Select

                ' A count of 0 means no half-year has an average yet, so the cell is left empty
                ' instead of dividing by zero.
                If GeteilterDurchschnitt > 0 Then
                    lsvFächer.Items(lsvFächer.Items.IndexOfKey(CountFacher.ToString)).SubItems(1).Text = (Punkte / GeteilterDurchschnitt).ToString
                Else
                    lsvFächer.Items(lsvFächer.Items.IndexOfKey(CountFacher.ToString)).SubItems(1).Text = ""
                End If
            Next
        Next
        lsvFächer.EndUpdate()
    End Sub

    ''' <summary>
    ''' Runs once after the subject selection settles, because the tick stops the timer first. Loads
    ''' the grade types of the chosen subject, picks one, and shows the teacher and the half-year
    ''' averages.
    ''' </summary>
    Private Sub tmrFächer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrFächer.Tick
        tmrFächer.Stop()

        If lsvFächer.SelectedIndices.Count > 0 Then
            FächerIndex = Integer.Parse(lsvFächer.SelectedItems(0).Name)
            pnlNoten.Enabled = True

            Dim cmbText As String = ""
            ' Remembers the current grade type by its text, so switching subjects can keep the
            ' same half-year when the new subject also has it.
            If cmbNotenArt.SelectedIndex > -1 Then
                cmbText = cmbNotenArt.SelectedItem.ToString
            End If

            ' Clearing and reselecting fires SelectedIndexChanged, which restarts tmrNotenArt and
            ' so reloads the grade list.
            cmbNotenArt.Items.Clear()

            Select Case Datei.Fächer(FächerIndex).Wahl
                ' The order of these entries matters: index 0 is the fallback choice below, and
                ' ZeigeHalbjahresdurchschnitt checks which texts are present.
                Case "L"c : cmbNotenArt.Items.Add("12/1") : cmbNotenArt.Items.Add("12/2") : cmbNotenArt.Items.Add("13/1") : cmbNotenArt.Items.Add("13/2") : cmbNotenArt.Items.Add("Facharbeit") : cmbNotenArt.Items.Add("Abiturprüfung")
                Case "C"c, "S"c : cmbNotenArt.Items.Add("12/1") : cmbNotenArt.Items.Add("12/2") : cmbNotenArt.Items.Add("13/1") : cmbNotenArt.Items.Add("13/2") : cmbNotenArt.Items.Add("Abiturprüfung")
                Case "A"c : cmbNotenArt.Items.Add("12/1") : cmbNotenArt.Items.Add("12/2")
                Case "B"c : cmbNotenArt.Items.Add("13/1") : cmbNotenArt.Items.Add("13/2")
                Case "X"c : cmbNotenArt.Items.Add("12/1") : cmbNotenArt.Items.Add("12/2") : cmbNotenArt.Items.Add("13/1") : cmbNotenArt.Items.Add("13/2")
            End Select

            If cmbNotenArt.Items.IndexOf(cmbText) > -1 Then
                cmbNotenArt.SelectedIndex = cmbNotenArt.Items.IndexOf(cmbText)
            Else
                Dim FachWahl As Char = Datei.Fächer(FächerIndex).Wahl

                ' Picks a default half-year from the date, measured from the start year Y. From 1
                ' February of Y+2 the default is 13/2, from 1 September of Y+1 it is 13/1, from 1
                ' March of Y+1 it is 12/2, and otherwise it is the first entry. "A" subjects skip
                ' the 13/x branches and "B" subjects skip the 12/2 branch, so a "B" subject before
                ' 1 September of Y+1 falls to index 0, which is 13/1.
                If FachWahl <> "A"c AndAlso Now() >= New Date(Datei.Anfangsjahr + 2, 2, 1) Then
                    cmbNotenArt.SelectedIndex = cmbNotenArt.Items.IndexOf("13/2")
                ElseIf FachWahl <> "A"c AndAlso Now() >= New Date(Datei.Anfangsjahr + 1, 9, 1) Then
                    cmbNotenArt.SelectedIndex = cmbNotenArt.Items.IndexOf("13/1")
                ElseIf FachWahl <> "B"c AndAlso Now() >= New Date(Datei.Anfangsjahr + 1, 3, 1) Then
                    cmbNotenArt.SelectedIndex = cmbNotenArt.Items.IndexOf("12/2")
                Else
                    cmbNotenArt.SelectedIndex = 0
                End If

            End If

            txtLehrer.Text = Datei.Fächer(FächerIndex).Lehrer

            ' Must follow the refill of cmbNotenArt, because it shows only the grade types present
            ' in that list.
            ZeigeHalbjahresdurchschnitt()

        Else
            ' Nothing is selected, so all indices are reset and the grade area is cleared; the
            ' edit handlers then write nothing.
            FächerIndex = -1
            pnlNoten.Enabled = False
            lsvNoten.SelectedItems.Clear()
            lsvNoten.Items.Clear()

            NotenArtIndex = -1
            NotenIndex = -1

            lblHalbjahresdurchschnitt.Text = ""
            txtLehrer.Text = ""
        End If
    End Sub

    Private Sub lsvFächer_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lsvFächer.SelectedIndexChanged
        ' Stopping and restarting delays the work until the selection has stopped changing, so a
        ' run of selection events causes one reload.
        tmrFächer.Stop()
        tmrFächer.Start()
    End Sub

    ''' <summary>
    ''' Lists the average of each grade type the current subject offers. It reads FächerIndex and
    ''' the items of cmbNotenArt, so it must run after tmrFächer_Tick has set both.
    ''' </summary>
    Public Sub ZeigeHalbjahresdurchschnitt()
        lblHalbjahresdurchschnitt.Text = "Durchschnitt in:"

        If cmbNotenArt.Items.IndexOf("12/1") > -1 Then
            ' CInt rounds halves to the even number, so an average of 12.5 would show as 12.
            Me.lblHalbjahresdurchschnitt.Text &= " 12/1: " & CInt(Datei.Fächer(FächerIndex).HalbjahrNoten(0).GetDurchschnitt) & "; "
        End If
        If cmbNotenArt.Items.IndexOf("12/2") > -1 Then
            Me.lblHalbjahresdurchschnitt.Text &= " 12/2: " & CInt(Datei.Fächer(FächerIndex).HalbjahrNoten(1).GetDurchschnitt) & "; "
        End If
        If cmbNotenArt.Items.IndexOf("13/1") > -1 Then
            Me.lblHalbjahresdurchschnitt.Text &= " 13/1: " & CInt(Datei.Fächer(FächerIndex).HalbjahrNoten(2).GetDurchschnitt) & "; "
        End If
        If cmbNotenArt.Items.IndexOf("13/2") > -1 Then
            If Datei.Fächer(FächerIndex).Wahl = "L"c Then
                ' For "L" subjects the 13/2 average is halved before rounding. For example, 13
                ' gives 6.5, which CInt shows as 6.
                Me.lblHalbjahresdurchschnitt.Text &= " 13/2: " & CInt(Datei.Fächer(FächerIndex).HalbjahrNoten(3).GetDurchschnitt / 2) & "; "
            Else
                Me.lblHalbjahresdurchschnitt.Text &= " 13/2: " & CInt(Datei.Fächer(FächerIndex).HalbjahrNoten(3).GetDurchschnitt) & "; "
            End If
        End If

        If cmbNotenArt.Items.IndexOf("Facharbeit") > -1 Then
            Me.lblHalbjahresdurchschnitt.Text &= " Facharbeit: " & CInt(Datei.Fächer(FächerIndex).HalbjahrNoten(4).GetDurchschnitt) & "; "
        End If
        If cmbNotenArt.Items.IndexOf("Abiturprüfung") > -1 Then
            Me.lblHalbjahresdurchschnitt.Text &= " Abiturprüfung: " & CInt(Datei.Fächer(FächerIndex).HalbjahrNoten(5).GetDurchschnitt) & "; "
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the grade list for the chosen subject and grade type. Each item's Name holds the
    ''' grade's index in Noten, and tmrNoten_Tick parses it back.
    ''' </summary>
    Private Sub tmrNotenArt_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrNotenArt.Tick
        tmrNotenArt.Stop()

        If cmbNotenArt.SelectedIndex > -1 Then
            Dim lvi As ListViewItem

            lsvNoten.BeginUpdate()

            lsvNoten.SelectedItems.Clear()
            lsvNoten.Items.Clear()

            ' Turns the chosen text into the HalbjahrNoten index, which NotenArtIndex then holds
            ' for all grade edits.
            Select Case cmbNotenArt.SelectedItem.ToString
                Case "12/1" : Me.NotenArtIndex = 0
                Case "12/2" : Me.NotenArtIndex = 1
                Case "13/1" : Me.NotenArtIndex = 2
                Case "13/2" : Me.NotenArtIndex = 3
                Case "Facharbeit" : Me.NotenArtIndex = 4
                Case "Abiturprüfung" : Me.NotenArtIndex = 5
            End Select

            With Datei.Fächer(FächerIndex).HalbjahrNoten(NotenArtIndex)
                For CountNoten As Integer = 0 To .Count - 1
                    lvi = lsvNoten.Items.Add("")

                    ' A grade of -1 has no points yet and is shown as an empty cell.
                    If .Noten(CountNoten).Punkte = -1 Then
                        lvi.Text = ""
                    Else
                        lvi.Text = .Noten(CountNoten).Punkte.ToString
                    End If

                    lvi.Name = CountNoten.ToString
                    lvi.SubItems.Add(.Noten(CountNoten).Datum.ToShortDateString)
                    lvi.SubItems.Add(.Noten(CountNoten).Beschreibung)

                    ' Group 1 holds oral grades and group 0 written ones, the same order as the
                    ' entries of cmbMdlSchrftl.
                    If .Noten(CountNoten).IstMündlich Then
                        lvi.Group = lsvNoten.Groups(1)
                    Else
                        lvi.Group = lsvNoten.Groups(0)
                    End If

                Next

                If .Count = 0 Then
                    pnlNote.Enabled = False
                Else
                    ' Selecting the first grade starts tmrNoten, which loads it into the edit
                    ' fields.
                    lsvNoten.Items(0).Selected = True
                End If
            End With

            lsvNoten.EndUpdate()
        End If
    End Sub

    Private Sub cmbNotenArt_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNotenArt.SelectedIndexChanged
        Me.tmrNotenArt.Stop()
        Me.tmrNotenArt.Start()
    End Sub

    ''' <summary>
    ''' Adds a grade of the chosen kind to the current subject and grade type, appends a matching
    ''' list item, and selects it so its fields can be filled in.
    ''' </summary>
    Private Sub cmdNeu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNeu.Click
        Using NeuNote As New frmNeuNote
            If NeuNote.ShowDialog() = Windows.Forms.DialogResult.OK Then
                With Datei.Fächer(FächerIndex).HalbjahrNoten(NotenArtIndex)

                    .Add(NeuNote.MündlichGewählt)

                    Dim lvi As ListViewItem
                    lvi = lsvNoten.Items.Add("")
                    ' The new grade is last in Noten, so its index is Count - 1.
                    lvi.Name = (.Count - 1).ToString
                    lvi.SubItems.Add(.Noten(.Count - 1).Datum.ToShortDateString)
                    lvi.SubItems.Add(.Noten(.Count - 1).Beschreibung)

                    If .Noten(.Count - 1).IstMündlich Then
                        lvi.Group = lsvNoten.Groups(1)
                    Else
                        lvi.Group = lsvNoten.Groups(0)
                    End If

                    ' Selecting the item starts tmrNoten, which loads the new grade into the edit
                    ' fields.
                    lvi.Selected = True
                    lvi.EnsureVisible()

                    ' The new grade may have no points yet, which can change the pending counts.
                    Me.ZeigeStatistik()
                    KollegGespeichert = False
                End With
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Loads the selected grade into the edit fields and sets NotenIndex; with no selection it
    ''' clears the fields and sets NotenIndex to -1.
    ''' </summary>
    Private Sub tmrNoten_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrNoten.Tick
        tmrNoten.Stop()

        If FächerIndex > -1 AndAlso lsvNoten.SelectedIndices.Count > 0 Then
            NotenIndex = Integer.Parse(lsvNoten.SelectedItems(0).Name)

            pnlNote.Enabled = True

            With Datei.Fächer(FächerIndex).HalbjahrNoten(NotenArtIndex).Noten(NotenIndex)

                txtBeschreibung.Text = .Beschreibung
                If .Punkte = -1 Then
                    txtPunkte.Text = ""
                Else
                    txtPunkte.Text = .Punkte.ToString
                End If
                ' Blocks the write-back in dtpDatum_ValueChanged and
                ' cmbMdlSchrftl_SelectedIndexChanged while the fields are loaded.
                NichtsMachen = True
                dtpDatum.Value = .Datum
                If .IstMündlich Then
                    cmbMdlSchrftl.SelectedIndex = 1
                Else
                    cmbMdlSchrftl.SelectedIndex = 0
                End If
                NichtsMachen = False

            End With
        Else
            NotenIndex = -1
            pnlNote.Enabled = False


            txtBeschreibung.Text = ""
            txtPunkte.Text = ""
            ' The field resets are also kept from writing back, although NotenIndex is already -1
            ' here.
            NichtsMachen = True
            cmbMdlSchrftl.SelectedIndex = 0
            dtpDatum.Value = Now
            NichtsMachen = False

        End If
    End Sub

    Private Sub lsvNoten_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lsvNoten.SelectedIndexChanged
        Me.tmrNoten.Stop()
        Me.tmrNoten.Start()
    End Sub

    Private Sub txtPunkte_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtPunkte.Validating
        If NotenIndex > -1 Then
            ' An empty box leaves Punkte at -1, because OrElse stops before TryParse, so clearing
            ' the box marks the grade as having no points.
            Dim Punkte As Short = -1

            If txtPunkte.Text.Trim = "" OrElse _
                (Short.TryParse(txtPunkte.Text, Punkte) AndAlso Punkte >= -1 AndAlso Punkte <= 15) Then
                With Datei.Fächer(FächerIndex).HalbjahrNoten(NotenArtIndex).Noten(NotenIndex)
                    ' Writes and refreshes only when the value really changed, so leaving the box
                    ' unchanged does not mark the data unsaved.
                    If Punkte <> .Punkte Then
                        .Punkte = Punkte
                        If Punkte = -1 Then
                            lsvNoten.SelectedItems(0).Text = ""
                        Else
                            lsvNoten.SelectedItems(0).Text = .Punkte.ToString
                        End If


                        ' Both the pending counts and the averages depend on the points, so both
                        ' are refreshed.
                        Me.ZeigeStatistik()
                        Me.ZeigeHalbjahresdurchschnitt()

                        KollegGespeichert = False
                    End If
                    erpKollegstufe.SetError(txtPunkte, "")
                End With
            Else
                erpKollegstufe.SetError(txtPunkte, "Punkte müssen zwischen 0 und 15 liegen")
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub dtpDatum_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDatum.ValueChanged
        If NichtsMachen = False AndAlso NotenIndex > -1 Then
            ' The date is written at once, on each change of the picker, not when focus leaves.
            With Datei.Fächer(FächerIndex).HalbjahrNoten(NotenArtIndex).Noten(NotenIndex)
                If .Datum <> dtpDatum.Value Then
                    .Datum = dtpDatum.Value
                    lsvNoten.SelectedItems(0).SubItems(1).Text = .Datum.ToShortDateString

                    ' The date decides whether a pending grade counts as outstanding or as
                    ' upcoming.
                    Me.ZeigeStatistik()

                    KollegGespeichert = False
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Written when focus leaves the box. Unlike the teacher name, the text is stored without
    ''' trimming.
    ''' </summary>
    Private Sub txtBeschreibung_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBeschreibung.Validated
        If NotenIndex > -1 Then
            With Datei.Fächer(FächerIndex).HalbjahrNoten(NotenArtIndex).Noten(NotenIndex)
                If .Beschreibung <> txtBeschreibung.Text Then
                    .Beschreibung = txtBeschreibung.Text
                    lsvNoten.SelectedItems(0).SubItems(2).Text = .Beschreibung
                    KollegGespeichert = False
                End If
            End With
        End If
    End Sub

    Private Sub cmbMdlSchrftl_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMdlSchrftl.SelectedIndexChanged
        If NichtsMachen = False AndAlso NotenIndex > -1 Then
            With Datei.Fächer(FächerIndex).HalbjahrNoten(NotenArtIndex).Noten(NotenIndex)
                If cmbMdlSchrftl.SelectedIndex = 0 Then
                    .IstMündlich = False
                Else
                    .IstMündlich = True
                End If
                lsvNoten.SelectedItems(0).Group = lsvNoten.Groups(cmbMdlSchrftl.SelectedIndex)
                KollegGespeichert = False
            End With
        End If
    End Sub

    ''' <summary>
    ''' Applies to the chosen subject; the text is trimmed before it is compared and stored.
    ''' </summary>
    Private Sub txtLehrer_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLehrer.Validated
        If FächerIndex > -1 Then
            If Datei.Fächer(FächerIndex).Lehrer <> txtLehrer.Text.Trim Then
                Datei.Fächer(FächerIndex).Lehrer = Me.txtLehrer.Text.Trim
                KollegGespeichert = False
            End If
        End If
    End Sub

    Private Sub mnuDateiSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDateiSpeichern.Click
        ' Commits edits still held in the focused box, because points, description, teacher and
        ' start year are only written on validation.
        Me.ValidateChildren()
        Me.Datei.Speichern()
        KollegGespeichert = True
    End Sub

    ''' <summary>
    ''' Opens a modal dialog that receives the subject collection and shows the points brought into
    ''' the total.
    ''' </summary>
    Private Sub cmdGesamtPunkte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGesamtPunkte.Click
        Using HalbjahresEinbringungen As New frmHalbjahresEinbringungen(Datei.Fächer)
            HalbjahresEinbringungen.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Removes the selected grade and rebuilds the list from the data, so each item's Name matches
    ''' the shifted indices again. Then the same list position, or the last item if the removed
    ''' grade was last, is selected.
    ''' </summary>
    Private Sub cmdEntfernen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEntfernen.Click
        With Datei.Fächer(FächerIndex).HalbjahrNoten(NotenArtIndex)
            .RemoveNote(NotenIndex)

            ' Read before the rebuild, while the list still shows the removed grade.
            Dim IndexDes As Integer = lsvNoten.SelectedIndices(0)
            ' Called directly for a rebuild now instead of waiting for the timer. It selects the
            ' first item, which the lines below replace.
            Me.tmrNotenArt_Tick(sender, e)

            If lsvNoten.Items.Count > 0 Then
                If IndexDes >= lsvNoten.Items.Count Then IndexDes = lsvNoten.Items.Count - 1
                lsvNoten.Items(IndexDes).Selected = True
            End If
            Me.ZeigeStatistik()
            Me.ZeigeHalbjahresdurchschnitt()

            KollegGespeichert = False
        End With
    End Sub

    Private Sub mnuDateiEnde_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDateiEnde.Click
        Me.Close()
    End Sub
    Private Sub mnuDateiBenutzerWechseln_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDateiBenutzerWechseln.Click
        ' Only when the user did not cancel the save prompt.
        If Me.Ausschalten() = True Then
            ' Marks the data as saved so the FormClosing caused by setting DialogResult does not
            ' prompt again.
            KollegGespeichert = True
            ' For a form shown with ShowDialog, setting DialogResult closes it and returns Retry
            ' to the code that showed it.
            Me.DialogResult = Windows.Forms.DialogResult.Retry
        End If

    End Sub

    Delegate Sub AusschaltenD(ByVal Zwingen As Boolean)

    ''' <summary>
    ''' Returns True when the form may close: there are no unsaved changes, or the user chose Yes,
    ''' which saves first, or No. It returns False only for Cancel, which is offered only when
    ''' AusmachenZwingen is False.
    ''' </summary>
    Public Function Ausschalten(Optional ByVal AusmachenZwingen As Boolean = False) As Boolean
        If mdlSchulnoten.AusmachenZwingenUpdate = False Then
            ' Commits pending text edits before checking for unsaved changes; this is skipped
            ' during an update restart.
            Me.ValidateChildren()
        End If

        If KollegGespeichert = False Then
            Dim DialogAusgang As DialogResult

            Dim Buttons As System.Windows.Forms.MessageBoxButtons
            If AusmachenZwingen = True Then
                Buttons = MessageBoxButtons.YesNo
            Else
                Buttons = MessageBoxButtons.YesNoCancel
            End If

            DialogAusgang = MessageBox.Show("Wollen Sie noch speichern?", "Schulnoten", Buttons, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

            If DialogAusgang = Windows.Forms.DialogResult.Yes Then
                Datei.Speichern()
                Return True
            ElseIf DialogAusgang = Windows.Forms.DialogResult.No Then
                Return True
            Else
                Return False
            End If
        End If

        Return True
    End Function

    Private Sub mnuHilfeInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHilfeInfo.Click
        frmInfo.ShowDialog(Me)
    End Sub
    Private Sub UpdatesSuchenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdatesSuchenToolStripMenuItem.Click
        ' As at the start, an installed update ends the program.
        If ProgrammUpdate.InstalliereUpdate(True) = True Then End
    End Sub

    Private Sub UpdatehistoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdatehistoryToolStripMenuItem.Click
        ProgrammUpdate.ZeigeUpdateHistory(Me)

    End Sub
    Private Sub ReleasenotesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReleasenotesToolStripMenuItem.Click
        Try
            ' Opens the release notes in the default handler. Any failure to start it is ignored.
            System.Diagnostics.Process.Start("http://www.releases.example/xx/schulnoten/releasenotes")
        Catch
        End Try
    End Sub

    Private Sub mnuExtrasNotenstatistik_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExtrasNotenstatistik.Click
        ' Opens a modal dialog that receives the start year and the subjects.
        Using Verlauf As New frmVerlauf(Datei.Anfangsjahr, Datei.Fächer)
            Verlauf.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' A number that fits a Short replaces the start year. Any other text is replaced by the stored
    ''' year, so the box never keeps an invalid value.
    ''' </summary>
    Private Sub txtAnfangsjahr_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAnfangsjahr.Validated
        Dim Anfangsjahr As Short
        If Short.TryParse(Me.txtAnfangsjahr.Text, Anfangsjahr) Then
            If Datei.Anfangsjahr <> Anfangsjahr Then
                Datei.Anfangsjahr = Anfangsjahr
                KollegGespeichert = False
            End If
        Else
            Me.txtAnfangsjahr.Text = Datei.Anfangsjahr.ToString
        End If
    End Sub

    Private Sub mnuExtrasAktuellenGesamtschnittAnzeigen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExtrasAktuellenGesamtschnittAnzeigen.Click
        ' The menu entry does the same as the total-points button.
        Call cmdGesamtPunkte_Click(sender, e)

    End Sub

    ''' <summary>
    ''' Tracks whether Datei matches what was last saved or loaded. The setter changes the title
    ''' only when the value changes, and adds " *" while changes are unsaved.
    ''' </summary>
    Public Property KollegGespeichert() As Boolean
        Set(ByVal value As Boolean)
            If value <> inKollegGespeichert Then
                inKollegGespeichert = value

                If inKollegGespeichert Then
                    Me.Text = "Kollegstufenmodul"
                Else
                    Me.Text = "Kollegstufenmodul *"
                End If
            End If
        End Set
        Get
            Return inKollegGespeichert
        End Get
    End Property

    Private Sub mnuDateiExportieren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDateiExportieren.Click
        ' Writes the data as XML to a chosen file, suggesting the user name as the file name.
        Dim Dialog As New SaveFileDialog
        With Dialog
            .AddExtension = True
            .AutoUpgradeEnabled = True
            .CheckPathExists = True
            .ValidateNames = True
            .OverwritePrompt = True
            .Filter = "Schulnotenexportdatei (*.xml)|*.xml"
            .Title = "Wählen Sie einen Exportdateinamen"
            .FileName = Datei.BenutzerName & ".xml"

            If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                ' Only OK writes the file; OverwritePrompt has already asked before an existing
                ' file is replaced.
                Datei.GetSpeicherungXML.Save(.FileName)
            End If
        End With
        Dialog.Dispose()

    End Sub


End Class
