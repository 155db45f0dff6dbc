'******************************************************************************************
'*
'*   Name: clsEinstellungen
'*   Purpose: Verwalten der Benutzereinstellungen. Öffnen bei Anwendungsstart und 
'*            Speichern bei Anwendungsende
'*
'********************************************************************************************
Option Strict On
Option Explicit On

Imports ValdaVio.SettingsLib

''' <summary>
''' Holds the user settings in one SettingsFile stored as NeuSettings.txt. The constructor chooses
''' where the values come from, and the properties read and write keys in that object, so nothing
''' reaches disk until Speichern runs.
''' </summary>
Friend Class clsEinstellungen
    ''' <summary>
    ''' Full path of NeuSettings.txt, set once in the constructor and used by every save.
    ''' </summary>
    Private NeuDatei As String
    Private Einstellungen As SettingsFile

    ''' <summary>
    ''' Öffnet die Einstellungs-Datei
    ''' </summary>
    ''' <param name="SpeicherungsPfad">Pfad zum Speicherort der Einstellungsdatei</param>
    Public Sub New(ByVal SpeicherungsPfad As String)
        NeuDatei = IO.Path.Combine(SpeicherungsPfad, "NeuSettings.txt")
        ' Source priority is NeuSettings.txt if present, otherwise the legacy Settings.txt,
        ' otherwise Standard.ini next to the executable; with none of them the empty SettingsFile
        ' leaves each property at its default.
        If IO.File.Exists(NeuDatei) Then
            'Neue Datei vorhanden, also logischer Weise der Normalfall
            Einstellungen = New SettingsFile(NeuDatei)
        Else
            'Auf Alter Dateistruktur aufbauen
            Einstellungen = New SettingsFile()

            'Falls die Settings.txt Datei aktualisiert wird kann das Programm dies erkennen
            Dim AlteDatei As String = IO.Path.Combine(SpeicherungsPfad, "Settings.txt")
            If IO.File.Exists(AlteDatei) Then
                ÖffneAlteDatei(AlteDatei)

                ' Appending (second argument True) keeps the legacy content and only adds a
                ' notice; since the save at the end of the constructor creates NeuSettings.txt,
                ' later starts take the first branch and the notice is added once.
                Using AeDatei As New IO.StreamWriter(AlteDatei, True, System.Text.Encoding.UTF8)
                    AeDatei.WriteLine(Environment.NewLine + "ACHTUNG! Diese Datei wird nicht mehr verwendet, nehmen Sie Änderungen nur noch in der NeuSettings.txt Datei vor!!")
                End Using
            Else
                'Dann eben die Standarwerte aus der ini Datei
                Dim StandardDatei As String = IO.Path.Combine(Application.StartupPath, "Standard.ini")
                If IO.File.Exists(StandardDatei) Then
                    ÖffneStandardDatei(StandardDatei)
                End If
            End If
        End If

        'Sonstige Einlesen
        If LetztesUpdate > Now Then LetztesUpdate = Now
        ' A date whose UTC ticks are zero counts as never set, so the first start records the
        ' current time as installation date.
        If InstallationsDatum.ToUniversalTime.Ticks = 0 Then InstallationsDatum = Now
        ' Saving here turns whichever source was read into NeuSettings.txt, including the
        ' corrected dates.
        Speichern()
    End Sub

    ''' <summary>
    ''' Lädt Wert aus alter Einstellungsdatei Settings.txt
    ''' </summary>
    ''' <param name="Datei">Pfad zur alten Einstellungdsdatei</param>
    Private Sub ÖffneAlteDatei(ByVal Datei As String)
        ' Any read or conversion error ends parsing silently; values assigned before the failing
        ' line stay in place.
        Try
            ' Legacy format has one value per line: format version, AutoUpdate, then LetztesUpdate
            ' from version 2 and InstallationsDatum from version 3. A file starting with "3",
            ' "True" and two dates fills all three settings, while version 1 sets only AutoUpdate.
            Using EinstDatei As New IO.StreamReader(Datei, True)
                Dim Version As Byte = CByte(EinstDatei.ReadLine)
                AutoUpdate = CBool(EinstDatei.ReadLine)
                If Version >= 2 Then
                    LetztesUpdate = CDate(EinstDatei.ReadLine)
                    If Version >= 3 Then
                        InstallationsDatum = CDate(EinstDatei.ReadLine)
                    End If
                End If
            End Using
        Catch
        End Try
    End Sub
    Private Sub ÖffneStandardDatei(ByVal Datei As String)
        Try
            Using EinstDatei As New IO.StreamReader(Datei)
                EinstDatei.ReadLine()
                
                Dim FachPfad As String = EinstDatei.ReadLine.Split(CChar("="))(1)

                ' The inner Try keeps a missing or malformed fourth line from disturbing what was
                ' read before; AutoUpdate then keeps its default of True.
                Try
                    EinstDatei.ReadLine()

                    AutoUpdate = CBool(EinstDatei.ReadLine.Split(CChar("="))(1))
                Catch
                End Try
            End Using
        Catch
        End Try
    End Sub


    ''' <summary>
    ''' Speichert die Einstellungen
    ''' </summary>
    Public Sub Speichern()
        Einstellungen.Save(NeuDatei)
    End Sub

    ''' <summary>
    ''' Zeigt an wann das letzte mal nach einem Update gesucht wurde
    ''' </summary>
    ''' <value>Wert, der das Datum und die Uhrzeit enthält</value>
    ''' <returns>Datum und Uhrzeit als <see cref="Date" /></returns>
    Friend Property LetztesUpdate() As Date
        Get
            ' Dates are stored in UTC and returned in local time, so the stored moment stays the
            ' same when the time zone changes between sessions.
            Return Einstellungen.GetDateTime("Update/LetztesUpdate", Nothing).ToLocalTime
        End Get
        Set(ByVal value As Date)
            Einstellungen.PutDateTime("Update/LetztesUpdate", value.ToUniversalTime)
        End Set
    End Property

    ''' <summary>
    ''' Zeigt wann das Programm das erste mal aufgerufen wurde
    ''' </summary>
    ''' <value>Datum und Uhrzeit als <see cref="Date" /></value>
    ''' <returns>Wann das Programm erstmals gestartet wurde</returns>
    Friend Property InstallationsDatum() As Date
        Get
            Return Einstellungen.GetDateTime("Allgemein/InstallationsDatum", Nothing).ToLocalTime
        End Get
        Set(ByVal value As Date)
            Einstellungen.PutDateTime("Allgemein/InstallationsDatum", value.ToUniversalTime)
        End Set
    End Property

    ''' <summary>
    ''' Zeigt an ob Updates automatisch durchgeführt werden sollen
    ''' </summary>
    ''' <returns>Wert, ob Updates auto. instaliert werden sollen</returns>
    ''' <value>Wert, ob Updates auto. installiert werden sollen</value>
    Friend Property AutoUpdate() As Boolean
        Get
            ' The default True applies whenever the key is absent, for example when no settings
            ' source existed.
            Return Einstellungen.GetBoolean("Update/AutoUpdate", True)
        End Get
        Set(ByVal value As Boolean)
            Einstellungen.PutBoolean("Update/AutoUpdate", value)
        End Set
    End Property
