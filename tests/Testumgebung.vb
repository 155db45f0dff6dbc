' The program keeps its data folder and updater in module fields, so the tests run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module Testumgebung
    ''' <summary>
    ''' Points SpeicherungsPfad at a new empty folder and sets up the updater that the main windows join.
    ''' </summary>
    Friend Sub NeuerSpeicherort()
        SpeicherungsPfad = IO.Path.Combine(IO.Path.GetTempPath(), "SchulnotenTests-" & Guid.NewGuid.ToString("N")) & "/"
        IO.Directory.CreateDirectory(SpeicherungsPfad)
        ProgrammUpdate = New ValdaVio.UpdateLib.Update("Schulnoten", "Schulnoten.exe", "2.0.0", "", "", New String() {}, "0")
    End Sub
End Module
