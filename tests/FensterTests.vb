Public Class FensterTests
    Public Sub New()
        NeuerSpeicherort()
    End Sub

    <Fact>
    Public Sub HauptfensterZeigtDieJahrgängeUndMarkiertÄnderungen()
        Dim Datei As New clsSchulnoten
        Datei.Jahrgänge.Add(2025, "")
        Datei.Jahrgänge.Add(2024, "")
        Datei.Gespeichert = True
        Using Fenster As New frmHaupt(Datei, New clsStandardFächer)
            Fenster.Show()
            Assert.Equal(New Object() {"2024/2025", "2025/2026"}, Fenster.cmbJahrgänge.Items.Cast(Of Object).ToArray)
            Assert.Equal("Schulnoten", Fenster.Text)
            Datei.Gespeichert = False
            Assert.Equal("Schulnoten *", Fenster.Text)
            Datei.Gespeichert = True
        End Using
    End Sub

    <Fact>
    Public Sub KollegstufenfensterStartetGespeichertMitDenFächern()
        Dim Kollegstufe As New Kollegstufe.clsKollegstufe
        Kollegstufe.Fächer.Add("Mathematik", "L"c)
        Using Fenster As New frmKollegstufe(Kollegstufe)
            Assert.True(Fenster.KollegGespeichert)
            Assert.Equal("Kollegstufenmodul", Fenster.Text)
            Assert.Equal("Mathematik", CType(Fenster.Controls.Find("lsvFächer", True)(0), ListView).Items(0).Text)
            ' Before a subject and a grade are chosen, checking the inputs (as closing does) touches no grade.
            Assert.True(Fenster.ValidateChildren())
        End Using
    End Sub
End Class
