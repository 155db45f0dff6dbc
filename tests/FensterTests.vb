Public Class FensterTests
    Public Sub New()
        NeuerSpeicherort()
    End Sub

    <Fact>
    Public Sub KollegstufenfensterStartetGespeichertMitDenFächern()
        Dim Kollegstufe As New Kollegstufe.clsKollegstufe
        Kollegstufe.Fächer.Add("Mathematik", "L"c)
        Using Fenster As New frmKollegstufe(Kollegstufe)
            Assert.True(Fenster.KollegGespeichert)
            Assert.Equal("Kollegstufenmodul", Fenster.Text)
            Assert.Equal("Mathematik", Element(Of ListView)(Fenster, "lsvFächer").Items(0).Text)
            ' Before a subject and a grade are chosen, checking the inputs (as closing does) touches no grade.
            Assert.True(Fenster.ValidateChildren())
        End Using
    End Sub

    <Fact>
    Public Sub KollegstufenfächerKommenAusDemKatalog()
        ImProgrammordner("FensterTests.KatalogFülltDieListen", NeuerOrdner())
    End Sub

    Public Shared Sub KatalogFülltDieListen()
        Using Dialog As New frmKollegstufenFächer(New Kollegstufe.clsKollegFächer)
            Dim Leistungskurse As ComboBox = Element(Of ComboBox)(Dialog, "cmbLK1")
            Dim Fächer As ComboBox = Element(Of ComboBox)(Dialog, "cmbFach")
            Assert.Contains("Mathematik", Leistungskurse.Items.Cast(Of String))
            Assert.DoesNotContain("Sozialkunde", Leistungskurse.Items.Cast(Of String))
            Assert.Contains("Sozialkunde", Fächer.Items.Cast(Of String))
            Assert.Equal(Leistungskurse.Items.Count, Element(Of ComboBox)(Dialog, "cmbLK2").Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub UpdatesSuchenFragtDenUpdaterUndLäuftWeiter()
        Using Haupt As New frmHaupt(New clsSchulnoten, New clsStandardFächer), Kollegstufe As New frmKollegstufe(New Kollegstufe.clsKollegstufe)
            For Each Fenster As Form In New Form() {Haupt, Kollegstufe}
                Fenster.Show()
                Assert.Equal({"Es wurde kein Update gefunden." & Environment.NewLine & "Installierte Version: 2.0.0"}, MitAntwort(Sub() Klicke(Fenster, "UpdatesSuchenToolStripMenuItem"), {DialogResult.OK}))
                Assert.True(Fenster.Visible)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub InfoZeigtDieAngabenDesProgramms()
        Using Haupt As New frmHaupt(New clsSchulnoten, New clsStandardFächer), Kollegstufe As New frmKollegstufe(New Kollegstufe.clsKollegstufe)
            For Each Fenster As Form In New Form() {Haupt, Kollegstufe}
                Fenster.Show()
                Dim Angaben As String() = Nothing
                MitAntwort(Sub() Klicke(Fenster, "mnuHilfeInfo"), {DialogResult.OK},
                           Sub(D) Angaben = {D.Text, Element(Of Label)(D, "LabelProductName").Text, Element(Of Label)(D, "LabelVersion").Text,
                                             Element(Of Label)(D, "LabelCopyright").Text, Element(Of Label)(D, "LabelCompanyName").Text})
                Assert.Equal({"Info über Schulnoten", "Schulnoten", "Version 2.0.0", "Copyright © Example Software", "Example Software"}, Angaben)
            Next
        End Using
    End Sub
End Class
