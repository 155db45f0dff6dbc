Imports System
Imports System.Xml
Imports System.Windows.Forms
Imports System.IO
Imports System.Security
Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Keeps one user's school grades, in a tree of years, subjects and grades, together with the
''' options. It loads that data from and saves it to an encrypted per-user file, and can also import
''' it from a second XML layout. Whether the state has been written is tracked through the
''' Gespeichert property.
''' </summary>
Public Class clsSchulnoten
    ''' <summary>
    ''' Benutzer and Passwort are set by the first Öffnen overload, and Speichern reuses them for
    ''' the file name and the key. Speichern therefore depends on Öffnen having run first.
    ''' </summary>
    Public Benutzer As String
    Public Passwort As String
    Public Jahrgänge As clsJahrgänge
    Public Optionen As clsOptionen
    Private gGespeichert As Boolean
    Public Event GespeichertChange(ByVal Gespeichert As Boolean)
    ''' <summary>
    ''' The setter raises GespeichertChange only when the value really changes, so setting True
    ''' twice in a row raises the event once.
    ''' </summary>
    Public Property Gespeichert() As Boolean
        Get
            Return gGespeichert
        End Get
        Set(ByVal Value As Boolean)
            If gGespeichert <> Value Then
                gGespeichert = Value
                RaiseEvent GespeichertChange(gGespeichert)
            End If
        End Set
    End Property
    Sub New()
        Me.Optionen = New clsOptionen
        Me.Jahrgänge = New clsJahrgänge
    End Sub
    ''' <summary>
    ''' Returns True both when the user's file was loaded and when no file exists yet; in the second
    ''' case the current data is left as it is. Any exception while reading, decrypting or parsing
    ''' returns False. Benutzer and Passwort have already been replaced by then.
    ''' </summary>
    Public Function Öffnen(ByVal Benutzer As String, ByVal Passwort As String) As Boolean
        Dim File As FileStream = Nothing
        Try
            Me.Benutzer = Benutzer
            Me.Passwort = Passwort
            If System.IO.File.Exists(SpeicherungsPfad & Benutzer & ".snt") Then
                File = New FileStream(SpeicherungsPfad & Benutzer & ".snt", FileMode.Open)
                Dim Rijndael As RijndaelManaged = New RijndaelManaged
                ' The key is the password followed by enough characters of a fixed padding string
                ' to make 32 ASCII characters, giving a 256-bit key; the IV is a fixed 16-byte
                ' string. A 5-character password takes the first 27 padding characters. A password
                ' longer than 32 characters makes Substring throw, which ends in False here.
                Dim Entschlüsseler As ICryptoTransform = Rijndael.CreateDecryptor(Encoding.ASCII.GetBytes(Passwort + "KEY_PADDING_PLACEHOLDER_32_CHARS".Substring(0, 32 - Passwort.Length)), Encoding.ASCII.GetBytes("IV_PLACEHOLDER16"))
                Dim Neuer_Stream As CryptoStream = New CryptoStream(File, Entschlüsseler, CryptoStreamMode.Read)
                Dim Leser As StreamReader = New StreamReader(Neuer_Stream, True)
                ' The first line is the format marker that Speichern writes; it is read only to
                ' skip it.
                Dim CryptoVersion As String = Leser.ReadLine()
                Dim V2File As String = Leser.ReadToEnd
                Leser.Close()
                Dim D As New XmlDocument
                ' With no resolver, loading the XML fetches no external DTDs or entities.
                D.XmlResolver = Nothing
                D.LoadXml(V2File)
                Me.Öffnen(D)
                Me.Gespeichert = True
            End If
            Return True
        Catch ex As Exception
            ' On the success path Leser.Close has already closed the whole stream chain. Here the
            ' file only needs closing when an exception came first.
            If File Is Nothing = False Then
                File.Close()
            End If
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Expects the layout that SpeichernXMLDocument writes: a root element holding a Jahrgänge
    ''' element and then an Optionen element. Each year contains subject elements, and each subject
    ''' holds a Mündliche element plus, for main subjects only, a Schulaufgaben element. Missing
    ''' nodes or attributes throw. All years and options are replaced.
    ''' </summary>
    Public Sub Öffnen(ByVal Document As XmlDocument)
        Dim I1 As Int32
        Dim I2 As Int32
        Dim I3 As Int32
        Dim I4 As Int32
        Me.Jahrgänge = New clsJahrgänge
        Me.Optionen = New clsOptionen
        ' Jahrgänge.Add inserts in year order, while the indexer below is used with the XML
        ' position I1. This only lines up when the years are stored ascending and without
        ' duplicates, which is how SpeichernXMLDocument writes them.
        For I1 = 0 To Document.ChildNodes(0).ChildNodes(0).ChildNodes.Count - 1
            Dim Jahrgang As XmlNode = Document.ChildNodes(0).ChildNodes(0).ChildNodes(I1)
            Jahrgänge.Add(Short.Parse(Jahrgang.Attributes("Jahr").Value), Jahrgang.Attributes("Beschreibung").Value)
            For I2 = 0 To Jahrgang.ChildNodes.Count - 1
                Dim Fach As XmlNode = Jahrgang.ChildNodes(I2)
                ' CBool accepts the "True"/"False" text produced by Boolean.ToString on save. The
                ' indexer with I2 relies on subject names in one year being unique, ignoring case.
                Me.Jahrgänge(I1).Fächer.Add(Fach.Attributes("Name").Value, CBool(Fach.Attributes("Hauptfach").Value), CBool(Fach.Attributes("SchulaufgabenDoppelt").Value))
                Me.Jahrgänge(I1).Fächer(I2).Lehrer = Fach.Attributes("Lehrer").Value
                Me.Jahrgänge(I1).Fächer(I2).Zwischenzeugnis = CByte(Fach.Attributes("Zwischenzeugnis").Value)
                Me.Jahrgänge(I1).Fächer(I2).Jahreszeugnis = CByte(Fach.Attributes("Jahreszeugnis").Value)
                ' ChildNodes(0) of a subject is its Mündliche container.
                For I3 = 0 To Fach.ChildNodes(0).ChildNodes.Count - 1
                    Dim mündlicheNote As XmlNode = Fach.ChildNodes(0).ChildNodes(I3)
                    Me.Jahrgänge(I1).Fächer(I2).MündlicheNoten.Add(CSng(mündlicheNote.Attributes("Note").Value), CSng(mündlicheNote.Attributes("Durchschnitt").Value), mündlicheNote.Attributes("Beschreibung").Value, CDate(mündlicheNote.Attributes("Datum").Value))
                Next
                ' The second child, the Schulaufgaben container, exists only for main subjects, so
                ' it is read only when Hauptfach is True.
                If Me.Jahrgänge(I1).Fächer(I2).Hauptfach = True Then
                    For I4 = 0 To Fach.ChildNodes(1).ChildNodes.Count - 1
                        Dim schulaufgabenNote As XmlNode = Fach.ChildNodes(1).ChildNodes(I4)
                        Me.Jahrgänge(I1).Fächer(I2).SchulaufgabenNoten.Add(CSng(schulaufgabenNote.Attributes("Note").Value), CSng(schulaufgabenNote.Attributes("Durchschnitt").Value), schulaufgabenNote.Attributes("Beschreibung").Value, CDate(schulaufgabenNote.Attributes("Datum").Value))
                    Next
                End If
            Next
        Next
        ' NächsteSchCount is optional; when it is absent, the default from the fresh clsOptionen
        ' stays.
        If Document.ChildNodes(0).ChildNodes(1).Attributes("NächsteSchCount") Is Nothing = False Then
            Me.Optionen.NächsteSchCount = Int32.Parse(Document.ChildNodes(0).ChildNodes(1).Attributes("NächsteSchCount").Value)
        End If
        Me.Gespeichert = True
    End Sub
    ''' <summary>
    ''' Overwrites the user's file with a format-marker line followed by the XML of the current
    ''' data, encrypted with the key derived from Passwort. Benutzer and Passwort must be set.
    ''' </summary>
    Public Sub Speichern()
        Dim Rijndael As RijndaelManaged = New RijndaelManaged
        ' The key is derived exactly as when opening, so only the same password decrypts the file.
        ' Here a password longer than 32 characters throws to the caller.
        Dim Verschlüsseler As ICryptoTransform = Rijndael.CreateEncryptor(Encoding.ASCII.GetBytes(Me.Passwort + "KEY_PADDING_PLACEHOLDER_32_CHARS".Substring(0, 32 - Me.Passwort.Length)), Encoding.ASCII.GetBytes("IV_PLACEHOLDER16"))
        Dim File As FileStream = New FileStream(SpeicherungsPfad & Me.Benutzer & ".snt", FileMode.Create)
        Dim Neuer_Stream As CryptoStream = New CryptoStream(File, Verschlüsseler, CryptoStreamMode.Write)
        Dim Schreibe As StreamWriter = New StreamWriter(Neuer_Stream, System.Text.Encoding.UTF8)
        ' Writes the marker line that Öffnen skips.
        Schreibe.WriteLine(1)
        Schreibe.WriteLine(SpeichernXMLDocument.InnerXml)
        ' Closing the writer also closes the CryptoStream, which writes the final padded block;
        ' without it the file cannot be decrypted.
        Schreibe.Close()
        Me.Gespeichert = True
    End Sub
    Public Function SpeichernXMLDocument() As XmlDocument
        Dim I1 As Int32
        Dim I2 As Int32
        Dim I3 As Int32
        Dim I4 As Int32
        Dim XDoc As New XmlDocument
        Dim Knoten As XmlElement
        ' Optionen is appended only after the loop, so Noten.ChildNodes(0) below is always the
        ' Jahrgänge element, and ChildNodes(I1) is the year just appended.
        Dim Noten As XmlElement = XDoc.CreateElement("Schulnoten") : XDoc.AppendChild(Noten)
        Knoten = XDoc.CreateElement("Jahrgänge") : Noten.AppendChild(Knoten)
        For I1 = 0 To Me.Jahrgänge.Count - 1
            Knoten = XDoc.CreateElement("Jahrgang")
            Dim A As XmlAttribute = XDoc.CreateAttribute("Jahr") : A.Value = Me.Jahrgänge(I1).Jahrgang.ToString : Knoten.Attributes.Append(A)
            A = XDoc.CreateAttribute("Beschreibung") : A.Value = Me.Jahrgänge(I1).Beschreibung : Knoten.Attributes.Append(A)
            Noten.ChildNodes(0).AppendChild(Knoten)
            For I2 = 0 To Me.Jahrgänge(I1).Fächer.Count - 1
                Knoten = XDoc.CreateElement("Fach")
                A = XDoc.CreateAttribute("Name") : A.Value = Me.Jahrgänge(I1).Fächer(I2).Name : Knoten.Attributes.Append(A)
                A = XDoc.CreateAttribute("Lehrer") : A.Value = Me.Jahrgänge(I1).Fächer(I2).Lehrer : Knoten.Attributes.Append(A)
                A = XDoc.CreateAttribute("Zwischenzeugnis") : A.Value = Me.Jahrgänge(I1).Fächer(I2).Zwischenzeugnis.ToString : Knoten.Attributes.Append(A)
                A = XDoc.CreateAttribute("Jahreszeugnis") : A.Value = Me.Jahrgänge(I1).Fächer(I2).Jahreszeugnis.ToString : Knoten.Attributes.Append(A)
                A = XDoc.CreateAttribute("Hauptfach") : A.Value = Me.Jahrgänge(I1).Fächer(I2).Hauptfach.ToString : Knoten.Attributes.Append(A)
                A = XDoc.CreateAttribute("SchulaufgabenDoppelt") : A.Value = Me.Jahrgänge(I1).Fächer(I2).SchulaufgabenDoppelt.ToString : Knoten.Attributes.Append(A)
                Noten.ChildNodes(0).ChildNodes(I1).AppendChild(Knoten)
                ' The Mündliche container is always created first, even when empty, so the reader
                ' can find it at child index 0.
                Noten.ChildNodes(0).ChildNodes(I1).ChildNodes(I2).AppendChild(XDoc.CreateElement("Mündliche"))
                For I3 = 0 To Me.Jahrgänge(I1).Fächer(I2).MündlicheNoten.Count - 1
                    Knoten = XDoc.CreateElement("Note")
                    A = XDoc.CreateAttribute("Note") : A.Value = Me.Jahrgänge(I1).Fächer(I2).MündlicheNoten(I3).Note.ToString : Knoten.Attributes.Append(A)
                    A = XDoc.CreateAttribute("Durchschnitt") : A.Value = Me.Jahrgänge(I1).Fächer(I2).MündlicheNoten(I3).Durchschnitt.ToString : Knoten.Attributes.Append(A)
                    A = XDoc.CreateAttribute("Beschreibung") : A.Value = Me.Jahrgänge(I1).Fächer(I2).MündlicheNoten(I3).Beschreibung : Knoten.Attributes.Append(A)
                    ' Dates and Singles are written with the current culture's ToString, and
                    ' Öffnen parses them back with CDate and CSng in the culture then in effect.
                    A = XDoc.CreateAttribute("Datum") : A.Value = Me.Jahrgänge(I1).Fächer(I2).MündlicheNoten(I3).Datum.ToString : Knoten.Attributes.Append(A)
                    Noten.ChildNodes(0).ChildNodes(I1).ChildNodes(I2).ChildNodes(0).AppendChild(Knoten)
                Next
                ' Only main subjects get a Schulaufgaben container at child index 1, matching the
                ' check in Öffnen.
                If Me.Jahrgänge(I1).Fächer(I2).Hauptfach = True Then
                    Noten.ChildNodes(0).ChildNodes(I1).ChildNodes(I2).AppendChild(XDoc.CreateElement("Schulaufgaben"))
                    For I4 = 0 To Me.Jahrgänge(I1).Fächer(I2).SchulaufgabenNoten.Count - 1
                        Knoten = XDoc.CreateElement("Note")
                        A = XDoc.CreateAttribute("Note") : A.Value = Me.Jahrgänge(I1).Fächer(I2).SchulaufgabenNoten(I4).Note.ToString : Knoten.Attributes.Append(A)
                        A = XDoc.CreateAttribute("Durchschnitt") : A.Value = Me.Jahrgänge(I1).Fächer(I2).SchulaufgabenNoten(I4).Durchschnitt.ToString : Knoten.Attributes.Append(A)
                        A = XDoc.CreateAttribute("Beschreibung") : A.Value = Me.Jahrgänge(I1).Fächer(I2).SchulaufgabenNoten(I4).Beschreibung : Knoten.Attributes.Append(A)
                        A = XDoc.CreateAttribute("Datum") : A.Value = Me.Jahrgänge(I1).Fächer(I2).SchulaufgabenNoten(I4).Datum.ToString : Knoten.Attributes.Append(A)
                        Noten.ChildNodes(0).ChildNodes(I1).ChildNodes(I2).ChildNodes(1).AppendChild(Knoten)
                    Next
                End If
            Next
        Next
        Knoten = XDoc.CreateElement("Optionen") : Noten.AppendChild(Knoten)
        Dim At As XmlAttribute = XDoc.CreateAttribute("NächsteSchCount") : At.Value = Me.Optionen.NächsteSchCount.ToString : Knoten.Attributes.Append(At)
        Return XDoc
    End Function
    ''' <summary>
    ''' Reads a second XML layout. A Speicherungen element holds year elements carrying a Jahr
    ''' attribute. Subject elements are named after the subject, and grade elements are named by one
    ''' character followed by the date. The reader is moved by a fixed sequence of Read calls, so
    ''' the layout must match exactly. Descriptions and teachers are not imported, and the options
    ''' stay unchanged.
    ''' </summary>
    Public Sub Importieren(ByVal XML As String)
        ' The years are cleared before parsing, so a failure part-way leaves only what was read so
        ' far.
        Me.Jahrgänge = New clsJahrgänge
        Try
            Dim I1 As Int32
            Dim I2 As Int32
            Dim I3 As Int32
            Dim String_Reader As StringReader = New StringReader(XML)
            Dim XMLReader As XmlTextReader = New XmlTextReader(String_Reader)
            XMLReader.XmlResolver = Nothing
            ' Skipping whitespace makes every Read land on an element or end element, which the
            ' fixed Read counts below depend on.
            XMLReader.WhitespaceHandling = WhitespaceHandling.None
            While XMLReader.Read
                If XMLReader.NodeType = XmlNodeType.Element Then
                    Select Case XMLReader.Name
                        Case "Speicherungen"
                            ' The two Reads step from Speicherungen past one further node to the
                            ' first year element.
                            XMLReader.Read()
                            XMLReader.Read()
                            I1 = 0
                            ' Years are read until the end element that closes their container is
                            ' reached.
                            While XMLReader.NodeType <> XmlNodeType.EndElement
                                XMLReader.MoveToAttribute("Jahr")
                                ' Add returns the sorted position of the year, so I1 is taken from
                                ' its result rather than counted.
                                I1 = Me.Jahrgänge.Add(Int16.Parse(XMLReader.Value), "")
                                XMLReader.Read()
                                I2 = 0
                                While XMLReader.NodeType <> XmlNodeType.EndElement
                                    ' The element name becomes the subject name; a name already
                                    ' present in the year, ignoring case, returns the existing
                                    ' subject.
                                    I2 = Me.Jahrgänge(I1).Fächer.Add(XMLReader.Name, False, False)
                                    XMLReader.MoveToAttribute("Hauptfach")
                                    Me.Jahrgänge(I1).Fächer(I2).Hauptfach = CBool(XMLReader.Value)
                                    XMLReader.MoveToAttribute("Doppelt")
                                    Me.Jahrgänge(I1).Fächer(I2).SchulaufgabenDoppelt = CBool(XMLReader.Value)
                                    ' Certificate grades are optional attributes; MoveToAttribute
                                    ' returns False when one is absent, and the grade then stays
                                    ' 0.
                                    If XMLReader.MoveToAttribute("ZZNote") = True Then Me.Jahrgänge(I1).Fächer(I2).Zwischenzeugnis = CByte(XMLReader.Value)
                                    If XMLReader.MoveToAttribute("JZNote") = True Then Me.Jahrgänge(I1).Fächer(I2).Jahreszeugnis = CByte(XMLReader.Value)
                                    ' After an attribute, the first Read moves into the subject's
                                    ' content and the second moves onto the first oral grade.
                                    XMLReader.Read()
                                    XMLReader.Read()
                                    I3 = 0
                                    While XMLReader.NodeType <> XmlNodeType.EndElement
                                        ' The grade is added with placeholder values and then
                                        ' filled from the element's name and attributes.
                                        I3 = Me.Jahrgänge(I1).Fächer(I2).MündlicheNoten.Add(0, 0, "", Now())
                                        ' The date comes from the element name without its first
                                        ' character, parsed in the current culture.
                                        Me.Jahrgänge(I1).Fächer(I2).MündlicheNoten(I3).Datum = CDate(XMLReader.Name.Substring(1))
                                        XMLReader.MoveToAttribute("Beschreibung")
                                        Me.Jahrgänge(I1).Fächer(I2).MündlicheNoten(I3).Beschreibung = XMLReader.Value
                                        XMLReader.MoveToAttribute("Note")
                                        Me.Jahrgänge(I1).Fächer(I2).MündlicheNoten(I3).Note = CSng(XMLReader.Value)
                                        XMLReader.MoveToAttribute("Durchschnitt")
                                        Me.Jahrgänge(I1).Fächer(I2).MündlicheNoten(I3).Durchschnitt = CSng(XMLReader.Value)
                                        XMLReader.Read()
                                        I3 = I3 + 1
                                    End While
                                    ' Only main subjects have a second container, holding the
                                    ' written-exam grades, after the oral ones.
                                    If Me.Jahrgänge(I1).Fächer(I2).Hauptfach = True Then
                                        XMLReader.Read()
                                        XMLReader.Read()
                                        I3 = 0
                                        While XMLReader.NodeType <> XmlNodeType.EndElement
                                            I3 = Me.Jahrgänge(I1).Fächer(I2).SchulaufgabenNoten.Add(0, 0, "", Now())
                                            Me.Jahrgänge(I1).Fächer(I2).SchulaufgabenNoten(I3).Datum = CDate(XMLReader.Name.Substring(1))
                                            XMLReader.MoveToAttribute("Beschreibung")
                                            Me.Jahrgänge(I1).Fächer(I2).SchulaufgabenNoten(I3).Beschreibung = XMLReader.Value
                                            XMLReader.MoveToAttribute("Note")
                                            Me.Jahrgänge(I1).Fächer(I2).SchulaufgabenNoten(I3).Note = CSng(XMLReader.Value)
                                            XMLReader.MoveToAttribute("Durchschnitt")
                                            Me.Jahrgänge(I1).Fächer(I2).SchulaufgabenNoten(I3).Durchschnitt = CSng(XMLReader.Value)
                                            XMLReader.Read()
                                            I3 = I3 + 1
                                        End While
                                    End If
                                    ' These Reads step past the closing tags to the next subject
                                    ' or to the end of the year.
                                    XMLReader.Read()
                                    XMLReader.Read()
                                    I2 = I2 + 1
                                End While
                                XMLReader.Read()
                                I1 = I1 + 1
                            End While
                    End Select
                End If
            End While
            XMLReader.Close()
            ' Imported data is not in the user's file yet, so it is marked as unsaved.
            Me.Gespeichert = False
        Catch ex As Exception
            ' On any error the message is shown and End stops the whole application.
            MessageBox.Show("Fehler: " & ex.Message, "Importieren", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            End
        End Try
    End Sub
End Class
''' <summary>
''' Keeps years in an array sorted by year and unique by year; an empty collection has a Nothing
''' array.
''' </summary>
Public Class clsJahrgänge
    Private jJahrgang() As clsJahrgang
    ''' <summary>
    ''' The argument is a position in the sorted array, not a year; IndexOf maps a year to its
    ''' position.
    ''' </summary>
    Default Public Property Item(ByVal Jahr As Int32) As clsJahrgang
        Get
            Return jJahrgang(Jahr)
        End Get
        Set(ByVal Value As clsJahrgang)
            jJahrgang(Jahr) = Value
        End Set
    End Property
    Public ReadOnly Property Count() As Int32
        Get
            If jJahrgang Is Nothing = True Then
                Return 0
            Else
                Return jJahrgang.Length
            End If
        End Get
    End Property
    ''' <summary>
    ''' Returns the position of the year, inserting it in sorted order when new. Years above 9999
    ''' are not added, and the function then returns 0.
    ''' </summary>
    Public Function Add(ByVal Jahr As Int32, ByVal Beschreibung As String) As Int32
        Dim I1 As Int32
        If Jahr > 9999 Then Exit Function
        If Me.IndexOf(Jahr) = -1 Then
            Dim ÜbernehmenIndex As Int32
            ' The array grows by one, and the new last slot gets a clsJahrgang whose default
            ' Jahrgang of 10000 exceeds any accepted year. The search below therefore always finds
            ' a slot.
            ReDim Preserve jJahrgang(Me.Count)
            jJahrgang(Me.Count - 1) = New clsJahrgang
            ' For years 2005 and 2007 plus a new 2006, the search stops at index 1 because 2007 >
            ' 2006. The shift then moves 2007 to index 2, and 2006 is placed at index 1.
            For I1 = 0 To Me.Count - 1
                If jJahrgang(I1).Jahrgang > Jahr Then ÜbernehmenIndex = I1 : Exit For
            Next
            For I1 = Me.Count - 1 To ÜbernehmenIndex + 1 Step -1
                jJahrgang(I1) = jJahrgang(I1 - 1)
            Next
            jJahrgang(ÜbernehmenIndex) = New clsJahrgang
            jJahrgang(ÜbernehmenIndex).Jahrgang = Jahr
            jJahrgang(ÜbernehmenIndex).Beschreibung = Beschreibung
            Return ÜbernehmenIndex
        Else
            ' For a duplicate year, the existing entry is returned unchanged, and its description
            ' is not updated.
            Return Me.IndexOf(Jahr)
        End If
    End Function
    Public Function IndexOf(ByVal Jahr As Int32) As Int32
        Dim I As Int32
        For I = 0 To Me.Count - 1
            If jJahrgang(I).Jahrgang = Jahr Then Return I
        Next
        Return -1
    End Function
End Class
Public Class clsJahrgang
    ''' <summary>
    ''' 10000 lies above the highest year Add accepts, which the sorted insert relies on.
    ''' </summary>
    Public Jahrgang As Int32 = 10000
    Private bBeschreibung As String
    Public Fächer As New clsFächer
    Public Property Beschreibung() As String
        Get
            Return bBeschreibung
        End Get
        Set(ByVal Value As String)
            If bBeschreibung <> Value Then
                bBeschreibung = Value
            End If
        End Set
    End Property
End Class
''' <summary>
''' Keeps subjects in insertion order and unique by name, ignoring case.
''' </summary>
Public Class clsFächer
    Private fFach() As clsFach
    Default Public Property Item(ByVal FachIndex As Int32) As clsFach
        Get
            Return fFach(FachIndex)
        End Get
        Set(ByVal Value As clsFach)
            fFach(FachIndex) = Value
        End Set
    End Property
    Public ReadOnly Property Count() As Int32
        Get
            If fFach Is Nothing = True Then
                Return 0
            Else
                Return fFach.Length
            End If
        End Get
    End Property
    ''' <summary>
    ''' A new subject is appended; for a name already present, the existing index is returned and
    ''' Hauptfach and SchulaufgabenDoppelt are left unchanged.
    ''' </summary>
    Public Function Add(ByVal Fach As String, ByVal Hauptfach As Boolean, ByVal SchulaufgabenDoppelt As Boolean) As Int32
        If Me.IndexOf(Fach) = -1 Then
            ReDim Preserve fFach(Me.Count)
            fFach(Me.Count - 1) = New clsFach
            fFach(Me.Count - 1).Name = Fach
            fFach(Me.Count - 1).Hauptfach = Hauptfach
            fFach(Me.Count - 1).SchulaufgabenDoppelt = SchulaufgabenDoppelt
            Return Me.Count - 1
        Else
            Return Me.IndexOf(Fach)
        End If
    End Function
    ''' <summary>
    ''' Stores the given clsFach object itself; when a subject of that name already exists, the
    ''' passed object is not stored.
    ''' </summary>
    Public Function Add(ByVal Fach As clsFach) As Int32
        If Me.IndexOf(Fach.Name) = -1 Then
            ReDim Preserve fFach(Me.Count)
            fFach(Me.Count - 1) = Fach
            Return Me.Count - 1
        Else
            Return Me.IndexOf(Fach.Name)
        End If
    End Function
    ''' <summary>
    ''' Both sides are lowered, so "Mathe" and "mathe" count as the same subject.
    ''' </summary>
    Public Function IndexOf(ByVal Fach As String) As Int32
        Dim I As Int32
        Fach = Fach.ToLower
        For I = 0 To Me.Count - 1
            If fFach(I).Name.ToLower = Fach Then Return I
        Next
        Return -1
    End Function
    ''' <summary>
    ''' Averages the subject averages, skipping subjects whose average is 0, that is, subjects
    ''' without grades. Averages 2.0, 3.0 and 0 give (2.0 + 3.0) / 2 = 2.5.
    ''' </summary>
    Public Function GetDurchschnitt() As Single
        Dim Zahl As Int32
        Dim D As Single
        Dim ND As Single = 0
        Dim F As clsFach
        If fFach Is Nothing = True Then Return 0
        For Each F In fFach
            D = F.GetDurchschnitt
            If D <> 0 Then
                ND += D
                Zahl += 1
            End If
        Next
        If Zahl > 0 Then
            Return ND / Zahl
        Else
            Return 0
        End If
    End Function
    ''' <summary>
    ''' Sums, over all subjects, the count of oral and written grades equal to Note.
    ''' </summary>
    Public Function GetNotenZahl(ByVal Note As Byte) As Int32
        Dim I As Int32
        Dim NZahl As Int32 = 0
        For I = 0 To Me.Count - 1
            NZahl += fFach(I).GetNotenZahl(Note)
        Next
        Return NZahl
    End Function
    ''' <summary>
    ''' Out-of-range indexes are ignored. Later subjects shift down one place, and the array is cut
    ''' to Count - 1 elements. Removing the last subject leaves an empty array rather than Nothing.
    ''' </summary>
    Public Sub Remove(ByVal Index As Int32)
        Dim I As Int32
        If Index < 0 Then Exit Sub
        If Index > Me.Count - 1 Then Exit Sub
        For I = Index To Me.Count - 2
            fFach(I) = fFach(I + 1)
        Next
        ReDim Preserve fFach(Me.Count - 2)
    End Sub
End Class
''' <summary>
''' One subject: certificate grades, teacher, a main-subject flag and two grade lists. The
''' written-exam list is only saved and loaded when Hauptfach is True.
''' </summary>
Public Class clsFach
    Public Sub New()
        Me.MündlicheNoten = New clsNoten
        Me.SchulaufgabenNoten = New clsNoten
    End Sub
    Private nName As String
    Private zZwischenzeugnis As Byte
    Private jJahreszeugnis As Byte
    Private lLehrer As String
    Private hHauptfach As Boolean
    Private sSchulaufgabenDoppelt As Boolean
    Public MündlicheNoten As clsNoten
    Public SchulaufgabenNoten As clsNoten
    Public Property Name() As String
        Get
            Return nName
        End Get
        Set(ByVal Value As String)
            If nName <> Value Then
                nName = Value
            End If
        End Set
    End Property
    Public Property Zwischenzeugnis() As Byte
        Get
            Return zZwischenzeugnis
        End Get
        Set(ByVal Value As Byte)
            If zZwischenzeugnis <> Value Then
                zZwischenzeugnis = Value
            End If
        End Set
    End Property
    Public Property Jahreszeugnis() As Byte
        Get
            Return jJahreszeugnis
        End Get
        Set(ByVal Value As Byte)
            If jJahreszeugnis <> Value Then
                jJahreszeugnis = Value
            End If
        End Set
    End Property
    Public Property Lehrer() As String
        Get
            Return lLehrer
        End Get
        Set(ByVal Value As String)
            If lLehrer <> Value Then
                lLehrer = Value
            End If
        End Set
    End Property
    Public Property Hauptfach() As Boolean
        Get
            Return hHauptfach
        End Get
        Set(ByVal Value As Boolean)
            If hHauptfach <> Value Then
                hHauptfach = Value
            End If
        End Set
    End Property
    Public Property SchulaufgabenDoppelt() As Boolean
        Get
            Return sSchulaufgabenDoppelt
        End Get
        Set(ByVal Value As Boolean)
            If sSchulaufgabenDoppelt <> Value Then
                sSchulaufgabenDoppelt = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' The oral average counts once and the written-exam average once, or twice with
    ''' SchulaufgabenDoppelt; a list with no nonzero grades is left out. With oral 2.0 and exams 3.0
    ''' doubled: (2.0 + 2 * 3.0) / 3 ≈ 2.67; without doubling: 2.5. Each list's average weighs the
    ''' same regardless of how many grades it holds.
    ''' </summary>
    Public Function GetDurchschnitt() As Single
        Dim MDurchschnitt As Single
        Dim SDurchschnitt As Single
        Dim Durchschnitt As Single = 0
        Dim Zahl As Int32
        MDurchschnitt = Me.MündlicheNoten.GetDurchschnitt
        If MDurchschnitt <> 0 Then
            Durchschnitt += MDurchschnitt
            Zahl = 1
        End If
        SDurchschnitt = Me.SchulaufgabenNoten.GetDurchschnitt
        If SDurchschnitt <> 0 Then
            If Me.SchulaufgabenDoppelt = True Then
                Zahl += 2
                Durchschnitt += 2 * SDurchschnitt
            Else
                Durchschnitt += SDurchschnitt
                Zahl += 1
            End If
        End If
        If Zahl > 0 Then
            Return Durchschnitt / Zahl
        Else
            Return 0
        End If
    End Function
    Public Function GetNotenZahl(ByVal Note As Byte) As Int32
        Dim NotenZahl As Int32 = 0
        NotenZahl += Me.MündlicheNoten.GetNotenZahl(Note)
        NotenZahl += Me.SchulaufgabenNoten.GetNotenZahl(Note)
        Return NotenZahl
    End Function
End Class
''' <summary>
''' Keeps grades in insertion order; duplicates are allowed.
''' </summary>
Public Class clsNoten
    Private nNote() As clsNote
    Default Public Property Item(ByVal NotenIndex As Int32) As clsNote
        Get
            Return nNote(NotenIndex)
        End Get
        Set(ByVal Value As clsNote)
            nNote(NotenIndex) = Value
        End Set
    End Property
    Public Function Add(ByVal Note As Single, ByVal Durchschnitt As Single, ByVal Beschreibung As String, ByVal Datum As Date) As Int32
        ReDim Preserve nNote(Me.Count)
        nNote(Me.Count - 1) = New clsNote
        nNote(Me.Count - 1).Note = Note
        nNote(Me.Count - 1).Beschreibung = Beschreibung
        nNote(Me.Count - 1).Durchschnitt = Durchschnitt
        nNote(Me.Count - 1).Datum = Datum
        Return Me.Count - 1
    End Function
    Public ReadOnly Property Count() As Int32
        Get
            If nNote Is Nothing = True Then
                Return 0
            Else
                Return nNote.Length
            End If
        End Get
    End Property
    ''' <summary>
    ''' Plain mean of the nonzero grades, so a 0 stands for "no grade". Grades 1, 0, 3 give 2.0; a
    ''' list with no nonzero grade gives 0.
    ''' </summary>
    Public Function GetDurchschnitt() As Single
        Dim I As Int32
        Dim Durchschnitt As Single = 0
        Dim Zahl As Int32
        Dim N As Single
        For I = 0 To Me.Count - 1
            N = nNote(I).Note
            If N <> 0 Then
                Durchschnitt += N
                Zahl += 1
            End If
        Next
        If Zahl > 0 Then
            Return Durchschnitt / Zahl
        Else
            Return 0
        End If
    End Function
    Public Function GetNotenZahl(ByVal Note As Byte) As Int32
        Dim I As Int32
        Dim NZahl As Int32 = 0
        Dim N As Single
        For I = 0 To Me.Count - 1
            N = nNote(I).Note
            ' Only exact matches count, so a grade such as 2.5 never matches a whole-number Note.
            If N = Note Then NZahl += 1
        Next
        Return NZahl
    End Function
    ''' <summary>
    ''' Same removal scheme as clsFächer.Remove: indexes out of range are ignored, and the array
    ''' shrinks by one.
    ''' </summary>
    Public Sub Remove(ByVal Index As Int32)
        Dim I As Int32
        If Index < 0 Then Exit Sub
        If Index > Me.Count - 1 Then Exit Sub
        For I = Index To Me.Count - 2
            nNote(I) = nNote(I + 1)
        Next
        ReDim Preserve nNote(Me.Count - 2)
    End Sub
End Class
Public Class clsNote
    Private nNote As Single
    Private dDurchschnitt As Single
    Private bBeschreibung As String
    Private dDatum As Date
    Public Property Note() As Single
        Get
            Return nNote
        End Get
        Set(ByVal Value As Single)
            If nNote <> Value Then
                ' Negative values are stored as their absolute value, so setting -2 stores 2.
                If Value < 0 Then Value *= -1
                nNote = Value
            End If
        End Set
    End Property
    Public Property Durchschnitt() As Single
        Get
            Return dDurchschnitt
        End Get
        Set(ByVal Value As Single)
            If dDurchschnitt <> Value Then
                If Value < 0 Then Value *= -1
                dDurchschnitt = Value
            End If
        End Set
    End Property
    Public Property Beschreibung() As String
        Get
            Return bBeschreibung
        End Get
        Set(ByVal Value As String)
            If bBeschreibung <> Value Then
                bBeschreibung = Value
            End If
        End Set
    End Property
    Public Property Datum() As Date
        Get
            Return dDatum
        End Get
        Set(ByVal Value As Date)
            If dDatum <> Value Then
                dDatum = Value
            End If
        End Set
    End Property
End Class
''' <summary>
''' Holds settings saved with the grades; NächsteSchCount starts at 3 and keeps that value when a
''' loaded file does not contain it.
''' </summary>
Public Class clsOptionen
    Private nNächsteSchCount As Int32 = 3
    Public Property NächsteSchCount() As Int32
        Get
            Return nNächsteSchCount
        End Get
        Set(ByVal Value As Int32)
            If nNächsteSchCount <> Value Then
                nNächsteSchCount = Value
            End If
        End Set
    End Property
End Class
