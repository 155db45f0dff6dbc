' Starts the program. In release builds it first picks the storage folder, moves or merges the
' default subject file, loads the settings and runs the updater, which can end the process. In
' debug builds all of that is skipped, so SpeicherungsPfad and Einstellungen stay Nothing. It then
' loops: a login dialog, then the data set chosen by ProgrammModul opened with the entered name
' and password, then its main form. Only a Retry result from that form leads back to the login.
Imports System.IO

Friend Enum eProgrammModul
    keins = 0

    normal = 1
    kollegstufe = 2
End Enum
Module mdlSchulnoten
    Public SpeicherungsPfad As String

    ''' <summary>
    ''' Starts as keins. After login only normal is tested, so keins and kollegstufe both take the
    ''' Kollegstufe branch.
    ''' </summary>
    Public ProgrammModul As eProgrammModul = eProgrammModul.keins
    Friend ProgrammUpdate As ValdaVio.UpdateLib.Update
    Friend Einstellungen As clsEinstellungen
    Friend AusmachenZwingenUpdate As Boolean

    Public Sub Main()
#If DEBUG = False Then
        Dim tempStandardFächer As clsStandardFächer
        Dim tempStandardFächer2 As clsStandardFächer
        ' A file named Portable beside the executable keeps all data in the program folder instead
        ' of the user's application data folder.
        If File.Exists(Application.StartupPath & "/Portable") Then
            SpeicherungsPfad = Application.StartupPath & "/"
        Else
            SpeicherungsPfad = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "/Example Software/Schulnoten/"
            If Directory.Exists(SpeicherungsPfad) = False Then
                Directory.CreateDirectory(SpeicherungsPfad)
            End If
            ' Renames the old umlaut file name to the plain one. Errors are swallowed: if both
            ' files exist, the move throws and the old file stays.
            Try
                If File.Exists(SpeicherungsPfad & "Fächer.std") = True Then
                    File.Move(SpeicherungsPfad & "Fächer.std", SpeicherungsPfad & "Facher.std")
                End If
            Catch
            End Try
            ' On first use the shipped defaults are copied without overwriting. A missing source
            ' file is ignored, so start-up continues.
            If File.Exists(SpeicherungsPfad & "Facher.std") = False Then
                Try
                    File.Copy(Application.StartupPath & "/Facher.std", SpeicherungsPfad & "Facher.std", False)
                Catch
                End Try
            Else
                ' The shipped list is merged by name into the user's list. For example, if shipped
                ' has Mathe and Physik and the user has Mathe, only Physik is added. Existing user
                ' entries keep their flags.
                tempStandardFächer = New clsStandardFächer
                tempStandardFächer2 = New clsStandardFächer
                tempStandardFächer.Öffnen(Application.StartupPath & "/Facher.std", False)
                tempStandardFächer2.Öffnen(SpeicherungsPfad & "Facher.std", False)
                For i As Integer = 0 To tempStandardFächer.Count - 1
                    If tempStandardFächer2.IndexOf(tempStandardFächer(i).Name) = -1 Then
                        tempStandardFächer2.Add(tempStandardFächer(i).Name, tempStandardFächer(i).Hauptfach, tempStandardFächer(i).SchulaufgabenDoppelt)
                    End If
                Next
                tempStandardFächer2.Speichern()

                tempStandardFächer = Nothing
                tempStandardFächer2 = Nothing
            End If
        End If

        ' Settings must load before the updater, which needs the installation date.
        Einstellungen = New clsEinstellungen(SpeicherungsPfad)


        ' The last argument is "0" followed by whole seconds of the UTC installation date. Ticks
        ' are 100 ns, so 25,000,000 ticks give "02".
        ProgrammUpdate = New ValdaVio.UpdateLib.Update("Schulnoten",
                                         Path.GetFileName(Environment.GetCommandLineArgs()(0)),
                 My.Application.Info.Version.ToString(3), Application.StartupPath,
                 Application.StartupPath & "/UpdateServer.txt",
                 New String() {"http://update.example/schulnoten/",
                 "http://mirror.example/schulnoten/"},
                 "0" & ((Einstellungen.InstallationsDatum.ToUniversalTime.Ticks \ 10000000)))
        ProgrammUpdate.Übersetze("German", "Schulnoten")
        If File.Exists(Application.StartupPath & "/Portable") = False Then
            ValdaVio.UpdateLib.Update.SetzeVersionRegistry("Schulnoten", "Schulnoten " & My.Application.Info.Version.ToString(3), My.Application.Info.Version)
        End If
        ' The update is only attempted with AutoUpdate on. If it reports True, End stops the
        ' process before any form opens.
        If Einstellungen.AutoUpdate AndAlso ProgrammUpdate.InstalliereUpdate(False) = True Then End
#End If

        Application.EnableVisualStyles()
' Return target for the Retry loop. The Using blocks dispose the login and main forms before the
' jump back.
ResetPunkt:
        Using tempAnmelden As New frmAnmelden
            If tempAnmelden.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                If ProgrammModul = eProgrammModul.normal Then
                    '---normale Schulnoten
                    '---Initialisieren der Klasse clsSchulnoten zum laden und speichern der Noten
                    Dim tempSchulnoten As New clsSchulnoten
                    tempSchulnoten.Öffnen(tempAnmelden.BenutzerName, tempAnmelden.Passwort)

                    Dim tempFächer As New clsStandardFächer
                    tempFächer.Öffnen()
                    Using tempForm As New frmHaupt(tempSchulnoten, tempFächer)
                        ' Retry means log in again. Any other result, including closing the form,
                        ' ends Main.
                        If tempForm.ShowDialog <> System.Windows.Forms.DialogResult.Retry Then
                            Exit Sub
                        End If
                    End Using
                Else
                    '---Kollegstufe
                    '---Initialisieren der Klasse clsKollegstufe zum laden und speichern der Noten
                    Dim tempKollegstufe As New Kollegstufe.clsKollegstufe
                    tempKollegstufe.Öffnen(tempAnmelden.BenutzerName, tempAnmelden.Passwort)
                    Using tempForm As New frmKollegstufe(tempKollegstufe)
                        If tempForm.ShowDialog <> System.Windows.Forms.DialogResult.Retry Then
                            Exit Sub
                        End If
                    End Using
                End If
            Else
                Exit Sub
            End If
        End Using
        GoTo ResetPunkt
    End Sub
End Module
