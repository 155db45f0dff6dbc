Namespace Kollegstufe
''' <summary>
''' Holds one user's subjects and start year, and moves them to and from an encrypted per-user file.
''' Speichern reuses the name and password stored by Öffnen, so Öffnen must run first.
''' </summary>
Public Class clsKollegstufe
    ''' <summary>
    ''' Öffnen(Document) replaces this with a new collection, so references taken earlier still
    ''' point at the old data.
    ''' </summary>
    Public Fächer As New clsKollegFächer
    Private Benutzer, Passwort As String
    Public Anfangsjahr As Integer

    Public ReadOnly Property BenutzerName() As String
        Get
            Return Benutzer
        End Get
    End Property

    ''' <summary>
    ''' The name and password are stored before anything else, so they are set even when loading
    ''' fails. A missing file returns True and leaves Fächer as it was. Any exception returns False:
    ''' a password over 32 characters makes Substring throw, and a wrong key or broken XML also
    ''' throws.
    ''' </summary>
    Public Function Öffnen(ByVal Benutzer As String, ByVal Passwort As String) As Boolean
        Dim File As System.IO.FileStream = Nothing
        Try
            Me.Benutzer = Benutzer
            Me.Passwort = Passwort
            If System.IO.File.Exists(SpeicherungsPfad & Benutzer & ".knt") = True Then
                File = New System.IO.FileStream(SpeicherungsPfad & Benutzer & ".knt", IO.FileMode.Open)
                Dim Algorithmus As New System.Security.Cryptography.RijndaelManaged
                ' The key is the password padded to exactly 32 ASCII characters with the start of
                ' a fixed string; a 6-character password takes 26 padding characters. Speichern
                ' builds the same key and IV, so both places must change together.
                Dim CryptoService As System.Security.Cryptography.ICryptoTransform = _
                    Algorithmus.CreateDecryptor(System.Text.ASCIIEncoding.ASCII.GetBytes(Passwort & "KEY_PADDING_PLACEHOLDER_32_CHARS".Substring(0, 32 - Passwort.Length)), _
                    System.Text.ASCIIEncoding.ASCII.GetBytes("IV_PLACEHOLDER16"))
                Dim S As New System.Security.Cryptography.CryptoStream(File, CryptoService, Security.Cryptography.CryptoStreamMode.Read)
                Dim Reader As New IO.StreamReader(S, True)
                ' The first line is the version number that Speichern writes; it is read only to
                ' skip past it before the XML.
                Dim Version As String = Reader.ReadLine
                Dim xml As String = Reader.ReadToEnd
                ' Closing the reader also closes the crypto stream and the file, so the Catch only
                ' has to close File when a failure comes before this point.
                Reader.Close()
                Dim Document As New Xml.XmlDocument
                ' With no resolver, external DTDs or entities named in the decrypted text are not
                ' fetched.
                Document.XmlResolver = Nothing
                Document.LoadXml(xml)
                Öffnen(Document)
            End If
            Return True
        Catch ex As Exception
            If File IsNot Nothing Then File.Close()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Rebuilds Fächer from the layout that GetSpeicherungXML writes. A missing attribute or an
    ''' unparsable value throws and leaves Fächer partly filled.
    ''' </summary>
    Public Sub Öffnen(ByVal Document As Xml.XmlDocument)
        Fächer = New clsKollegFächer
        ' The start year comes from the document's first child node and is parsed as Short; zero
        ' or negative falls back to the current year.
        Anfangsjahr = Short.Parse(Document.ChildNodes(0).Attributes("Anfangsjahr").InnerText)
        If Anfangsjahr <= 0 Then Anfangsjahr = Now.Year
        Dim FächerXML As System.Xml.XmlNodeList = Document.SelectNodes("Kollegstufe/Fächer/Fach")
        For i = 0 To FächerXML.Count - 1
            ' Subjects are added in node order, so index i in Fächer matches node i for the
            ' assignments below. Only the first character of Wahl is kept.
            Fächer.Add(FächerXML(i).Attributes("Name").InnerText, FächerXML(i).Attributes("Wahl").InnerText.Chars(0))
            Fächer(i).Lehrer = FächerXML(i).Attributes("Lehrer").InnerText
            Fächer(i).GKS = Byte.Parse(FächerXML(i).Attributes("GKS").InnerText)
            Fächer(i).Feld = Byte.Parse(FächerXML(i).Attributes("Feld").InnerText)
            Fächer(i).EHalbjahre = FächerXML(i).Attributes("EHalbjahre").InnerText
            Dim HalbjahreXml As Xml.XmlNodeList = FächerXML(i).SelectNodes("Halbjahr")
            For j = 0 To HalbjahreXml.Count - 1
                ' Index picks one of the six slots (0 to 5) directly, so Halbjahr elements may
                ' come in any order; a value outside that range throws.
                With Fächer(i).HalbjahrNoten(Integer.Parse(HalbjahreXml(j).Attributes("Index").InnerText))
                    Dim NotenXML As Xml.XmlNodeList = HalbjahreXml(j).SelectNodes("Note")
                    For k = 0 To NotenXML.Count - 1
                        ' Add converts the stored True or False text to Boolean. The new grade
                        ' sits at position k because every slot of a freshly added subject starts
                        ' empty.
                        .Add(NotenXML(k).Attributes("IstMündlich").InnerText)
                        .Noten(k).Punkte = Short.Parse(NotenXML(k).Attributes("Punkte").InnerText)
                        .Noten(k).Beschreibung = NotenXML(k).Attributes("Beschreibung").InnerText
                        ' CDate parses with the current culture, which matches Date.ToString in
                        ' GetSpeicherungXML only under the same culture settings.
                        .Noten(k).Datum = CDate(NotenXML(k).Attributes("Datum").InnerText)
                    Next k
                End With
            Next j
        Next i
    End Sub

    ''' <summary>
    ''' Builds the tree that Öffnen reads back: a Kollegstufe root with the start year, then Fächer,
    ''' one Fach per subject, six Halbjahr elements each, and Note elements inside them.
    ''' </summary>
    Friend Function GetSpeicherungXML() As Xml.XmlDocument
        Dim Document As New Xml.XmlDocument
        Dim Element As Xml.XmlElement
        With Document.AppendChild(Document.CreateElement("Kollegstufe"))
            .Attributes.Append(Document.CreateAttribute("Anfangsjahr")).Value = Anfangsjahr.ToString
            With .AppendChild(Document.CreateElement("Fächer"))
                For i = 0 To Fächer.Count - 1
                    Element = Document.CreateElement("Fach")
                    Element.Attributes.Append(Document.CreateAttribute("Name")).Value = Fächer(i).Name
                    Element.Attributes.Append(Document.CreateAttribute("Wahl")).Value = Fächer(i).Wahl
                    Element.Attributes.Append(Document.CreateAttribute("Lehrer")).Value = Fächer(i).Lehrer
                    Element.Attributes.Append(Document.CreateAttribute("GKS")).Value = Fächer(i).GKS.ToString
                    Element.Attributes.Append(Document.CreateAttribute("Feld")).Value = Fächer(i).Feld.ToString
                    Element.Attributes.Append(Document.CreateAttribute("EHalbjahre")).Value = Fächer(i).EHalbjahre.ToString
                    .AppendChild(Element)
                    ' Every slot is written even when it has no grades, so the reader always finds
                    ' Index values 0 to 5.
                    For j = 0 To Fächer(i).HalbjahrNoten.Length - 1
                        Dim Element2 As Xml.XmlElement = Document.CreateElement("Halbjahr")
                        Element2.Attributes.Append(Document.CreateAttribute("Index")).Value = j.ToString()
                        ' ChildNodes(i) is the Fach appended just before, because Fächer gets
                        ' exactly one child per subject in loop order.
                        .ChildNodes(i).AppendChild(Element2)
                        For k = 0 To Fächer(i).HalbjahrNoten(j).Count - 1
                            With Fächer(i).HalbjahrNoten(j).Noten(k)
                                Element = Document.CreateElement("Note")
                                Element.Attributes.Append(Document.CreateAttribute("Punkte")).Value = .Punkte.ToString()
                                Element.Attributes.Append(Document.CreateAttribute("Beschreibung")).Value = .Beschreibung
                                Element.Attributes.Append(Document.CreateAttribute("Datum")).Value = .Datum.ToString
                                Element.Attributes.Append(Document.CreateAttribute("IstMündlich")).Value = .IstMündlich.ToString
                                Element2.AppendChild(Element)
                            End With
                        Next k
                    Next j
                Next i
            End With
        End With
        Return Document
    End Function

    Public Sub Speichern()
        Dim Algo As New System.Security.Cryptography.RijndaelManaged
        Dim CryptoTrans As System.Security.Cryptography.ICryptoTransform = _
            Algo.CreateEncryptor(System.Text.ASCIIEncoding.ASCII.GetBytes(Passwort & "KEY_PADDING_PLACEHOLDER_32_CHARS".Substring(0, 32 - Passwort.Length)), _
            System.Text.ASCIIEncoding.ASCII.GetBytes("IV_PLACEHOLDER16"))
        ' FileMode.Create truncates an existing file, so no old bytes remain after the new data.
        Dim File As New System.IO.FileStream(SpeicherungsPfad & Benutzer & ".knt", IO.FileMode.Create)
        Dim CS As New System.Security.Cryptography.CryptoStream(File, CryptoTrans, Security.Cryptography.CryptoStreamMode.Write)
        Dim SW As New IO.StreamWriter(CS, System.Text.Encoding.UTF8)
        SW.WriteLine(1)
        SW.WriteLine(GetSpeicherungXML.InnerXml)
        ' Closing the writer flushes through the crypto stream, which writes the final padded
        ' block; without it the file cannot be decrypted.
        SW.Close()
    End Sub


