Public Class StartTests
    Private ReadOnly Heim As String = NeuerOrdner()

    Private Function Standardfächer() As clsStandardFächer
        SpeicherungsPfad = IO.Path.Combine(Heim, ".config/Example Software/Schulnoten/")
        Dim Fächer As New clsStandardFächer
        Fächer.Öffnen()
        Return Fächer
    End Function

    <Fact>
    Public Sub ErsterStartKopiertDieStandardfächer()
        ImProgrammordner("Testumgebung.StarteBisZurAnmeldung", Heim)
        Dim Fächer As clsStandardFächer = Standardfächer()
        Assert.True(Fächer("Mathematik").SchulaufgabenDoppelt)
        Assert.False(Fächer("Physik").Hauptfach)
    End Sub

    <Fact>
    Public Sub SpätererStartErgänztFehlendeStandardfächer()
        Dim Eigene As clsStandardFächer = Standardfächer()
        IO.Directory.CreateDirectory(SpeicherungsPfad)
        Eigene.Add("Mathematik", False, False)
        Eigene.Add("Astronomie", True, False)
        Eigene.Speichern()

        ImProgrammordner("Testumgebung.StarteBisZurAnmeldung", Heim)
        Dim Fächer As clsStandardFächer = Standardfächer()
        Assert.Equal(0, Fächer.IndexOf("Mathematik"))
        Assert.False(Fächer("Mathematik").Hauptfach)
        Assert.True(Fächer("Astronomie").Hauptfach)
        Assert.True(Fächer("Deutsch").SchulaufgabenDoppelt)
    End Sub
End Class
