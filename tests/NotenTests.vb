''' <summary>
''' Tests the grade classes without any window. It covers averages of a subject and of a subject
''' list, and removing grades and subjects by index. It also covers adding years to a list kept in
''' order, and sorting list rows by text, number or date.
''' </summary>
Public Class NotenTests
    <Fact>
    Public Sub DurchschnittZähltSchulaufgabenDoppeltWennGewählt()
        ' Oral 2 and 3 average 2.5, and the 0 is left out; with written 4 that gives (2.5 + 4) / 2
        ' = 3.25, or with written grades doubled (2.5 + 2 × 4) / 3 = 3.5.
        Dim Fach As New clsFach With {.Name = "Mathematik", .Hauptfach = True}
        Fach.MündlicheNoten.Add(2, 0, "", Now)
        Fach.MündlicheNoten.Add(0, 0, "noch offen", Now)
        Fach.MündlicheNoten.Add(3, 0, "", Now)
        Fach.SchulaufgabenNoten.Add(4, 0, "", Now)
        Assert.Equal(3.25F, Fach.GetDurchschnitt)
        Fach.SchulaufgabenDoppelt = True
        Assert.Equal(3.5F, Fach.GetDurchschnitt)
        Dim Ohne As New clsFach With {.Name = "Latein"}
        Ohne.SchulaufgabenNoten.Add(5, 0, "", Now)
        Assert.Equal(5.0F, Ohne.GetDurchschnitt)

        Dim Fächer As New clsFächer
        Fächer.Add(Fach)
        Fächer.Add(New clsFach With {.Name = "Ohne Noten"})
        Fächer.Add(Ohne)
        ' Subjects without grades are skipped: (3.5 + 5) / 2 = 4.25; an empty list gives 0.
        Assert.Equal(4.25F, Fächer.GetDurchschnitt)
        Assert.Equal(0F, New clsFächer().GetDurchschnitt)
    End Sub

    <Fact>
    Public Sub EntfernenRücktDieFolgendenNach()
        Dim Noten As New clsNoten
        For Note As Integer = 1 To 3
            Noten.Add(Note, 0, "", Now)
        Next
        ' With indexes 0 to 2, removing 3 or -1 changes nothing, and removing 1 takes out the
        ' grade 2, moving the 3 up.
        Noten.Remove(3)
        Noten.Remove(-1)
        Noten.Remove(1)
        Assert.Equal({1.0F, 3.0F}, {Noten(0).Note, Noten(1).Note})
        Noten.Remove(0)
        Noten.Remove(0)
        Assert.Equal(0, Noten.Count)

        Dim Fächer As New clsFächer
        Fächer.Add("Deutsch", True, False)
        Fächer.Add("Physik", False, False)
        ' Names are matched without regard to case: Add gives the index of the existing Deutsch
        ' and adds nothing.
        Assert.Equal(0, Fächer.Add("deutsch", False, False))
        Fächer.Remove(0)
        ' After Deutsch is removed, Physik moves up to index 0.
        Assert.Equal(0, Fächer.IndexOf("PHYSIK"))
        Assert.Equal(1, Fächer.Count)
    End Sub

    <Fact>
    Public Sub JahrgängeBleibenSortiert()
        Dim Jahrgänge As New clsJahrgänge
        ' Add returns the position where the year now stands, keeping the list in ascending order.
        Assert.Equal(0, Jahrgänge.Add(2024, ""))
        Assert.Equal(1, Jahrgänge.Add(2026, ""))
        Assert.Equal(0, Jahrgänge.Add(2022, ""))
        Assert.Equal(2, Jahrgänge.Add(2025, "zweites"))
        ' A year already present gives its index and leaves its description as it was.
        Assert.Equal(1, Jahrgänge.Add(2024, "noch einmal"))
        Jahrgänge.Add(10000, "")
        Assert.Equal({2022, 2024, 2025, 2026}, Enumerable.Range(0, Jahrgänge.Count).Select(Function(i) Jahrgänge(i).Jahrgang))
        Assert.Equal({"zweites", Nothing}, {Jahrgänge(2).Beschreibung, Jahrgänge(1).Beschreibung})
    End Sub

    <Fact>
    Public Sub SortierungNachTextZahlUndDatum()
        ' The lists show grades and dates as the program writes them, in the current culture.
        Dim Zeilen As ListViewItem() = {New ListViewItem({"b", (2.5).ToString, New Date(2025, 3, 1).ToShortDateString}),
                                        New ListViewItem({"a", "", New Date(2024, 12, 24).ToShortDateString}),
                                        New ListViewItem({"c", "10", New Date(2025, 1, 6).ToShortDateString})}
        ' Sorts a copy, so Zeilen keeps its order for the last check; Art 0, 1 and 2 compare text,
        ' number and date, and Richtung 1 sorts ascending and 2 descending.
        Dim Sortiert = Function(Art As Byte, Richtung As Byte, Spalte As Integer)
                           Dim Kopie As ListViewItem() = CType(Zeilen.Clone, ListViewItem())
                           Array.Sort(Kopie, New ListViewItemComparer(Art, Richtung, Spalte))
                           Return String.Concat(Kopie.Select(Function(Z) Z.Text))
                       End Function
        Assert.Equal("abc", Sortiert(0, 1, 0))
        Assert.Equal("cba", Sortiert(0, 2, 0))
        ' Numeric order puts "" before 2.5 before 10, where text order would put "10" before
        ' "2.5".
        Assert.Equal("abc", Sortiert(1, 1, 1))
        Assert.Equal("bca", Sortiert(2, 2, 2))
        ' A text that is no date compares as equal to a date.
        Assert.Equal(0, New ListViewItemComparer(2, 1, 2).Compare(New ListViewItem({"x", "", "kein Datum"}), Zeilen(0)))
    End Sub
End Class
