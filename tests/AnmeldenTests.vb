Public Class AnmeldenTests
    Public Sub New()
        NeuerSpeicherort()
    End Sub

    ''' <summary>
    ''' A user's .snt with one school year and .knt with one subject, as the program saves them.
    ''' </summary>
    Private Shared Sub LegeBenutzerAn(ByVal Name As String, ByVal Passwort As String)
        Dim Datei As New clsSchulnoten
        Datei.Öffnen(Name, Passwort)
        Datei.Jahrgänge.Add(2025, "")
        Datei.Speichern()
        Dim Kollegstufe As New Kollegstufe.clsKollegstufe
        Kollegstufe.Öffnen(Name, Passwort)
        Kollegstufe.Fächer.Add("Mathematik", "L"c)
        Kollegstufe.Speichern()
    End Sub

    Private Shared Function Anmeldefenster() As frmAnmelden
        Dim Anmelden As New frmAnmelden
        Anmelden.Show()
        If Element(Of ComboBox)(Anmelden, "cmbBenutzer").Items.Count > 0 Then Element(Of ComboBox)(Anmelden, "cmbBenutzer").SelectedIndex = 0
        Return Anmelden
    End Function

    Private Shared Function Klick(ByVal Anmelden As frmAnmelden, ByVal Knopf As String, ByVal ParamArray Eingaben As String()) As List(Of String)
        For i As Integer = 0 To Eingaben.Length - 1 Step 2
            Element(Of TextBox)(Anmelden, Eingaben(i)).Text = Eingaben(i + 1)
        Next
        Return MitAntwort(Sub() Klicke(Anmelden, Knopf), {DialogResult.Yes})
    End Function

    <Fact>
    Public Sub NeuerBenutzerBekommtSeineDatei()
        Using Anmelden As frmAnmelden = Anmeldefenster()
            Klicke(Anmelden, "cmdNeuerBenutzer")
            Assert.Empty(Klick(Anmelden, "cmdNeuErstellen", "txtNeuBenutzer", " Anna ", "txtNeuPasswort", "geheim", "txtNeuPasswortWiederholen", "geheim"))
            Assert.Equal("Anna", Anmelden.BenutzerName)
            Assert.True(New clsSchulnoten().Öffnen("Anna", "geheim"))
            Klicke(Anmelden, "cmdNeuerBenutzer")
            Assert.Equal({"Sie haben keinen Benutzernamen eingegeben."}, Klick(Anmelden, "cmdNeuErstellen", "txtNeuBenutzer", " ", "txtNeuPasswort", "a", "txtNeuPasswortWiederholen", "a"))
            Assert.Equal({"Die Eingegebenen Passwörter stimmen nicht überein."}, Klick(Anmelden, "cmdNeuErstellen", "txtNeuBenutzer", "Ben", "txtNeuPasswort", "a", "txtNeuPasswortWiederholen", "b"))
            Assert.Equal({"Der Benutzername ist bereits vorhanden."}, Klick(Anmelden, "cmdNeuErstellen", "txtNeuBenutzer", "Anna", "txtNeuPasswort", "x", "txtNeuPasswortWiederholen", "x"))
            Assert.Equal({"Anna.snt"}, IO.Directory.GetFiles(SpeicherungsPfad).Select(AddressOf IO.Path.GetFileName))
        End Using
    End Sub

    <Fact>
    Public Sub AnmeldenÖffnetDasHauptfensterNurMitDemRichtigenPasswort()
        LegeBenutzerAn("Anna", "geheim")
        Using Anmelden As frmAnmelden = Anmeldefenster()
            Assert.Equal({"Sie haben das falsche Passwort eingegeben."}, Klick(Anmelden, "cmdAnmelden", "txtPasswort", "falsch"))
            Assert.Equal(DialogResult.None, Anmelden.DialogResult)
            Assert.Equal({"Willkommen Anna!"}, Klick(Anmelden, "cmdAnmelden", "txtPasswort", "geheim"))
            Assert.Equal(DialogResult.OK, Anmelden.DialogResult)
            Assert.Equal(eProgrammModul.normal, ProgrammModul)
            Assert.Equal("geheim", Anmelden.Passwort)
        End Using
    End Sub

    <Fact>
    Public Sub KollegstufeÖffnetDasKollegstufenfensterNurMitDemRichtigenPasswort()
        LegeBenutzerAn("Anna", "geheim")
        Using Anmelden As frmAnmelden = Anmeldefenster()
            Assert.Equal({"Sie haben das falsche Passwort eingegeben."}, Klick(Anmelden, "cmdKollegstufe", "txtPasswort", "falsch"))
            Assert.Equal(DialogResult.None, Anmelden.DialogResult)
            Assert.Equal({"Willkommen im Kollegstufenmodul Anna!"}, Klick(Anmelden, "cmdKollegstufe", "txtPasswort", "geheim"))
            Assert.Equal(DialogResult.OK, Anmelden.DialogResult)
            Assert.Equal(eProgrammModul.kollegstufe, ProgrammModul)
        End Using
    End Sub

    <Fact>
    Public Sub PasswortÄndernVerschlüsseltBeideDateienNeu()
        LegeBenutzerAn("Anna", "alt")
        Dim Lang As New String("x"c, 33)
        Using Anmelden As frmAnmelden = Anmeldefenster()
            Klicke(Anmelden, "cmdPasswortÄndern")
            Assert.Equal({"Falsches Passwort."}, Klick(Anmelden, "cmdÄndern", "txtAltesPasswort", "falsch", "txtNeuesPasswort", "neu", "txtNeuesPasswortWiederholen", "neu"))
            Assert.Equal({"Die Eingegebenen Passwörter stimmen nicht überein."}, Klick(Anmelden, "cmdÄndern", "txtAltesPasswort", "alt", "txtNeuesPasswort", "neu", "txtNeuesPasswortWiederholen", "neo"))
            ' A password that gives no key (over 32 characters, which the boxes only stop when typed): the files stay as they were.
            Assert.Equal({"Fehler beim Passwort Ändern"}, Klick(Anmelden, "cmdÄndern", "txtAltesPasswort", "alt", "txtNeuesPasswort", Lang, "txtNeuesPasswortWiederholen", Lang))
            Assert.Equal(New String() {}, Klick(Anmelden, "cmdÄndern", "txtAltesPasswort", "alt", "txtNeuesPasswort", "neu", "txtNeuesPasswortWiederholen", "neu"))
        End Using
        Assert.False(New clsSchulnoten().Öffnen("Anna", "alt"))
        Dim Datei As New clsSchulnoten
        Assert.True(Datei.Öffnen("Anna", "neu"))
        Assert.Equal(2025, Datei.Jahrgänge(0).Jahrgang)
        Dim Kollegstufe As New Kollegstufe.clsKollegstufe
        Assert.True(Kollegstufe.Öffnen("Anna", "neu"))
        Assert.Equal("Mathematik", Kollegstufe.Fächer(0).Name)
    End Sub

    <Fact>
    Public Sub BenutzerLöschenBrauchtDasPasswort()
        LegeBenutzerAn("Anna", "geheim")
        Using Anmelden As frmAnmelden = Anmeldefenster()
            Assert.Equal({"Wollen Sie den Benutzer Anna wirklich löschen?", "Falsches Passwort eingegeben."}, Klick(Anmelden, "cmdBenutzerLöschen", "txtPasswort", "falsch"))
            Assert.True(IO.File.Exists(SpeicherungsPfad & "Anna.snt"))
            Assert.Equal({"Wollen Sie den Benutzer Anna wirklich löschen?"}, Klick(Anmelden, "cmdBenutzerLöschen", "txtPasswort", "geheim"))
            Assert.Equal({"Anna.knt.del", "Anna.snt.del"}, IO.Directory.GetFiles(SpeicherungsPfad).Select(AddressOf IO.Path.GetFileName).OrderBy(Function(D) D))
            Assert.Empty(Element(Of ComboBox)(Anmelden, "cmbBenutzer").Items)
        End Using
        ' A user of the same name deleted again replaces the files deleted before.
        LegeBenutzerAn("Anna", "neu")
        Using Anmelden As frmAnmelden = Anmeldefenster()
            Assert.Equal({"Wollen Sie den Benutzer Anna wirklich löschen?"}, Klick(Anmelden, "cmdBenutzerLöschen", "txtPasswort", "neu"))
        End Using
        Assert.Equal({"Anna.knt.del", "Anna.snt.del"}, IO.Directory.GetFiles(SpeicherungsPfad).Select(AddressOf IO.Path.GetFileName).OrderBy(Function(D) D))
    End Sub
End Class
