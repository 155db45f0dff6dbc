Option Strict On
Option Explicit On

''' <summary>
''' Vergleichsklasse für die ListViews
''' </summary>
''' <remarks></remarks>
Friend Class ListViewItemComparer
    Implements IComparer

    ''' <summary>
    ''' Sortierart, 0 = Zeichenfolge, 1 = Zahlenfolge, 2 = Datumsfolge
    ''' </summary>
    ''' <remarks></remarks>
    Private Art As Byte
    ''' <summary>
    ''' Sortierreihenfolge. 2 = umgekehrte Richtung
    ''' </summary>
    ''' <remarks></remarks>
    Private Richtung As Byte
    ''' <summary>
    ''' Die Spalte nach der sortiert werden soll
    ''' </summary>
    ''' <remarks></remarks>
    Private Spalte As Integer

    ''' <summary>
    ''' Standardkonstruktor
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        ' Art 0 with Richtung 0 sorts text ascending; Spalte stays 0, the first column.
        Me.Art = 0
        Me.Richtung = 0
    End Sub

    ''' <summary>
    ''' Konstruktor, in dem die Sortierungsart festgelegt wird
    ''' </summary>
    ''' <param name="Art">Sortierart, 0 = Zeichenfolge, 1 = Zahlenfolge, 2 = Datumsfolge</param>
    ''' <param name="Rich">Die Richtung</param>
    ''' <param name="Spalte">Die Spalte nach deren Text sortiert werden soll</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal Art As Byte, ByVal Rich As Byte, ByVal Spalte As Integer)
        Me.Art = Art
        Me.Richtung = Rich
        Me.Spalte = Spalte
    End Sub

    ''' <summary>
    ''' Vergleichsfunktion
    ''' </summary>
    ''' <param name="x">Erstes Element</param>
    ''' <param name="y">Zweites Element</param>
    ''' <returns>Ergebnis der Sortierung</returns>
    ''' <remarks></remarks>
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        ' A failed conversion or a missing subitem at Spalte lands in the Catch, which reports
        ' the pair as equal.
        Try
            ' Swapping the operands up front reverses all three sort types at once; any other
            ' Richtung sorts ascending.
            If Me.Richtung = 2 Then
                ' Soll sortierung umgedreht werden?
                ' Werte tauschen
                Dim t As Object = x
                x = y
                y = t
            End If
            Select Case Me.Art
                Case 0
                    ' Zeichenfolge
                    Return String.Compare(CType(x, ListViewItem).SubItems(Me.Spalte).Text, CType(y, ListViewItem).SubItems(Me.Spalte).Text)
                Case 1
                    ' Zahlenfolge
                    Dim a As Single
                    Dim b As Single
                    ' Blank text counts as 0, so an empty grade sorts with zero instead of
                    ' failing the conversion.
                    If CType(x, ListViewItem).SubItems(Me.Spalte).Text = "" Then
                        ' Es wurde leer eingegeben, als einfach 0 ansehen
                        a = 0
                    Else
                        ' The string is read with the current culture, so under German
                        ' settings "2,5" becomes 2.5.
                        a = CType(CType(x, ListViewItem).SubItems(Me.Spalte).Text, Single)
                    End If
                    If CType(y, ListViewItem).SubItems(Me.Spalte).Text = "" Then
                        ' Es wurde leer eingegeben, als einfach 0 ansehen
                        b = 0
                    Else
                        b = CType(CType(y, ListViewItem).SubItems(Me.Spalte).Text, Single)
                    End If
                    ' Single values are compared directly, giving only 1, 0 or -1.
                    If a > b Then Return 1
                    If a = b Then Return 0
                    Return -1
                ' Text that is not a date throws, so such rows compare equal to everything.
                Case 2
                    ' Datumsfolge
                    Return Date.Compare(CType(CType(x, ListViewItem).SubItems(Me.Spalte).Text, Date), CType(CType(y, ListViewItem).SubItems(Me.Spalte).Text, Date))
            End Select
        Catch
            ' Einfach mit allem gleichsetzen
            Return 0
        End Try
    End Function

End Class
