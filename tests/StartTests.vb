''' <summary>
''' Runs the program's start in a child process with HOME set to a fresh folder, then reads what the
''' start left behind. That covers the settings, the standard subjects and the version entry in the
''' Mono registry under HOME. Datenordner is where the start keeps its data when not portable.
''' Standardfächer opens the subjects from there by pointing SpeicherungsPfad at it first.
''' </summary>
Public Class StartTests
    Private ReadOnly Heim As String = NeuerOrdner()
    ''' <summary>
    ''' The data folder under .config in Heim, which ImProgrammordner makes XDG_CONFIG_HOME of the
    ''' child process.
    ''' </summary>
    Private ReadOnly Datenordner As String = IO.Path.Combine(Heim, ".config/Example Software/Schulnoten/")

    Private Sub Starte()
        ImProgrammordner("Testumgebung.StarteBisZurAnmeldung", Heim)
    End Sub

    Private Function Standardfächer() As clsStandardFächer
        ' Points the module-wide SpeicherungsPfad at the data folder, so the subjects are opened
        ' from there.
        SpeicherungsPfad = Datenordner
        Dim Fächer As New clsStandardFächer
        Fächer.Öffnen()
        Return Fächer
    End Function

    <Fact>
    Public Sub PortableHältDieDatenImProgrammordner()
        ' With the Portable file, the settings land in the kept program copy, and neither .config
        ' nor a registry entry appears under HOME.
        Dim Programmordner As String = ImProgrammordner("Testumgebung.StarteBisZurAnmeldung", Heim, Portable:=True)
        Assert.True(IO.File.Exists(IO.Path.Combine(Programmordner, "NeuSettings.txt")))
        Assert.False(IO.Directory.Exists(IO.Path.Combine(Heim, ".config")))
        Assert.False(IO.Directory.Exists(IO.Path.Combine(Heim, ".mono/registry/CurrentUser/software/schulnoten")))
    End Sub

    <Fact>
    Public Sub ErsterStartKopiertDieStandardfächer()
        Starte()
        Dim Fächer As clsStandardFächer = Standardfächer()
        Assert.True(Fächer("Mathematik").SchulaufgabenDoppelt)
        Assert.False(Fächer("Physik").Hauptfach)
    End Sub

    <Fact>
    Public Sub SpätererStartErgänztFehlendeStandardfächer()
        ' Written before any start, so the folder must be created here; the user's Mathematik
        ' differs from the catalogue, and Astronomie is not in it.
        Dim Eigene As clsStandardFächer = Standardfächer()
        IO.Directory.CreateDirectory(SpeicherungsPfad)
        Eigene.Add("Mathematik", False, False)
        Eigene.Add("Astronomie", True, False)
        Eigene.Speichern()

        Starte()
        Dim Fächer As clsStandardFächer = Standardfächer()
        ' The merge keeps the user's entries with their place and flags, and adds the missing
        ' catalogue subjects such as Deutsch.
        Assert.Equal(0, Fächer.IndexOf("Mathematik"))
        Assert.False(Fächer("Mathematik").Hauptfach)
        Assert.True(Fächer("Astronomie").Hauptfach)
        Assert.True(Fächer("Deutsch").SchulaufgabenDoppelt)
    End Sub

    <Fact>
    Public Sub KaputteStandardfächerMeldenSichNurAufWunsch()
        Dim Kaputt As String = IO.Path.Combine(Heim, "Facher.std")
        IO.File.WriteAllLines(Kaputt, {"1", "zwei"})
        ' The start merges the two Facher.std files without a message.
        Assert.Empty(MitAntwort(Sub() Call New clsStandardFächer().Öffnen(Kaputt, False), {DialogResult.OK}))
        ' Only with the second argument True does a broken file raise exactly one message.
        Assert.Single(MitAntwort(Sub() Call New clsStandardFächer().Öffnen(Kaputt, True), {DialogResult.OK}))
    End Sub

    <Fact>
    Public Sub ErsterStartMerktSichDasInstallationsdatum()
        ' Allows the stored date to lie up to a second before the start.
        Dim Beginn As Date = Now.AddSeconds(-1)
        Starte()
        Dim Installiert As Date = New clsEinstellungen(Datenordner).InstallationsDatum
        ' A second start must leave the installation date as it is.
        Starte()
        Assert.InRange(Installiert, Beginn, Now)
        Assert.Equal(Installiert, New clsEinstellungen(Datenordner).InstallationsDatum)
    End Sub

    <Fact>
    Public Sub AlteSettingsTxtWirdEinmalÜbernommen()
        IO.Directory.CreateDirectory(Datenordner)
        Dim Alt As String = IO.Path.Combine(Datenordner, "Settings.txt")
        Dim Installiert As New Date(2020, 5, 4, 3, 2, 1)
        ' An old settings file whose last line holds an installation date and whose second line is
        ' False.
        IO.File.WriteAllLines(Alt, {"3", "False", Now.AddYears(1).ToString, Installiert.ToString})
        Starte()
        Starte()
        ' Two starts write the notice into the old file only once.
        Assert.Equal(1, IO.File.ReadAllLines(Alt).Count(Function(Zeile) Zeile.StartsWith("ACHTUNG! Diese Datei wird nicht mehr verwendet")))
        Dim Einstellungen As New clsEinstellungen(Datenordner)
        Assert.False(Einstellungen.AutoUpdate)
        Assert.Equal(Installiert, Einstellungen.InstallationsDatum)
        ' The future date from the old file is not taken over as the last update.
        Assert.True(Einstellungen.LetztesUpdate <= Now)

        IO.File.WriteAllLines(Alt, {"1", "False"})
        IO.File.Delete(IO.Path.Combine(Datenordner, "NeuSettings.txt"))
        ' With NeuSettings.txt deleted and only a two-line Settings.txt left, AutoUpdate still
        ' reads False, as its second line has it.
        Assert.False(New clsEinstellungen(Datenordner).AutoUpdate)
    End Sub

    <Fact>
    Public Sub StartTrägtDieVersionInDieRegistryEin()
        Starte()
        ' My.Application.Info reads the entry assembly, in the child process the test program.
        Dim Version As String = GetType(StartTests).Assembly.GetName.Version.ToString(3)
        ' Mono keeps the registry as files under HOME/.mono, where the start writes "Schulnoten"
        ' with the three-part version.
        Assert.Contains("Schulnoten " & Version, IO.File.ReadAllText(IO.Path.Combine(Heim, ".mono/registry/CurrentUser/software/schulnoten/values.xml")))
    End Sub
End Class
