''' <summary>
''' A dialog for editing a set of Kollegstufe subjects: it reads a subject catalogue from
''' KollegstufenFacher.txt beside the executable, fills two LK combo boxes and a grouped list view
''' from the passed clsKollegFächer, and writes the result back into that same object on OK. Each
''' list row holds, by column index, the name (0), the hours GKS (1), an "X" for 12 (2) and for 13
''' (3), a special role of "3. Abiturfach" or "Colloquium" (4), and EHalbjahre (5), and its group's
''' Tag gives the field. Selecting a row restarts tmrFächer, whose tick copies that row into the
''' edit panel while NichtÄndern is set. Once the tick has finished, the panel's change handlers
''' write edits back into the selected row and call StundenAnzeigen to recount the weekly hours.
''' cmdOK_Click validates, then updates, adds and removes entries in AlteFächer in place.
''' </summary>
Public Class frmKollegstufenFächer

    ''' <summary>
    ''' Catalogue entries in file order. The loader adds each one to cmbFach in the same order, so
    ''' cmbFach_SelectedIndexChanged can index this list by cmbFach.SelectedIndex.
    ''' </summary>
    Private Fächer As New List(Of clsAlleKollegFächer)
    ''' <summary>
    ''' The caller's subject set. cmdOK_Click edits this object in place and removes entries from
    ''' it, so the caller sees the changes through its own reference.
    ''' </summary>
    Private AlteFächer As Kollegstufe.clsKollegFächer
    ''' <summary>
    ''' Re-entry guard. While it is True, the panel handlers skip writing to the selected row. The
    ''' tick sets it while loading a row, and the checkbox handlers set it while they change other
    ''' checkboxes, so those changes raise no further handler runs.
    ''' </summary>
    Private NichtÄndern As Boolean
    ''' <summary>
    ''' Index in Fächer of the catalogue entry whose Fach equals the selected row's text, or -1 if
    ''' there is none. The tick and both cmbFach handlers recompute it, and the checkbox handlers
    ''' read it to apply the Angebot rules.
    ''' </summary>
    Private tmpFachIndex As Integer = -1

    Public Sub New(ByVal AlteFächer As Kollegstufe.clsKollegFächer)

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        Me.AlteFächer = AlteFächer

        'LK-Liste
        If IO.File.Exists(Application.StartupPath & "/KollegstufenFacher.txt") Then
            Dim Leser As IO.StreamReader
            Dim Zeile() As String
            Dim Kopfzeile As String

            ' The True argument lets the reader detect the encoding from a byte order mark, which
            ' matters for umlauts in subject names.
            Leser = New IO.StreamReader(Application.StartupPath & "/KollegstufenFacher.txt", True)
            Kopfzeile = Leser.ReadLine
            Dim FeldIndex As Integer = -1
            While Leser.Peek <> -1
                Zeile = Leser.ReadLine.Split("|"c)
                ' Every line needs at least one character, and every subject line needs at least
                ' five fields with numeric columns 2 and 4. Otherwise Substring, the field index
                ' or Byte.Parse throws.
                If Zeile(0).Substring(0, 1) = ":" Then
                    FeldIndex += 1
                Else
                    Fächer.Add(New clsAlleKollegFächer)
                    With Fächer(Fächer.Count - 1)
                        .Fach = Zeile(0)
                        .Angebot = Zeile(1)
                        .GrundkursStunden = Byte.Parse(Zeile(2))
                        .EHalbjahr = Byte.Parse(Zeile(4))
                        If FeldIndex > -1 Then .Kategorie = CByte(FeldIndex)
                        ' An "L" in Angebot is what makes a subject selectable as a Leistungskurs.
                        If .Angebot.IndexOf("L") > -1 Then
                            cmbLK1.Items.Add(.Fach)
                            cmbLK2.Items.Add(.Fach)
                        End If
                        cmbFach.Items.Add(.Fach)
                    End With
                End If
            End While
            Leser.Close()
        End If

        'LK-Zuordnung
        Dim Index As Integer = 0, neu As ListViewItem
        ' The first entry with Wahl "L" goes to cmbLK1 and every later one to cmbLK2, so a third
        ' LK would overwrite the second. All other entries become list rows.
        For i As Integer = 0 To AlteFächer.Count - 1
            If AlteFächer(i).Wahl = "L" Then
                If Index = 0 Then
                    cmbLK1.Text = AlteFächer(i).Name
                    Index = 1
                Else
                    cmbLK2.Text = AlteFächer(i).Name
                End If
            Else
                neu = lsvGrundKurs.Items.Add(AlteFächer(i).Name)
                neu.SubItems.Add(AlteFächer(i).GKS.ToString)
                ' The entry's Feld is used as the index into the list view's groups, so it must
                ' lie within the group count.
                neu.Group = lsvGrundKurs.Groups(AlteFächer(i).Feld)
                ' The Wahl code maps to the columns: A means 12 only, B means 13 only, X means
                ' both, and S or C mean both plus the role text in column 4.
                Select Case AlteFächer(i).Wahl
                    Case "A"c
                        neu.SubItems.Add("X")
                        neu.SubItems.Add("")
                        neu.SubItems.Add("")
                    Case "B"c
                        neu.SubItems.Add("")
                        neu.SubItems.Add("X")
                        neu.SubItems.Add("")
                    Case "X"c
                        neu.SubItems.Add("X")
                        neu.SubItems.Add("X")
                        neu.SubItems.Add("")
                    Case "S"c
                        neu.SubItems.Add("X")
                        neu.SubItems.Add("X")
                        neu.SubItems.Add("3. Abiturfach")
                    Case "C"c
                        neu.SubItems.Add("X")
                        neu.SubItems.Add("X")
                        neu.SubItems.Add("Colloquium")
                End Select
                neu.SubItems.Add(AlteFächer(i).EHalbjahre.ToString)
            End If
        Next
        ' Selecting the first row raises SelectedIndexChanged, which starts the timer that fills
        ' the edit panel.
        If lsvGrundKurs.Items.Count > 0 Then lsvGrundKurs.Items(0).Selected = True

        StundenAnzeigen()
    End Sub

    Private Sub cmdHinzufügen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdHinzufügen.Click
        Dim FachListe(cmbFach.Items.Count - 1) As Object, Fach As String, d As ListViewItem
        cmbFach.Items.CopyTo(FachListe, 0)
        ' The dialog receives every catalogue name currently in cmbFach.
        Using NeuesFach As New frmNeuesFach(FachListe)
            If NeuesFach.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Fach = NeuesFach.Fach
                ' If a row with this name already exists, it is only selected and scrolled into
                ' view, so no duplicate row is added.
                For i As Integer = 0 To lsvGrundKurs.Items.Count - 1
                    If lsvGrundKurs.Items(i).Text = Fach Then
                        lsvGrundKurs.Items(i).Selected = True
                        lsvGrundKurs.Items(i).EnsureVisible()
                        Exit Sub
                    End If
                Next
                ' A new row starts with empty hours, 12 marked, no 13 mark, no role and empty
                ' EHalbjahr, and it goes into the first group.
                d = lsvGrundKurs.Items.Add(Fach)
                d.Name = (Fächer.Count - 1).ToString
                d.SubItems.Add("")
                d.SubItems.Add("X")
                d.SubItems.Add("")
                d.SubItems.Add("")
                d.SubItems.Add("")
                d.Group = lsvGrundKurs.Groups(0)
                d.Selected = True
                d.EnsureVisible()
                ' The panel shows the new, empty row first, so each catalogue value changes a control
                ' and reaches the row.
                tmrFächer_Tick(sender, e)
                ' Setting SelectedIndex raises the event only when the index changes, so the
                ' explicit call below makes sure the catalogue defaults are copied even when the
                ' same subject was already selected. If the name is not in cmbFach, IndexOf gives
                ' -1 and the handler does nothing.
                cmbFach.SelectedIndex = cmbFach.Items.IndexOf(Fach)
                cmbFach_SelectedIndexChanged(sender, e)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Copies the picked catalogue subject's defaults into the panel and the selected row. Hours
    ''' reach column 1 through txtGKS_TextChanged, and the field is applied through
    ''' cmbFeld_SelectedIndexChanged. The handler needs a selected row because it writes to
    ''' SelectedItems(0).
    ''' </summary>
    Private Sub cmbFach_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFach.SelectedIndexChanged
        Dim Fach As clsAlleKollegFächer, i As Integer
        If cmbFach.SelectedIndex > -1 Then
            Fach = Fächer(cmbFach.SelectedIndex)
            txtGKS.Text = Fach.GrundkursStunden.ToString
            cmbFeld.SelectedIndex = Fach.Kategorie
            lsvGrundKurs.SelectedItems(0).Text = cmbFach.SelectedItem.ToString
            txtEHalbjahr.Text = Fach.EHalbjahr.ToString
            tmpFachIndex = -1
            ' The whole list is scanned without stopping early, so with duplicate names the last
            ' match wins.
            For i = 0 To Fächer.Count - 1
                If Fächer(i).Fach = lsvGrundKurs.SelectedItems(0).Text Then tmpFachIndex = i
            Next
            If tmpFachIndex > -1 Then
                ' A subject without "A" in Angebot must be taken in both 12 and 13, so both boxes
                ' are checked and locked.
                If Fächer(tmpFachIndex).Angebot.IndexOf("A") = -1 Then
                    chk12Klasse.Checked = True
                    chk13Klasse.Checked = True
                    chk12Klasse.Enabled = False
                    chk13Klasse.Enabled = False
                    lsvGrundKurs.SelectedItems(0).SubItems(2).Text = "X"
                    lsvGrundKurs.SelectedItems(0).SubItems(3).Text = "X"
                Else
                    chk12Klasse.Enabled = True
                    chk13Klasse.Enabled = True
                End If
                ' A subject without "X" cannot be taken in both halves, so 13 is dropped. For
                ' example, with Angebot "L", the previous block first checks and locks both boxes,
                ' and this block then unchecks 13, leaving 12 only.
                If Fächer(tmpFachIndex).Angebot.IndexOf("X") = -1 Then
                    If chk12Klasse.Checked = True AndAlso chk13Klasse.Checked = True Then
                        chk13Klasse.Checked = False
                        lsvGrundKurs.SelectedItems(0).SubItems(3).Text = ""
                    End If
                End If
            End If
            StundenAnzeigen()
            Fach = Nothing
        End If
    End Sub

    ''' <summary>
    ''' The timer is stopped first so it fires once per selection burst. With no selection the panel
    ''' is disabled; otherwise the row's values are loaded while NichtÄndern blocks write-back. They
    ''' are assigned after cmbFach.Text so that they override any catalogue defaults copied in by a
    ''' combo index change.
    ''' </summary>
    Private Sub tmrFächer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrFächer.Tick
        Dim ausw As ListViewItem, i As Integer
        tmrFächer.Stop()
        If lsvGrundKurs.SelectedItems.Count = 0 Then
            pnlFach.Enabled = False
        Else
            ausw = lsvGrundKurs.SelectedItems(0)
            NichtÄndern = True
            cmbFach.Text = ausw.Text
            ' The group's Tag must parse to an integer that is a valid cmbFeld index.
            cmbFeld.SelectedIndex = Integer.Parse(ausw.Group.Tag.ToString)
            txtGKS.Text = ausw.SubItems(1).Text
            txtEHalbjahr.Text = ausw.SubItems(5).Text
            tmpFachIndex = -1
            For i = 0 To Fächer.Count - 1
                If Fächer(i).Fach = lsvGrundKurs.SelectedItems(0).Text Then tmpFachIndex = i
            Next
            ' The halves are locked when the catalogue demands both, or when the row already holds
            ' a role in column 4, because both roles require both halves.
            If (tmpFachIndex > -1 AndAlso Fächer(tmpFachIndex).Angebot.IndexOf("A") = -1) OrElse ausw.SubItems(4).Text <> "" Then
                chk12Klasse.Checked = True
                chk13Klasse.Checked = True
                chk12Klasse.Enabled = False
                chk13Klasse.Enabled = False
            Else
                chk12Klasse.Checked = ausw.SubItems(2).Text = "X"
                chk13Klasse.Checked = ausw.SubItems(3).Text = "X"
                chk12Klasse.Enabled = True
                chk13Klasse.Enabled = True
            End If
            ' These assignments happen while NichtÄndern is still True, so the role handlers do
            ' not clear other rows.
            chk3Fach.Checked = ausw.SubItems(4).Text = "3. Abiturfach"
            chkColloquium.Checked = ausw.SubItems(4).Text = "Colloquium"
            NichtÄndern = False
            ausw = Nothing
            pnlFach.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Restarting the timer delays the panel refresh until the selection has settled, because a
    ''' ListView raises this event both for the old item being deselected and for the new one being
    ''' selected.
    ''' </summary>
    Private Sub lsvGrundKurs_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lsvGrundKurs.SelectedIndexChanged
        tmrFächer.Stop()
        tmrFächer.Start()
    End Sub

    Private Sub cmbFeld_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFeld.SelectedIndexChanged
        If Not NichtÄndern Then
            ' Moves the selected row into the group at the chosen index. The guard stops this from
            ' running while the tick loads a row.
            lsvGrundKurs.SelectedItems(0).Group = lsvGrundKurs.Groups(cmbFeld.SelectedIndex)
        End If
    End Sub

    ''' <summary>
    ''' At most one row may hold "3. Abiturfach". Checking the box clears the first row that already
    ''' has it, then gives the role to the selected row and forces both halves. Because column 4
    ''' holds a single role, this also replaces any Colloquium. The guard keeps the chkColloquium
    ''' and 12/13 handlers from reacting to the boxes set here.
    ''' </summary>
    Private Sub chk3Fach_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk3Fach.CheckedChanged
        If Not NichtÄndern Then
            NichtÄndern = True
            If chk3Fach.Checked = True Then
                For i As Integer = 0 To lsvGrundKurs.Items.Count - 1
                    If lsvGrundKurs.Items(i).SubItems(4).Text = "3. Abiturfach" Then
                        lsvGrundKurs.Items(i).SubItems(4).Text = ""
                        Exit For
                    End If
                Next
                lsvGrundKurs.SelectedItems(0).SubItems(4).Text = "3. Abiturfach"
                lsvGrundKurs.SelectedItems(0).SubItems(2).Text = "X"
                lsvGrundKurs.SelectedItems(0).SubItems(3).Text = "X"
                chkColloquium.Checked = False
                chk12Klasse.Checked = True
                chk13Klasse.Checked = True
                chk12Klasse.Enabled = False
                chk13Klasse.Enabled = False
            Else
                ' Unchecking restores the lock only if the catalogue requires both halves;
                ' otherwise both boxes become editable again and keep their current marks.
                If tmpFachIndex > -1 AndAlso Fächer(tmpFachIndex).Angebot.IndexOf("A") = -1 Then
                    chk12Klasse.Checked = True
                    chk13Klasse.Checked = True
                    chk12Klasse.Enabled = False
                    chk13Klasse.Enabled = False
                Else
                    chk12Klasse.Enabled = True
                    chk13Klasse.Enabled = True
                End If
                lsvGrundKurs.SelectedItems(0).SubItems(4).Text = ""
            End If
            NichtÄndern = False
            StundenAnzeigen()
        End If
    End Sub

    ''' <summary>
    ''' Mirrors chk3Fach_CheckedChanged for the Colloquium role, so that at most one row holds each
    ''' role and the two roles stay exclusive on the selected row.
    ''' </summary>
    Private Sub chkColloquium_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkColloquium.CheckedChanged
        If Not NichtÄndern Then
            NichtÄndern = True
            If chkColloquium.Checked = True Then
                chk3Fach.Checked = False
                For i As Integer = 0 To lsvGrundKurs.Items.Count - 1
                    If lsvGrundKurs.Items(i).SubItems(4).Text = "Colloquium" Then
                        lsvGrundKurs.Items(i).SubItems(4).Text = ""
                        Exit For
                    End If
                Next
                lsvGrundKurs.SelectedItems(0).SubItems(4).Text = "Colloquium"
                lsvGrundKurs.SelectedItems(0).SubItems(2).Text = "X"
                lsvGrundKurs.SelectedItems(0).SubItems(3).Text = "X"
                chk12Klasse.Checked = True
                chk13Klasse.Checked = True
                chk12Klasse.Enabled = False
                chk13Klasse.Enabled = False
            Else
                If tmpFachIndex > -1 AndAlso Fächer(tmpFachIndex).Angebot.IndexOf("A") = -1 Then
                    chk12Klasse.Checked = True
                    chk13Klasse.Checked = True
                    chk12Klasse.Enabled = False
                    chk13Klasse.Enabled = False
                Else
                    chk12Klasse.Enabled = True
                    chk13Klasse.Enabled = True
                End If
                lsvGrundKurs.SelectedItems(0).SubItems(4).Text = ""
            End If
            NichtÄndern = False
            StundenAnzeigen()
        End If
    End Sub

    Private Sub chk12Klasse_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk12Klasse.CheckedChanged
        If Not NichtÄndern Then
            NichtÄndern = True
            ' For a subject without "X", 13 is set opposite to 12 so exactly one half stays
            ' marked. For example, checking 12 unchecks 13 and clears column 3.
            If tmpFachIndex > -1 AndAlso Fächer(tmpFachIndex).Angebot.IndexOf("X") = -1 Then
                chk13Klasse.Checked = Not chk12Klasse.Checked
                If chk13Klasse.Checked = True Then
                    lsvGrundKurs.SelectedItems(0).SubItems(3).Text = "X"
                Else
                    lsvGrundKurs.SelectedItems(0).SubItems(3).Text = ""
                End If
            End If
            If chk12Klasse.Checked = True Then
                lsvGrundKurs.SelectedItems(0).SubItems(2).Text = "X"
            Else
                lsvGrundKurs.SelectedItems(0).SubItems(2).Text = ""
            End If
            StundenAnzeigen()
            NichtÄndern = False
        End If
    End Sub

    ''' <summary>
    ''' Mirrors chk12Klasse_CheckedChanged with the halves swapped.
    ''' </summary>
    Private Sub chk13Klasse_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk13Klasse.CheckedChanged
        If Not NichtÄndern Then
            NichtÄndern = True
            If tmpFachIndex > -1 AndAlso Fächer(tmpFachIndex).Angebot.IndexOf("X") = -1 Then
                chk12Klasse.Checked = Not chk13Klasse.Checked
                If chk12Klasse.Checked = True Then
                    lsvGrundKurs.SelectedItems(0).SubItems(2).Text = "X"
                Else
                    lsvGrundKurs.SelectedItems(0).SubItems(2).Text = ""
                End If
            End If
            If chk13Klasse.Checked = True Then
                lsvGrundKurs.SelectedItems(0).SubItems(3).Text = "X"
            Else
                lsvGrundKurs.SelectedItems(0).SubItems(3).Text = ""
            End If
            StundenAnzeigen()
            NichtÄndern = False
        End If
    End Sub

    Private Sub txtGKS_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGKS.TextChanged
        If Not NichtÄndern AndAlso lsvGrundKurs.SelectedItems.Count > 0 Then
            Dim GKS As Byte
            ' Only text that parses as a Byte (0–255) reaches column 1. Any other text leaves the
            ' row unchanged, but the hours are recounted anyway.
            If Byte.TryParse(txtGKS.Text, GKS) Then
                lsvGrundKurs.SelectedItems(0).SubItems(1).Text = GKS.ToString
            End If
            StundenAnzeigen()
        End If
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' Text gathers messages, each ending in a "{0}" placeholder, and a single String.Format
        ' later turns every placeholder into a line break. intStunden starts at 20, the same 10 +
        ' 10 base that StundenAnzeigen uses.
        Dim index As Integer, blnCollo As Boolean, bln3Fach As Boolean, Text As String = "Fehler: {0}", intStunden As Integer = 20, Leistungskurse As Collections.Generic.List(Of Schulnoten.Kollegstufe.clsKollegFach), FIndex As Integer

        ' Two empty LK boxes also count as equal and produce this message.
        If cmbLK1.Text = cmbLK2.Text Then Text &= "Sie müssen zwei verschiedene LKs wählen!{0}"
        For index = 0 To lsvGrundKurs.Items.Count - 1
            If lsvGrundKurs.Items(index).Text = cmbLK1.Text OrElse lsvGrundKurs.Items(index).Text = cmbLK2.Text Then
                Text &= String.Format("Sie haben {0} als Leistungskurs und Grundkurs gewählt!", lsvGrundKurs.Items(index).Text) & "{0}"
            End If
            If lsvGrundKurs.Items(index).SubItems(4).Text = "Colloquium" Then blnCollo = True
            If lsvGrundKurs.Items(index).SubItems(4).Text = "3. Abiturfach" Then bln3Fach = True
            ' Hours are added once for each marked half, so column 1 must be numeric whenever it
            ' is not empty.
            If lsvGrundKurs.Items(index).SubItems(1).Text <> "" AndAlso lsvGrundKurs.Items(index).SubItems(2).Text = "X" Then intStunden += Integer.Parse(lsvGrundKurs.Items(index).SubItems(1).Text)
            If lsvGrundKurs.Items(index).SubItems(1).Text <> "" AndAlso lsvGrundKurs.Items(index).SubItems(3).Text = "X" Then intStunden += Integer.Parse(lsvGrundKurs.Items(index).SubItems(1).Text)

        Next
        If bln3Fach = False Then Text &= "Sie haben kein 3. Abiturfach gewählt!{0}"
        If blnCollo = False Then Text &= "Sie haben kein Colloquim gewählt!{0}"
        ' For example, 20 plus rows adding 34 gives 54, and 54 × 2 = 108 passes; a total of 53
        ' gives 106, which adds the message.
        If intStunden * 2 < 108 Then Text &= String.Format("Sie haben zuwenig Stunden({0})", intStunden * 2) & "{0}"
        ' When there are any messages, the user must confirm. The default button is No, and No
        ' returns without touching AlteFächer.
        If Text <> "Fehler: {0}" Then If MessageBox.Show(String.Format(Text & "{0}Wollen Sie trotzdem fortfahren?", Environment.NewLine), "Kollegstufenfächer", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        ' Existing LK entries are renamed in place. With none, each non-empty LK box is added.
        ' With one, it is renamed and a non-empty second box is added. With two or more, the first
        ' two are renamed.
        Leistungskurse = AlteFächer.Leistungskurse
        If Leistungskurse IsNot Nothing AndAlso Leistungskurse.Count > 0 Then
            Leistungskurse(0).Name = cmbLK1.Text
            If Leistungskurse.Count > 1 Then
                Leistungskurse(1).Name = cmbLK2.Text
            ElseIf cmbLK2.Text <> "" Then
                AlteFächer.Add(cmbLK2.Text, "L"c)
            End If
        Else
            If cmbLK1.Text <> "" Then AlteFächer.Add(cmbLK1.Text, "L"c)
            If cmbLK2.Text <> "" Then AlteFächer.Add(cmbLK2.Text, "L"c)
        End If
        ' Each non-blank row is matched to an entry by name, or a new entry is added for it. Empty
        ' hours or EHalbjahr are set to "0" in the row before parsing. Wahl follows the 12/13
        ' marks and the role, and a row with neither half marked keeps whatever Wahl its entry
        ' already had.
        For Index = 0 To lsvGrundKurs.Items.Count - 1
            If lsvGrundKurs.Items(Index).Text.Trim() <> "" Then
                FIndex = AlteFächer.IndexOf(lsvGrundKurs.Items(Index).Text)
                If FIndex = -1 Then
                    AlteFächer.Add(lsvGrundKurs.Items(Index).Text)
                    FIndex = AlteFächer.Count - 1
                End If
                If lsvGrundKurs.Items(Index).SubItems(1).Text = "" Then lsvGrundKurs.Items(Index).SubItems(1).Text = "0"
                If lsvGrundKurs.Items(Index).SubItems(5).Text = "" Then lsvGrundKurs.Items(Index).SubItems(5).Text = "0"
                AlteFächer(FIndex).GKS = Byte.Parse(lsvGrundKurs.Items(Index).SubItems(1).Text)
                AlteFächer(FIndex).EHalbjahre = Byte.Parse(lsvGrundKurs.Items(Index).SubItems(5).Text)
                AlteFächer(FIndex).Feld = Byte.Parse(lsvGrundKurs.Items(Index).Group.Tag.ToString)
                If lsvGrundKurs.Items(Index).SubItems(2).Text = "X" AndAlso lsvGrundKurs.Items(Index).SubItems(3).Text = "X" Then
                    If lsvGrundKurs.Items(Index).SubItems(4).Text = "Colloquium" Then
                        AlteFächer(FIndex).Wahl = "C"c
                    ElseIf lsvGrundKurs.Items(Index).SubItems(4).Text = "3. Abiturfach" Then
                        AlteFächer(FIndex).Wahl = "S"c
                    Else
                        AlteFächer(FIndex).Wahl = "X"c
                    End If
                ElseIf lsvGrundKurs.Items(Index).SubItems(2).Text = "X" Then
                    AlteFächer(FIndex).Wahl = "A"c
                ElseIf lsvGrundKurs.Items(Index).SubItems(3).Text = "X" Then
                    AlteFächer(FIndex).Wahl = "B"c
                End If
            End If
        Next
        ' Removes every entry that is neither an LK nor a list row. The index advances only when
        ' an entry is kept, because Remove shifts the later entries down. The GoTo skips the
        ' Remove once a matching row is found.
        FIndex = 0
        Do While FIndex <= AlteFächer.Count - 1
            If AlteFächer(FIndex).Name <> cmbLK1.Text AndAlso AlteFächer(FIndex).Name <> cmbLK2.Text Then
                For Index = 0 To lsvGrundKurs.Items.Count - 1
                    If lsvGrundKurs.Items(Index).Text = AlteFächer(FIndex).Name Then
                        FIndex += 1
                        GoTo nextschleife
                    End If
                Next
                AlteFächer.Remove(FIndex)
            Else
                FIndex += 1
            End If
nextschleife:
        Loop

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each half starts at 10 hours and adds the hours of the rows marked for it; the total is the
    ''' doubled sum. For example, one row with 4 hours marked in both halves gives K12 14, K13 14
    ''' and Gesamt 56.
    ''' </summary>
    Public Sub StundenAnzeigen()
        Dim intGrundK12, intGrundK13 As Integer, index As Integer

        intGrundK12 = 10
        intGrundK13 = 10
        For index = 0 To lsvGrundKurs.Items.Count - 1
            If lsvGrundKurs.Items(index).SubItems(1).Text <> "" AndAlso lsvGrundKurs.Items(index).SubItems(2).Text = "X" Then intGrundK12 += Integer.Parse(lsvGrundKurs.Items(index).SubItems(1).Text)
            If lsvGrundKurs.Items(index).SubItems(1).Text <> "" AndAlso lsvGrundKurs.Items(index).SubItems(3).Text = "X" Then intGrundK13 += Integer.Parse(lsvGrundKurs.Items(index).SubItems(1).Text)
        Next
        lblStunden.Text = String.Format("Wochenstunden:{0}" & _
                          "K12: {1}{0}" & _
                          "K13: {2}{0}" & _
                          "Gesamt:{3}", Environment.NewLine, intGrundK12, intGrundK13, (intGrundK12 + intGrundK13) * 2)
    End Sub

    Private Sub txtEHalbjahr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEHalbjahr.TextChanged
        If Not NichtÄndern Then
            Dim Wert As Byte
            ' Only a valid Byte is written to column 5. No recount is done, because EHalbjahre
            ' does not enter StundenAnzeigen.
            If Byte.TryParse(txtEHalbjahr.Text, Wert) Then
                lsvGrundKurs.SelectedItems(0).SubItems(5).Text = Wert.ToString
            End If
        End If
    End Sub

    ''' <summary>
    ''' The row is removed only from the list view, and cmdOK_Click's pruning loop later drops the
    ''' matching entry from AlteFächer. The row that moves into the freed position is selected, or
    ''' the last row if the removed one was last. For example, removing index 2 of 3 leaves 2 rows
    ''' and selects index 1.
    ''' </summary>
    Private Sub cmdEntfernen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEntfernen.Click
        If lsvGrundKurs.SelectedItems.Count > 0 Then
            Dim c As Integer = lsvGrundKurs.SelectedIndices(0)
            lsvGrundKurs.SelectedItems(0).Remove()
            If lsvGrundKurs.Items.Count > 0 Then
                If lsvGrundKurs.Items.Count < c + 1 Then c = lsvGrundKurs.Items.Count - 1
                lsvGrundKurs.Items(c).Selected = True
            End If
            StundenAnzeigen()
        End If
    End Sub

    ''' <summary>
    ''' Runs after the subject name has been typed freely. Empty text reverts to the row's name.
    ''' Otherwise the row is renamed and the catalogue's 12/13 rules are applied again, though
    ''' unlike cmbFach_SelectedIndexChanged the hours are not copied. A name not found in the
    ''' catalogue unlocks both boxes.
    ''' </summary>
    Private Sub cmbFach_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFach.Validated
        If lsvGrundKurs.SelectedItems.Count > 0 Then
            If cmbFach.Text.Trim() = "" Then
                cmbFach.Text = lsvGrundKurs.SelectedItems(0).Text
            Else
                lsvGrundKurs.SelectedItems(0).Text = cmbFach.Text
                tmpFachIndex = -1
                For Index As Integer = 0 To Fächer.Count - 1
                    If Fächer(Index).Fach = lsvGrundKurs.SelectedItems(0).Text Then tmpFachIndex = Index
                Next
                If tmpFachIndex > -1 Then
                    If Fächer(tmpFachIndex).Angebot.IndexOf("A") = -1 Then
                        chk12Klasse.Checked = True
                        chk13Klasse.Checked = True
                        chk12Klasse.Enabled = False
                        chk13Klasse.Enabled = False
                        lsvGrundKurs.SelectedItems(0).SubItems(2).Text = "X"
                        lsvGrundKurs.SelectedItems(0).SubItems(3).Text = "X"
                    Else
                        chk12Klasse.Enabled = True
                        chk13Klasse.Enabled = True
                    End If
                    If Fächer(tmpFachIndex).Angebot.IndexOf("X") = -1 Then
                        If chk12Klasse.Checked = True AndAlso chk13Klasse.Checked = True Then
                            chk13Klasse.Checked = False
                            lsvGrundKurs.SelectedItems(0).SubItems(3).Text = ""
                        End If
                    End If
                Else
                    chk12Klasse.Enabled = True
                    chk13Klasse.Enabled = True
                End If
            End If
        End If
    End Sub
End Class