End Class
''' <summary>
''' A subject list kept in an array that grows or shrinks by one element with ReDim Preserve. It
''' also computes the total score.
''' </summary>
Public Class clsKollegFächer
    Private fFach() As clsKollegFach

    Default Public Property Item(ByVal Index As Integer) As clsKollegFach
        Get
            Return fFach(Index)
        End Get
        Set(ByVal value As clsKollegFach)
            fFach(Index) = value
        End Set
    End Property

    ''' <summary>
    ''' Builds a new list on each call with the L subjects in their current order; the list is
    ''' separate, the subjects in it are shared.
    ''' </summary>
    Public ReadOnly Property Leistungskurse() As List(Of clsKollegFach)
        Get
            Dim Liste As New List(Of clsKollegFach)
            For i = 0 To Count - 1
                If fFach(i).Wahl = "L" Then
                    Liste.Add(fFach(i))
                End If
            Next i
            Return Liste
        End Get
    End Property

    ''' <summary>
    ''' Fügt ein Fach der Liste hinzu, Note und Lehrer müssen noch festgelegt werden
    ''' </summary>
    ''' <param name="Fach"></param>
    ''' <remarks></remarks>
    Public Sub Add(ByVal Fach As String)
        ' Redimming to upper bound Count adds one element, so Count - 1 afterwards is the new last
        ' index; on an empty collection this creates one element.
        ReDim Preserve fFach(Count)
        fFach(Count - 1) = New clsKollegFach(Fach)
    End Sub

    ''' <summary>
    ''' Shifts later subjects down one place and trims the end; removing the only subject redims to
    ''' upper bound -1, an empty array, so Count becomes 0.
    ''' </summary>
    Public Sub Remove(ByVal Index As Integer)
        For i = Index To Count - 2
            fFach(i) = fFach(i + 1)
        Next
        ReDim Preserve fFach(Count - 2)
    End Sub

    Public Function GetGesamtPunkte() As GesamtPunkte
        Return GetGesamtPunkte(Now)
    End Function

    ''' <summary>
    ''' Totals points up to date Bis. Each subject gets six slot values, with missing ones
    ''' extrapolated. L, C and S subjects add fixed slots. Other subjects add their best EHalbjahre
    ''' semesters and put the rest in a shared pool, and the best pool entries fill up to 22 counted
    ''' semesters.
    ''' </summary>
    Public Function GetGesamtPunkte(ByVal Bis As Date) As GesamtPunkte
        Dim VollePunktzahlHalbjahre(Count - 1) As List(Of Short) 'Liste mit den Indexen der eingebrachten Halbjahre
        Dim LK_Block_Durchschnitt As Boolean
        Dim Facharbeit As Short = -1, EchteFacharbeit As Boolean 'Punkte der einen gezählten Facharbeit, True sobald sie eine echte Note ist
        Dim GesamtZwischenPunkte As New List(Of Short)
        Dim GesamtZwischenTexte As New List(Of String)
        Dim Gesamtpunkte As Short
        Dim GesamtAnzahlHalbjahre As Integer
        ' Rows are subjects. Columns 0 to 3 are semesters, column 4 is the slot using the 2*3 rule
        ' and column 5 the slot using the 4*1 rule, as clsKollegFach.SetzeVariable sets them up.
        Dim Halbjahrespunkte(Count - 1, 5) As Short
        For i = 0 To Count - 1
            For j = 0 To 5
                'Halbjahre, die das Fach nicht belegt, bleiben -1 und gehen in keine Hochrechnung ein
                If (fFach(i).Wahl = "A" AndAlso (j = 2 OrElse j = 3)) OrElse (fFach(i).Wahl = "B" AndAlso j < 2) Then Halbjahrespunkte(i, j) = -1 : Continue For
                Halbjahrespunkte(i, j) = fFach(i).HalbjahrNoten(j).GetDurchschnitt(Bis)
                ' A slot with no grades up to Bis becomes the integer mean of the subject's
                ' earlier slots that are not -1; earlier values 10, 12 and 11 give 33 \ 3 = 11.
                ' Slot 0 falls back to 0.
                If Halbjahrespunkte(i, j) = -1 Then
                    If j > 0 Then
                        ' Slot 4 is extrapolated only for the first L subject that needs it,
                        ' because the flag is set right after; for every other subject an empty
                        ' slot 4 stays -1.
                        If j <> 4 OrElse (fFach(i).Wahl = "L" AndAlso Not LK_Block_Durchschnitt) Then
                            Dim Ct As Short = 0
                            Halbjahrespunkte(i, j) = 0
                            For k = 0 To j - 1
                                If Halbjahrespunkte(i, k) > -1 Then
                                    Halbjahrespunkte(i, j) += Halbjahrespunkte(i, k)
                                    Ct += 1
                                End If
                            Next k
                            If Ct > 0 Then
                                Halbjahrespunkte(i, j) \= Ct
                            Else
                                Halbjahrespunkte(i, j) = 0
                            End If
                            If j = 4 Then LK_Block_Durchschnitt = True
                        End If
                        ' An extrapolated slot 5 scales the per-semester mean by 4, or by 2 for L.
                        ' L semester values already arrive doubled from GetDurchschnitt, so a mean
                        ' of 11 gives 44 either way.
                        If j = 5 Then
                            If fFach(i).Wahl <> "L" Then
                                Halbjahrespunkte(i, j) *= 4
                            Else
                                Halbjahrespunkte(i, j) *= 2
                            End If
                        End If
                    Else
                        Halbjahrespunkte(i, j) = 0
                    End If
                End If
            Next j

            VollePunktzahlHalbjahre(i) = New List(Of Short)

            Select Case fFach(i).Wahl
                Case "L"c
                    ' L semester values come doubled from GetDurchschnitt, so halving slot 3
                    ' counts that semester single while slots 0 to 2 stay doubled.
                    Halbjahrespunkte(i, 3) /= 2
                    For j = 0 To 2
                        Gesamtpunkte += Halbjahrespunkte(i, j)
                    Next j
                    Gesamtpunkte += Halbjahrespunkte(i, 3)
                    'Nur eine Facharbeit zählt: die erste echte, sonst die hochgerechnete
                    If Halbjahrespunkte(i, 4) > -1 AndAlso Not EchteFacharbeit Then
                        EchteFacharbeit = fFach(i).HalbjahrNoten(4).GetDurchschnitt(Bis) > -1
                        If EchteFacharbeit OrElse Facharbeit = -1 Then Facharbeit = Halbjahrespunkte(i, 4)
                    End If
                    Gesamtpunkte += Halbjahrespunkte(i, 5)

                Case "C"c, "S"c
                    For j = 0 To 2
                        Gesamtpunkte += Halbjahrespunkte(i, j)
                        VollePunktzahlHalbjahre(i).Add(CShort(j))
                    Next j
                    GesamtAnzahlHalbjahre += 3
                    ' Slot 3 is added here but is not recorded as a counted semester and not
                    ' counted in GesamtAnzahlHalbjahre, unlike slots 0 to 2.
                    Gesamtpunkte += Halbjahrespunkte(i, 5) + Halbjahrespunkte(i, 3)
                Case Else
                    Dim J2(3) As Short
                    Dim Indizes(3) As Short
                    For j = 0 To 3
                        J2(j) = Halbjahrespunkte(i, j)
                        Indizes(j) = CShort(j)
                    Next j
                    ' Sorts the four semester values in ascending order and moves the slot numbers
                    ' with them, so Indizes(j) still names the semester of J2(j).
                    Array.Sort(Of Short, Short)(J2, Indizes)
                    ' Takes the EHalbjahre highest values and stops at the first -1; the bounds
                    ' assume EHalbjahre is at most 4. Example: an A subject with 11, 9, -1, -1 and
                    ' EHalbjahre 1 sorts to -1, -1, 9, 11. It counts 11 for semester 0 and pools 9
                    ' (semester 1) and both -1 entries.
                    For j = 3 To 3 - fFach(i).EHalbjahre + 1 Step -1
                        If J2(j) > -1 Then
                            Gesamtpunkte += J2(j)
                            VollePunktzahlHalbjahre(i).Add(Indizes(j))
                            GesamtAnzahlHalbjahre += 1
                        Else
                            Exit For
                        End If
                    Next j
                    For j = 3 - fFach(i).EHalbjahre To 0 Step -1
                        GesamtZwischenPunkte.Add(J2(j))
                        ' Each pool entry holds subject index and semester as text like 3|1, split
                        ' again once the entry is chosen.
                        GesamtZwischenTexte.Add(i & "|" & Indizes(j))
                    Next j
            End Select
        Next i
        If Facharbeit > -1 Then Gesamtpunkte += Facharbeit
        If GesamtZwischenPunkte.Count > 0 Then
            Dim Indexe As String()
            Dim Punkte() As Short = GesamtZwischenPunkte.ToArray
            Dim Texte() As String = GesamtZwischenTexte.ToArray
            Array.Sort(Of Short, String)(Punkte, Texte)
            ' From here this local Count shadows the Count property and counts the pool entries
            ' taken.
            Dim Count As Integer = 0
            For k = Punkte.GetUpperBound(0) To 0 Step -1
                ' Takes pool entries from the highest down until 22 semesters are counted or a -1
                ' appears; with 18 already counted, at most 4 more are added.
                If Count >= 22 - GesamtAnzahlHalbjahre OrElse Punkte(k) = -1 Then
                    Exit For
                Else
                    Gesamtpunkte += Punkte(k)
                    Indexe = Texte(k).Split("|"c)
                    VollePunktzahlHalbjahre(Integer.Parse(Indexe(0))).Add(Short.Parse(Indexe(1)))
                    Count += 1
                End If
            Next k
        End If
        Dim Ergebnis As GesamtPunkte
        ' The result holds the per-subject lists of counted semesters, the total, and the full
        ' slot table, including extrapolated values, -1 entries and the halved L slot 3.
        Ergebnis.EingebrachteHalbjahre = VollePunktzahlHalbjahre
        Ergebnis.GesamtPunktzahl = Gesamtpunkte
        Ergebnis.HalbjahresLeistungen = Halbjahrespunkte
        Return Ergebnis
    End Function

    ''' <summary>
    ''' Maps points to a grade linearly: 5.666... minus Punkte/168, cut (not rounded) to one decimal
    ''' and never below 1. 504 points give 2.666..., cut to 2.6; 840 or more give 1.
    ''' </summary>
    Friend Shared Function GetAbiNote(ByVal Punkte As Short) As Single
        Dim Abi As Double = 5.666666666666667 - Punkte / 168
        If Abi < 1 Then Abi = 1 Else Abi = Int(Abi * 10) / 10
        Return Abi
    End Function

    ''' <summary>
    ''' Like the one-argument Add, but it also sets Wahl, which reaches all six grade slots.
    ''' </summary>
    Public Sub Add(ByVal Fach As String, ByVal Wahl As Char)
        ReDim Preserve fFach(Count)
        fFach(Count - 1) = New clsKollegFach(Fach, Wahl)
    End Sub

    ''' <summary>
    ''' Linear search that returns the first subject with an equal name, or -1.
    ''' </summary>
    Public Function IndexOf(ByVal Fach As String) As Integer
        For i = 0 To Count - 1
            If fFach(i).Name = Fach Then Return i
        Next
        Return -1
    End Function

    Public ReadOnly Property Count() As Integer
        Get
            If fFach Is Nothing Then Return 0 Else Return fFach.Length
        End Get
    End Property
End Class

''' <summary>
''' One subject with its name, Wahl code, teacher, byte settings and six grade slots. For subjects
''' other than L, C and S, EHalbjahre is how many semesters GetGesamtPunkte counts directly.
''' </summary>
Public Class clsKollegFach
    Public Name As String
    Private wWahl As Char '("L","C","S","A","B")
    Public Lehrer As String
    Public HalbjahrNoten(5) As clsKollegNoten
    Public GKS, Feld, EHalbjahre As Byte

    ''' <summary>
    ''' The value is copied into every slot because GetDurchschnitt doubles semester averages when
    ''' its own Wahl is L; the slots must already exist.
    ''' </summary>
    Public Property Wahl() As Char
        Get
            Return wWahl
        End Get
        Set(ByVal value As Char)
            wWahl = value
            For i = 0 To HalbjahrNoten.GetUpperBound(0)
                HalbjahrNoten(i).Wahl = wWahl
            Next i
        End Set
    End Property

    Public Sub New()
        Call SetzeVariable()
    End Sub

    ''' <summary>
    ''' Wahl keeps its default character, so GetGesamtPunkte handles this subject in its Else
    ''' branch.
    ''' </summary>
    Public Sub New(ByVal Fach As String)
        Name = Fach
        Call SetzeVariable()
    End Sub

    Public Sub New(ByVal Fach As String, ByVal Wahl As Char)
        Name = Fach
        Call SetzeVariable()
        ' This assignment comes after SetzeVariable so the setter finds all six slots.
        Me.Wahl = Wahl
    End Sub

    ''' <summary>
    ''' Slots 0 to 3 use the semester rule, slot 4 the 2*3 rule and slot 5 the 4*1 rule. Calling
    ''' this again replaces every slot, which drops its grades and the copied Wahl.
    ''' </summary>
    Public Sub SetzeVariable()
        HalbjahrNoten(0) = New clsKollegNoten(0)
        HalbjahrNoten(1) = New clsKollegNoten(0)
        HalbjahrNoten(2) = New clsKollegNoten(0)
        HalbjahrNoten(3) = New clsKollegNoten(0)
        HalbjahrNoten(4) = New clsKollegNoten(4)
        HalbjahrNoten(5) = New clsKollegNoten(5)
    End Sub
End Class

''' <summary>
''' The grades of one slot. Art picks the averaging rule; Wahl, copied from the subject, turns on
''' the L doubling.
''' </summary>
Public Class clsKollegNoten
    Private nNoten() As clsKollegNote
    Friend Art As Byte '(0: Die erste; 4: Die  2*3; 5: 4*1)
    Friend Wahl As String
    Public Sub New(ByVal Art As Byte)
        Me.Art = Art
    End Sub

    Public ReadOnly Property Count() As Integer
        Get
            If nNoten Is Nothing Then Return 0 Else Return nNoten.Length
        End Get
    End Property

    Default Public Property Noten(ByVal Index As Integer) As clsKollegNote
        Get
            Return nNoten(Index)
        End Get
        Set(ByVal value As clsKollegNote)
            nNoten(Index) = value
        End Set
    End Property

    ''' <summary>
    ''' A new grade starts with Punkte -1, so GetDurchschnitt ignores it until points are set.
    ''' </summary>
    Public Sub Add(ByVal IstMündlich As Boolean)
        ReDim Preserve nNoten(Count)
        nNoten(Count - 1) = New clsKollegNote
        nNoten(Count - 1).IstMündlich = IstMündlich
    End Sub

    ''' <summary>
    ''' Removing the last remaining grade leaves an empty array and Count 0.
    ''' </summary>
    Public Sub RemoveNote(ByVal Index As Integer)
        For i = Index To Count - 2
            nNoten(i) = nNoten(i + 1)
        Next
        ReDim Preserve nNoten(Count - 2)
    End Sub

    Public ReadOnly Property GetDurchschnitt() As Short
        Get
            Return GetDurchschnitt(Now)
        End Get
    End Property

    ''' <summary>
    ''' Uses only grades dated on or before Bis with Punkte above -1, and returns -1 if none exist;
    ''' the first loop only checks that one exists.
    ''' </summary>
    Public ReadOnly Property GetDurchschnitt(ByVal Bis As Date) As Short
        Get
            If Count > 0 Then
                For i = 0 To Count - 1
                    If nNoten(i).Datum <= Bis AndAlso nNoten(i).Punkte > -1 Then GoTo Gefunden
                Next i
                Return -1
Gefunden:
                Dim I1, I2 As Short, D1, D2 As Single, Zh As Single

                Select Case Art
                    Case 0 'Die erste: D1 Mündliche Noten, D2 Schriftliche als Liste
                        For i = 0 To Count - 1
                            If nNoten(i).Datum <= Bis AndAlso nNoten(i).Punkte > -1 Then
                                If nNoten(i).IstMündlich = False Then
                                    D2 += nNoten(i).Punkte
                                    I2 += 1
                                Else
                                    D1 += nNoten(i).Punkte
                                    I1 += 1
                                End If
                            End If
                        Next
                        ' A single written grade counts double, and several written grades are
                        ' summed, not averaged. One written 9 with oral 12 and 10 gives (18 + 11)
                        ' / 3 = 9.67, rounded to 10.
                        If I2 = 1 Then D2 *= 2 : I2 = 2
                        If I1 > 0 AndAlso I2 > 0 Then
                            Zh = (D2 + D1 / I1) / 3
                        ElseIf I1 > 0 Then
                            Zh = D1 / I1
                        ElseIf I2 > 0 Then 'Sollte eigentlich nicht vorkommen, aber VORSICHT: Desweiteren sind noch >1 Halbjahr als "A" kodiert möglich
                            ' With written grades only, D2 / 2 is the single (doubled) grade, or
                            ' half the sum of two.
                            Zh = D2 / 2
                        End If
                        ' L semester values are doubled here, which GetGesamtPunkte relies on.
                        If Wahl = "L" Then Zh *= 2
                    Case 4 'Der 2*3: D1 Mündlich, D2 Schriftlich
                        For i = 0 To Count - 1
                            If nNoten(i).Datum <= Bis AndAlso nNoten(i).Punkte > -1 Then
                                If nNoten(i).IstMündlich = False Then
                                    ' Only the first qualifying written grade and the first
                                    ' qualifying oral grade in array order count.
                                    If I2 = 0 Then D2 += nNoten(i).Punkte : I2 += 1
                                Else
                                    If I1 = 0 Then D1 += nNoten(i).Punkte : I1 += 1
                                End If
                            End If
                        Next
                        If I1 > 0 AndAlso I2 > 0 Then
                            ' Written counts three times and oral once, halved; written 10 and
                            ' oral 12 give (30 + 12) / 2 = 21. A single kind is doubled.
                            Zh = (D2 * 3 + D1) / 2
                        ElseIf I1 > 0 Then
                            Zh = D1 * 2
                        ElseIf I2 > 0 Then
                            Zh = D2 * 2
                        End If
                    Case 5 'Der 4*1: D1 Mündlich, D2 Schriftiche
                        For i = 0 To Count - 1
                            If nNoten(i).Datum <= Bis AndAlso nNoten(i).Punkte > -1 Then
                                If nNoten(i).IstMündlich = False Then
                                    If I2 = 0 Then D2 += nNoten(i).Punkte : I2 += 1
                                Else
                                    If I1 = 0 Then D1 += nNoten(i).Punkte : I1 += 1
                                End If
                            End If
                        Next
                        If I2 = 1 AndAlso I1 = 1 Then
                            ' Written counts twice and oral once, averaged and multiplied by 4;
                            ' written 9 and oral 12 give (18 + 12) / 3 * 4 = 40. A single kind is
                            ' multiplied by 4.
                            Zh = (D2 * 2 + D1) / 3 * 4
                        ElseIf I2 = 1 Then
                            Zh = D2 * 4
                        ElseIf I1 = 1 Then
                            Zh = D1 * 4
                        End If
                End Select
                ' Results below 1 become 0. Otherwise Math.Round rounds halves to the even number,
                ' so 10.5 gives 10 and 11.5 gives 12. An Art other than 0, 4 or 5 leaves Zh at 0.
                If Zh < 1 Then Zh = 0 Else Zh = Math.Round(Zh, 0)
                Return Zh
            Else
                Return -1
            End If
        End Get
    End Property
End Class

''' <summary>
''' One grade. Punkte -1 marks it as ungraded, and Datum defaults to the moment of creation, which
''' decides when GetDurchschnitt(Bis) includes it.
''' </summary>
Public Class clsKollegNote
    Public Punkte As Short = -1
    Public Datum As Date = Now
    Public Beschreibung As String = ""
    Public IstMündlich As Boolean
End Class
End Namespace
