''' <summary>
''' The updater's start: it closes BralaRel, fetches every missing or newer file that the
''' manifest lists into the program folder, then starts BralaRel again.
''' </summary>
Module Updater
    Sub Main()
        UpdateChecker.KillAppExe()
        UpdateChecker.Check()
        Process.Start(IO.Path.Combine(Application.StartupPath, My.Settings.RunFile))
    End Sub
End Module
