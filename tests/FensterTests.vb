Public Class FensterTests
    Public Sub New()
        NeuerSpeicherort()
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
