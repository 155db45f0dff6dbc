' Plain stand-in for the maker's online updater ValdaVio.UpdateLib and its update server (neither
' can be had here): it contacts no host, never finds an update and keeps only the members that
' Schulnoten calls.
Imports System.Threading
Imports System.Windows.Forms

Namespace UpdateLib
    Public Class Update
        Private ReadOnly Programm As String
        Private ReadOnly Version As String

        ''' <summary>
        ''' Raised before an installed update restarts the program; the stand-in installs none.
        ''' </summary>
        Public Event Neustarten(ByVal Manual As ManualResetEvent)

        Public Sub New(ByVal Programm As String, ByVal ExeDatei As String, ByVal Version As String, ByVal Programmpfad As String,
                       ByVal ServerDatei As String, ByVal Server As String(), ByVal Kennung As String)
            Me.Programm = Programm
            Me.Version = Version
        End Sub

        ''' <summary>
        ''' The stand-in's messages are German already.
        ''' </summary>
        Public Sub Übersetze(ByVal Sprache As String, ByVal Programm As String)
        End Sub

        ''' <summary>
        ''' Writes the installed version under the current user's registry.
        ''' </summary>
        Public Shared Sub SetzeVersionRegistry(ByVal Programm As String, ByVal Anzeigename As String, ByVal Version As Version)
            Using Schlüssel As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\" & Programm)
                Schlüssel.SetValue("DisplayName", Anzeigename)
                Schlüssel.SetValue("Version", Version.ToString)
            End Using
        End Sub

        ''' <summary>
        ''' There is no update server, so no update is found; Anzeigen tells the user so.
        ''' </summary>
        Public Function InstalliereUpdate(ByVal Anzeigen As Boolean) As Boolean
            If Anzeigen Then MessageBox.Show("Es wurde kein Update gefunden." & Environment.NewLine & "Installierte Version: " & Version, Programm, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End Function

        Public Sub ZeigeUpdateHistory(ByVal Besitzer As IWin32Window)
            MessageBox.Show(Besitzer, "Installierte Version: " & Version, Programm & " - Updatehistory", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Sub
    End Class
End Namespace