End Class

''' <summary>
''' Keeps the subjects in a plain array that grows by one slot per addition; Count is 0 while the
''' array is Nothing.
''' </summary>
Public Class clsStandardFächer
    Public fFach As clsStandardFach()
    Public ReadOnly Property Count() As Integer
        Get
            If fFach Is Nothing Then Return 0

            Return fFach.Length
        End Get
    End Property

    Public Sub Add(ByVal Name As String, ByVal Hauptfach As Boolean, ByVal SchulaufgabenDoppelt As Boolean)
        ' Count is the old length n, so ReDim to upper bound n yields length n+1 and Count - 1
        ' below addresses the new slot; starting empty, fFach(0) gives one element at index 0.
        ReDim Preserve fFach(Count)

        fFach(Count - 1) = New clsStandardFach
        fFach(Count - 1).Name = Name
        fFach(Count - 1).Hauptfach = Hauptfach
        fFach(Count - 1).SchulaufgabenDoppelt = SchulaufgabenDoppelt
    End Sub

    Public Sub Add(ByVal Fach As clsStandardFach)
        ReDim Preserve fFach(Count)

        fFach(Count - 1) = Fach
    End Sub

    ''' <summary>
    ''' File layout as written by Speichern is a version line that is ignored, the number of
    ''' subjects, then three lines per subject: name, Hauptfach, SchulaufgabenDoppelt. Subjects are
    ''' appended to those already held, and those read before an error remain.
    ''' </summary>
    Public Sub Öffnen(ByVal Datei As String, ByVal ZeigeFehler As Boolean)
        If IO.File.Exists(Datei) Then
            Dim FFile As IO.StreamReader = Nothing
            Try
                FFile = New IO.StreamReader(Datei, True)

                FFile.ReadLine()
                Dim i As Integer

                Dim Anzahl As Integer = CShort(FFile.ReadLine)
                For i = 0 To Anzahl - 1
                    Add(FFile.ReadLine, CBool(FFile.ReadLine), CBool(FFile.ReadLine))
                Next
            Catch ex As Exception
                If ZeigeFehler Then MessageBox.Show(ex.Message, "Öffnen", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                ' Closing in Finally releases the file whether parsing finishes or fails.
                If FFile IsNot Nothing Then FFile.Close()
            End Try
        End If
    End Sub

    Public Sub Öffnen()
        ' The path is built by plain concatenation, so SpeicherungsPfad must end with a separator
        ' for the file to land inside that folder.
        Dim Datei As String = SpeicherungsPfad & "Facher.std"

        Öffnen(Datei, True)
    End Sub

    Public Sub Speichern()
        Dim FFile As IO.StreamWriter = Nothing
        Try
            ' False overwrites the whole file on each save.
            FFile = New IO.StreamWriter(SpeicherungsPfad + "Facher.std", False, System.Text.Encoding.UTF8)

            FFile.WriteLine(1)

            FFile.WriteLine(Count)

            Dim i As Integer
            For i = 0 To Count - 1
                FFile.WriteLine(fFach(i).Name)
                ' Booleans are written in their text form, which CBool in Öffnen reads back.
                FFile.WriteLine(fFach(i).Hauptfach)
                FFile.WriteLine(fFach(i).SchulaufgabenDoppelt)
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Speichern", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If FFile IsNot Nothing Then FFile.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Case-insensitive linear search that returns the first match, or -1 when the name is absent
    ''' or the list is empty.
    ''' </summary>
    Public Function IndexOf(ByVal Fach As String) As Integer
        Fach = Fach.ToLower

        Dim i As Integer
        For i = 0 To Count - 1
            If fFach(i).Name.ToLower = Fach Then
                Return i
            End If
        Next

        Return -1
    End Function

    Default Public Property Item(ByVal Index As Integer) As clsStandardFach
        Get
            Return fFach(Index)
        End Get
        Set(ByVal Wert As clsStandardFach)
            fFach(Index) = Wert
        End Set
    End Property

    ''' <summary>
    ''' An unknown name makes IndexOf return -1, and the array access then throws instead of
    ''' returning Nothing.
    ''' </summary>
    Default Public Property Item(ByVal FachNam As String) As clsStandardFach
        Get
            Return fFach(IndexOf(FachNam))
        End Get
        Set(ByVal Wert As clsStandardFach)
            fFach(IndexOf(FachNam)) = Wert
        End Set
    End Property
End Class

Public Class clsStandardFach
    Public Name As String
    Public Hauptfach As Boolean
    Public SchulaufgabenDoppelt As Boolean
End Class
