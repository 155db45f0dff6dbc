''' <summary>
''' Saves a user file with an option, a year, a subject and two grades. It reopens the file into a
''' new object and compares it value by value. It then checks that a wrong password opens nothing
''' and that a failed save keeps the old file. The constructor gives each test a storage folder of
''' its own.
''' </summary>
Public Class SpeicherungTests
    Public Sub New()
        NeuerSpeicherort()
    End Sub

    <Fact>
    Public Sub GespeicherteDateiÖffnetNurMitIhremPasswort()
        Dim Datei As New clsSchulnoten
        Datei.Benutzer = "Anna"
        Datei.Passwort = "geheim"
        Datei.Optionen.NächsteSchCount = 5
        ' Add returns the new entry's index, which reaches the year and then the subject.
        With Datei.Jahrgänge(Datei.Jahrgänge.Add(2025, "")).Fächer
            ' The flags are Hauptfach and SchulaufgabenDoppelt, the second checked after
            ' reopening.
            With .Item(.Add("Mathematik", True, True))
                .MündlicheNoten.Add(2, 2.5, "Abfrage", New Date(2025, 10, 6))
                .SchulaufgabenNoten.Add(3, 3.1, "1. Schulaufgabe", New Date(2025, 11, 12))
            End With
        End With
        Datei.Speichern()

        Dim Geöffnet As New clsSchulnoten
        Assert.True(Geöffnet.Öffnen("Anna", "geheim"))
        Assert.Equal(2025, Geöffnet.Jahrgänge(0).Jahrgang)
        Assert.Equal(5, Geöffnet.Optionen.NächsteSchCount)
        With Geöffnet.Jahrgänge(0).Fächer(0)
            Assert.Equal("Mathematik", .Name)
            Assert.True(.SchulaufgabenDoppelt)
            Assert.Equal(2.0F, .MündlicheNoten(0).Note)
            Assert.Equal("Abfrage", .MündlicheNoten(0).Beschreibung)
            Assert.Equal(3.1F, .SchulaufgabenNoten(0).Durchschnitt)
            Assert.Equal(New Date(2025, 11, 12), .SchulaufgabenNoten(0).Datum)
        End With

        ' A wrong password makes Öffnen return False rather than throw.
        Assert.False(New clsSchulnoten().Öffnen("Anna", "falsch"))
        ' A password that gives no key (over 32 characters) leaves the saved file as it was.
        Datei.Passwort = New String("x"c, 33)
        Assert.ThrowsAny(Of ArgumentException)(Sub() Datei.Speichern())
        Assert.True(New clsSchulnoten().Öffnen("Anna", "geheim"))
    End Sub
End Class
