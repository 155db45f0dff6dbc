' The program keeps its data folder and updater in module fields, so the tests run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module Testumgebung
    ''' <summary>
    ''' Points SpeicherungsPfad at a new empty folder and sets up the updater that the main windows join.
    ''' </summary>
    Friend Sub NeuerSpeicherort()
        SpeicherungsPfad = NeuerOrdner() & "/"
        ProgrammUpdate = New ValdaVio.UpdateLib.Update("Schulnoten", "Schulnoten.exe", "2.0.0", "", "", New String() {}, "0")
    End Sub

    Friend Function NeuerOrdner() As String
        Return IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "SchulnotenTests-" & Guid.NewGuid.ToString("N"))).FullName
    End Function

    ''' <summary>
    ''' Application.StartupPath of the test host is not the program folder, so the parts that read files
    ''' beside the program run in a child process started from a copy of the test folder, which holds the
    ''' program and its data files (and a file Portable, if asked): Main there calls Teil ("Class.Method", Shared), with HOME in Heim.
    ''' Gives the copy, which is kept only with Portable, where it holds the data.
    ''' </summary>
    Friend Function ImProgrammordner(ByVal Teil As String, ByVal Heim As String, Optional ByVal Portable As Boolean = False) As String
        Dim Programmordner As String = NeuerOrdner()
        For Each Datei As String In IO.Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory)
            IO.File.Copy(Datei, IO.Path.Combine(Programmordner, IO.Path.GetFileName(Datei)))
        Next
        If Portable Then IO.File.WriteAllText(IO.Path.Combine(Programmordner, "Portable"), "")
        Dim Info As New ProcessStartInfo("mono", """" & IO.Path.Combine(Programmordner, "Schulnoten.Tests.exe") & """ " & Teil) With {
            .UseShellExecute = False, .RedirectStandardError = True}
        Info.EnvironmentVariables("HOME") = Heim
        Info.EnvironmentVariables("XDG_CONFIG_HOME") = IO.Path.Combine(Heim, ".config")
        Using Kind As Process = Process.Start(Info)
            Dim Fehler As String = Kind.StandardError.ReadToEnd()
            Kind.WaitForExit()
            Assert.True(Kind.ExitCode = 0, Fehler)
        End Using
        If Not Portable Then IO.Directory.Delete(Programmordner, True)
        Return Programmordner
    End Function

    Public Function Main(ByVal Argumente As String()) As Integer
        Dim Teil As String() = Argumente(0).Split("."c)
        Try
            GetType(Testumgebung).Assembly.GetType("Schulnoten.Tests." & Teil(0)).GetMethod(Teil(1)).Invoke(Nothing, Nothing)
            Return 0
        Catch ex As Reflection.TargetInvocationException
            Console.Error.WriteLine(ex.InnerException.ToString)
            Return 1
        End Try
    End Function

    ''' <summary>
    ''' Runs the program's start (mdlSchulnoten.Main) up to the login window, which is then closed.
    ''' </summary>
    Public Sub StarteBisZurAnmeldung()
        Using Zeitgeber As New Timer With {.Interval = 100}
            AddHandler Zeitgeber.Tick, Sub() Application.OpenForms.OfType(Of frmAnmelden)().FirstOrDefault()?.Close()
            Zeitgeber.Start()
            mdlSchulnoten.Main()
        End Using
    End Sub

    ''' <summary>
    ''' Runs Aktion and answers the message boxes and dialogs that it opens, in turn, with Antworten (the last one
    ''' answers all further ones), after Ausfüllen has filled each; gives the text of each message box and the
    ''' title of each other dialog.
    ''' </summary>
    Friend Function MitAntwort(ByVal Aktion As Action, ByVal Antworten As DialogResult(), Optional ByVal Ausfüllen As Action(Of Form) = Nothing) As List(Of String)
        Dim Meldungen As New List(Of String)
        Dim Bearbeitet As List(Of Form) = Application.OpenForms.Cast(Of Form).ToList
        Using Zeitgeber As New Timer With {.Interval = 50}
            AddHandler Zeitgeber.Tick, Sub()
                                           For Each Dialog As Form In Application.OpenForms.Cast(Of Form).Except(Bearbeitet).Where(Function(F) F.Modal).ToList
                                               Bearbeitet.Add(Dialog)
                                               Dim Text As Reflection.FieldInfo = Dialog.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                               Meldungen.Add(If(Text Is Nothing, Dialog.Text, CStr(Text.GetValue(Dialog))))
                                               Dim Antwort As DialogResult = Antworten(Math.Min(Meldungen.Count, Antworten.Length) - 1)
                                               ' Posted, so that the timer is free again for a dialog that Ausfüllen opens.
                                               Dialog.BeginInvoke(New Action(Sub()
                                                                                 If Ausfüllen IsNot Nothing Then Ausfüllen(Dialog)
                                                                                 Dialog.DialogResult = Antwort
                                                                             End Sub))
                                           Next
                                       End Sub
            Zeitgeber.Start()
            Aktion()
        End Using
        Return Meldungen
    End Function

    ''' <summary>
    ''' Lets the windows' timers run, which take over a choice in a list.
    ''' </summary>
    Friend Sub Warte()
        Dim Ende As Date = Now.AddMilliseconds(100)
        Do While Now < Ende
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop
    End Sub

    ''' <summary>
    ''' A control, menu entry or field of a window, by its name in the window's code.
    ''' </summary>
    Friend Function Element(Of T)(ByVal Fenster As Object, ByVal Name As String) As T
        Const Alle As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance
        Dim Eigenschaft As Reflection.PropertyInfo = Fenster.GetType.GetProperty(Name, Alle)
        If Eigenschaft IsNot Nothing Then Return CType(Eigenschaft.GetValue(Fenster), T)
        Return CType(Fenster.GetType.GetField(Name, Alle).GetValue(Fenster), T)
    End Function

    ''' <summary>
    ''' Types Eingabe into a text box and leaves it, as the user does: Validating may refuse it.
    ''' </summary>
    Friend Function Gib(ByVal Fenster As Form, ByVal Feld As String, ByVal Eingabe As String) As Boolean
        Element(Of Control)(Fenster, Feld).Text = Eingabe
        Return Fenster.ValidateChildren()
    End Function

    Friend Sub Klicke(ByVal Fenster As Form, ByVal Name As String)
        Element(Of Object)(Fenster, Name).PerformClick()
    End Sub

    ''' <summary>
    ''' Adds a grade to a half-year (0 to 3: 12/1 to 13/2, 4: Facharbeit, 5: Abiturprüfung) of a subject.
    ''' </summary>
    Friend Sub Kollegnote(ByVal Fach As Kollegstufe.clsKollegFach, ByVal Halbjahr As Integer, ByVal Punkte As Short, ByVal Mündlich As Boolean, Optional ByVal Datum As Date = Nothing)
        With Fach.HalbjahrNoten(Halbjahr)
            .Add(Mündlich)
            .Noten(.Count - 1).Punkte = Punkte
            If Datum <> Nothing Then .Noten(.Count - 1).Datum = Datum
        End With
    End Sub

    Friend Function Kollegfach(ByVal Fächer As Kollegstufe.clsKollegFächer, ByVal Name As String, ByVal Wahl As Char, Optional ByVal EHalbjahre As Byte = 0) As Kollegstufe.clsKollegFach
        Fächer.Add(Name, Wahl)
        Fächer(Fächer.Count - 1).EHalbjahre = EHalbjahre
        Return Fächer(Fächer.Count - 1)
    End Function
End Module
