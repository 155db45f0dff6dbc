Imports Schulnoten.Kollegstufe

''' <summary>
''' What the OK of the Kollegstufe subject dialog makes of its rows, and its warnings.
''' </summary>
Public Class KollegstufenfächerTests
    Implements IDisposable

    ''' <summary>
    ''' Latein as Leistungskurs with one grade of 12 points, and Kunst; OK writes the dialog's rows
    ''' back into this object.
    ''' </summary>
    Private ReadOnly Fächer As New clsKollegFächer
    Private ReadOnly Dialog As frmKollegstufenFächer

    Public Sub New()
        Kollegfach(Fächer, "Latein", "L"c)
        Kollegnote(Fächer(0), 0, 12, True)
        Kollegfach(Fächer, "Kunst", "X"c)
        Dialog = New frmKollegstufenFächer(Fächer)
        Dialog.Show()
        ' The dialog's own rows are removed, so each test holds exactly the rows it adds with
        ' Zeile.
        Element(Of ListView)(Dialog, "lsvGrundKurs").Items.Clear()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dialog.Dispose()
    End Sub

    ''' <summary>
    ''' A row as the dialog keeps it: hours, year 12, year 13, 3rd Abitur subject or Colloquium, half-years to count.
    ''' </summary>
    Private Sub Zeile(ByVal Fach As String, ByVal Feld As Integer, ByVal ParamArray Spalten As String())
        Dim Liste As ListView = Element(Of ListView)(Dialog, "lsvGrundKurs")
        Dim Neu As ListViewItem = Liste.Items.Add(Fach)
        Neu.SubItems.AddRange(Spalten)
        ' Feld picks the group by index, and that index becomes the subject's Feld after OK.
        Neu.Group = Liste.Groups(Feld)
    End Sub

    ''' <summary>
    ''' Sets both Leistungskurs boxes, clicks OK and answers every message box with Antwort; gives
    ''' their texts.
    ''' </summary>
    Private Function Ok(ByVal Leistungskurs1 As String, ByVal Leistungskurs2 As String, ByVal Antwort As DialogResult) As List(Of String)
        Element(Of ComboBox)(Dialog, "cmbLK1").Text = Leistungskurs1
        Element(Of ComboBox)(Dialog, "cmbLK2").Text = Leistungskurs2
        Return MitAntwort(Sub() Klicke(Dialog, "cmdOk"), {Antwort})
    End Function

    <Fact>
    Public Sub OkMachtAusDenZeilenDieFächer()
        ' The fourth column decides the Wahl: "3. Abiturfach" gives S, "Colloquium" C, year 12
        ' only A, year 13 only B, both years X.
        Zeile("Englisch", 0, "3", "X", "X", "3. Abiturfach", "2")
        Zeile("Geschichte", 1, "2", "X", "X", "Colloquium", "2")
        Zeile("Physik", 2, "3", "X", "", "", "0")
        Zeile("Chemie", 2, "3", "", "X", "", "0")
        Zeile("Sozialkunde", 1, "1", "X", "X", "", "1")
        Zeile("Sport", 3, "", "", "", "", "")
        ' Hours per year are 10 plus the rows that run in it: 10 + 3 + 2 + 3 + 1 = 19 in each
        ' year, and Gesamt is 2 × (19 + 19) = 76.
        Assert.Equal({String.Format("Fehler: {0}Sie haben zuwenig Stunden(76){0}{0}Wollen Sie trotzdem fortfahren?", Environment.NewLine)}, Ok("Deutsch", "Mathematik", DialogResult.Yes))
        ' Yes on the warning goes on, and the dialog closes with OK.
        Assert.Equal(DialogResult.OK, Dialog.DialogResult)
        ' The Leistungskurs Latein is renamed and keeps its grades; Kunst, no longer a row, is removed.
        Assert.Equal({"Deutsch L 0 0 0", "Mathematik L 0 0 0", "Englisch S 3 0 2", "Geschichte C 2 1 2", "Physik A 3 2 0", "Chemie B 3 2 0", "Sozialkunde X 1 1 1", "Sport " & ChrW(0) & " 0 3 0"},
                     Enumerable.Range(0, Fächer.Count).Select(Function(i) String.Join(" ", Fächer(i).Name, Fächer(i).Wahl, Fächer(i).GKS, Fächer(i).Feld, Fächer(i).EHalbjahre)))
        ' Latein's grade now belongs to Deutsch, which took its place at index 0.
        Assert.Equal(12S, Fächer(0).HalbjahrNoten(0).Noten(0).Punkte)
    End Sub

    <Fact>
    Public Sub OkWarntUndLässtDieWahl()
        Zeile("Deutsch", 0, "4", "X", "X", "", "0")
        ' All failed checks are listed in one message: the same Leistungskurs twice, one of them
        ' also as a row, no S or C row, and hours of 2 × (14 + 14) = 56.
        Assert.Equal({String.Format("Fehler: {0}Sie müssen zwei verschiedene LKs wählen!{0}Sie haben Deutsch als Leistungskurs und Grundkurs gewählt!{0}" &
                                    "Sie haben kein 3. Abiturfach gewählt!{0}Sie haben kein Colloquim gewählt!{0}Sie haben zuwenig Stunden(56){0}{0}Wollen Sie trotzdem fortfahren?", Environment.NewLine)},
                     Ok("Deutsch", "Deutsch", DialogResult.No))
        ' No keeps the dialog open, and the subjects keep their names.
        Assert.Equal(DialogResult.None, Dialog.DialogResult)
        Assert.Equal({"Latein", "Kunst"}, {Fächer(0).Name, Fächer(1).Name})
    End Sub
End Class
