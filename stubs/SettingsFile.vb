' Small working replacement for the maker's ValdaVio.SettingsLib (not available here): a settings
' file of "key=value" lines, with only the members that Schulnoten calls.
Imports System.Globalization

Namespace SettingsLib
    Public Class SettingsFile
        Private ReadOnly Werte As New Dictionary(Of String, String)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Reads the settings file; each line holds a key and its value, split at the first "=".
        ''' </summary>
        Public Sub New(ByVal Pfad As String)
            For Each Zeile As String In IO.File.ReadAllLines(Pfad)
                Dim Trenner As Integer = Zeile.IndexOf("="c)
                If Trenner > 0 Then Werte(Zeile.Substring(0, Trenner)) = Zeile.Substring(Trenner + 1)
            Next
        End Sub

        Public Sub Save(ByVal Pfad As String)
            Dim Zeilen As New List(Of String)
            For Each Wert As KeyValuePair(Of String, String) In Werte
                Zeilen.Add(Wert.Key & "=" & Wert.Value)
            Next
            IO.File.WriteAllLines(Pfad, Zeilen.ToArray, Text.Encoding.UTF8)
        End Sub

        ''' <summary>
        ''' Gives the stored date with its kind (a UTC date stays UTC), or Standard when the key is
        ''' missing or unreadable.
        ''' </summary>
        Public Function GetDateTime(ByVal Schlüssel As String, ByVal Standard As Date) As Date
            Dim Ergebnis As Date
            If Werte.ContainsKey(Schlüssel) AndAlso Date.TryParse(Werte(Schlüssel), CultureInfo.InvariantCulture, DateTimeStyles.RoundtripKind, Ergebnis) Then Return Ergebnis
            Return Standard
        End Function

        Public Sub PutDateTime(ByVal Schlüssel As String, ByVal Wert As Date)
            Werte(Schlüssel) = Wert.ToString("o", CultureInfo.InvariantCulture)
        End Sub

        Public Function GetBoolean(ByVal Schlüssel As String, ByVal Standard As Boolean) As Boolean
            Dim Ergebnis As Boolean
            If Werte.ContainsKey(Schlüssel) AndAlso Boolean.TryParse(Werte(Schlüssel), Ergebnis) Then Return Ergebnis
            Return Standard
        End Function

        Public Sub PutBoolean(ByVal Schlüssel As String, ByVal Wert As Boolean)
            Werte(Schlüssel) = Wert.ToString
        End Sub
    End Class
End Namespace
