Imports Schulnoten.Kollegstufe

Public Class KollegstufeTests
    <Fact>
    Public Sub HalbjahrespunkteJeNachArt()
        Dim Fächer As New clsKollegFächer
        Dim Physik As clsKollegFach = Kollegfach(Fächer, "Physik", "X"c)
        Kollegnote(Physik, 0, 9, False) : Kollegnote(Physik, 0, 12, True) : Kollegnote(Physik, 0, 6, True) : Kollegnote(Physik, 0, -1, False)
        Kollegnote(Physik, 1, 10, False) : Kollegnote(Physik, 1, 13, False) : Kollegnote(Physik, 1, 7, True) : Kollegnote(Physik, 1, 1, True, Now.AddDays(1))
        Kollegnote(Physik, 2, 8, False)
        Kollegnote(Physik, 3, -1, True)
        Dim Mathematik As clsKollegFach = Kollegfach(Fächer, "Mathematik", "L"c)
        Kollegnote(Mathematik, 0, 10, False) : Kollegnote(Mathematik, 0, 13, True)
        Kollegnote(Mathematik, 4, 12, False) : Kollegnote(Mathematik, 4, 8, True) : Kollegnote(Mathematik, 4, 15, True)
        Kollegnote(Mathematik, 5, 9, False) : Kollegnote(Mathematik, 5, 12, True)
        Kollegnote(Mathematik, 1, 0, True)
        Assert.Equal({9S, 10S, 8S, -1S}, Enumerable.Range(0, 4).Select(Function(j) Physik.HalbjahrNoten(j).GetDurchschnitt))
        Assert.Equal({22S, 0S, 22S, 40S}, {0, 1, 4, 5}.Select(Function(j) Mathematik.HalbjahrNoten(j).GetDurchschnitt))
        Kollegnote(Physik, 4, 12, False)
        Kollegnote(Physik, 5, 10, True)
        Assert.Equal({24S, 40S}, {4, 5}.Select(Function(j) Physik.HalbjahrNoten(j).GetDurchschnitt))
    End Sub

    <Fact>
    Public Sub GesamtpunkteMitHochrechnung()
        Dim Fächer As New clsKollegFächer
        Kollegnote(Kollegfach(Fächer, "Mathematik", "L"c), 0, 10, True)
        Kollegnote(Kollegfach(Fächer, "Deutsch", "L"c), 0, 5, True)
        Kollegnote(Kollegfach(Fächer, "Englisch", "S"c), 0, 12, True)
        Kollegnote(Kollegfach(Fächer, "Physik", "A"c, 2), 0, 9, False)
        Kollegnote(Kollegfach(Fächer, "Chemie", "X"c), 0, 6, True)
        Dim Punkte As GesamtPunkte = Fächer.GetGesamtPunkte()
        ' Mathematik 20 + 20 + 20 + 10 + 20 (Facharbeit, only the first Leistungskurs) + 40; Deutsch 10 + 10 + 10 + 5 + 20;
        ' Englisch 12 * 3 + 12 + 48; Physik 9 + 9 (12/1 and 12/2); Chemie 6 * 4.
        Assert.Equal(323S, Punkte.GesamtPunktzahl)
        Assert.Equal({20S, 20S, 20S, 10S, 20S, 40S}, Enumerable.Range(0, 6).Select(Function(j) Punkte.HalbjahresLeistungen(0, j)))
        Assert.Equal(-1S, Punkte.HalbjahresLeistungen(1, 4))
        Assert.Equal({9S, 9S, -1S, -1S}, Enumerable.Range(0, 4).Select(Function(j) Punkte.HalbjahresLeistungen(3, j)))
        Assert.Equal({0S, 1S, 2S}, Punkte.EingebrachteHalbjahre(2).OrderBy(Function(j) j))
        Assert.Equal({0S, 1S}, Punkte.EingebrachteHalbjahre(3).OrderBy(Function(j) j))
        Assert.Equal(4, Punkte.EingebrachteHalbjahre(4).Count)
    End Sub

    <Fact>
    Public Sub NurEineFacharbeitZählt()
        For Each EnglischZuerst As Boolean In {False, True}
            Dim Fächer As New clsKollegFächer
            If Not EnglischZuerst Then Kollegnote(Kollegfach(Fächer, "Mathematik", "L"c), 0, 10, True)
            Dim Englisch As clsKollegFach = Kollegfach(Fächer, "Englisch", "L"c)
            Kollegnote(Englisch, 0, 8, True)
            Kollegnote(Englisch, 4, 13, True)
            If EnglischZuerst Then Kollegnote(Kollegfach(Fächer, "Mathematik", "L"c), 0, 10, True)
            ' Englisch's real Facharbeit (26) counts, Mathematik's projected one (20) does not: Mathematik 20 * 3 + 10 + 40,
            ' Englisch 16 * 3 + 8 + 26 + 36, in the table's rows and totals as in the chart's total.
            Using Tabelle As New frmHalbjahresEinbringungen(Fächer)
                Assert.Equal(If(EnglischZuerst, {"118", "110"}, {"110", "118"}), Element(Of ListView)(Tabelle, "lsvFächerHalbjahre").Items.Cast(Of ListViewItem).Select(Function(Zeile) Zeile.SubItems(7).Text))
                Assert.StartsWith("228 / 840", Element(Of Label)(Tabelle, "lblGesamt").Text)
            End Using
            Assert.Equal(228S, Fächer.GetGesamtPunkte().GesamtPunktzahl)
        Next
    End Sub

    <Fact>
    Public Sub HochrechnungNurAusBelegtenHalbjahren()
        Dim Fächer As New clsKollegFächer
        Kollegnote(Kollegfach(Fächer, "Chemie", "B"c), 2, 12, True)
        Dim Punkte As GesamtPunkte = Fächer.GetGesamtPunkte()
        Assert.Equal({-1S, -1S, 12S, 12S}, Enumerable.Range(0, 4).Select(Function(j) Punkte.HalbjahresLeistungen(0, j)))
    End Sub

    <Fact>
    Public Sub ZweiundzwanzigHalbjahreZählen()
        Dim Fächer As New clsKollegFächer
        For Punkte As Short = 1 To 6
            Dim Grundkurs As clsKollegFach = Kollegfach(Fächer, "Fach " & Punkte, "X"c, CByte(If(Punkte = 1, 2, 0)))
            For Halbjahr As Integer = 0 To 3
                Kollegnote(Grundkurs, Halbjahr, Punkte, True)
            Next
        Next
        Dim Ergebnis As GesamtPunkte = Fächer.GetGesamtPunkte()
        ' 24 half-years, of which the two worst that need not count are left out; Fach 1 must count two.
        Assert.Equal(CShort(4 * 21 - 2), Ergebnis.GesamtPunktzahl)
        Assert.Equal(22, Ergebnis.EingebrachteHalbjahre.Sum(Function(Liste) Liste.Count))
        Assert.Equal(2, Ergebnis.EingebrachteHalbjahre(0).Count)
    End Sub

    <Fact>
    Public Sub AbiturnoteAusDenPunkten()
        Assert.Equal({1.0F, 1.1F, 3.0F, 4.0F, 5.6F}, {800S, 760S, 448S, 280S, 0S}.Select(Function(P) clsKollegFächer.GetAbiNote(P)))
    End Sub

    <Fact>
    Public Sub SpeichernUndÖffnenDerKnt()
        NeuerSpeicherort()
        Dim Kollegstufe As New clsKollegstufe
        Kollegstufe.Öffnen("Anna", "geheim")
        Dim Geschichte As clsKollegFach = Kollegfach(Kollegstufe.Fächer, "Geschichte", "C"c, 2)
        Geschichte.Lehrer = "Herr Lang"
        Geschichte.GKS = 2
        Geschichte.Feld = 1
        Kollegnote(Geschichte, 5, 11, True, New Date(2026, 5, 12))
        Geschichte.HalbjahrNoten(5).Noten(0).Beschreibung = "Colloquium"
        Kollegstufe.Speichern()

        Dim Geöffnet As New clsKollegstufe
        Assert.True(Geöffnet.Öffnen("Anna", "geheim"))
        Assert.Equal(Now.Year, Geöffnet.Anfangsjahr)
        With Geöffnet.Fächer(0)
            Assert.Equal("Geschichte C Herr Lang 2 1 2", String.Join(" ", .Name, .Wahl, .Lehrer, .GKS, .Feld, .EHalbjahre))
            Assert.Equal("11 Colloquium True " & New Date(2026, 5, 12).ToString, String.Join(" ", .HalbjahrNoten(5).Noten(0).Punkte, .HalbjahrNoten(5).Noten(0).Beschreibung, .HalbjahrNoten(5).Noten(0).IstMündlich, .HalbjahrNoten(5).Noten(0).Datum))
        End With
        Assert.False(New clsKollegstufe().Öffnen("Anna", "falsch"))
        ' A password that gives no key (over 32 characters) leaves the saved file as it was.
        Dim Lang As New clsKollegstufe
        Assert.False(Lang.Öffnen("Anna", New String("x"c, 33)))
        Assert.ThrowsAny(Of ArgumentException)(Sub() Lang.Speichern())
        Assert.True(New clsKollegstufe().Öffnen("Anna", "geheim"))
    End Sub
End Class
