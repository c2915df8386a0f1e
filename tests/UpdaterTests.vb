''' <summary>
''' Updates: the manifest rules of the tray's check, and the updater program itself.
''' </summary>
Public Class UpdaterTests
    ''' <summary>
    ''' Serves the manifest and also the named file at /update/&lt;Name&gt;, with the body "fetched
    ''' &lt;Name&gt;", so a downloaded copy can be recognised.
    ''' </summary>
    Private Shared Function Manifest(ByVal Name As String, ByVal Version As String, ByVal Modified As String) As Dictionary(Of String, String)
        Return New Dictionary(Of String, String) From {
            {"/update/ServerManifest.xml", "<update><name><filename>" & Name & "</filename><fileversion>" & Version & "</fileversion><FileModifiedDate>" & Modified & "</FileModifiedDate></name></update>"},
            {"/update/" & Name, "fetched " & Name}}
    End Function

    <Fact>
    Public Sub CheckFindsMissingAndNewerFilesOnly()
        Assert.Equal("00001000020000300004", UpdateChecker.GetVersion("1.2.3.4"))
        ' The expected results: a file that is missing, a higher version, or the same version with
        ' a later date each count as an update; a lower version with an old date does not.
        For Each Case1 In {("Missing.txt", "", "2001-01-01 00:00:00", True),
                           ("BralaRel.WelvoLia.dll", "1.0.0.1", "2001-01-01 00:00:00", True),
                           ("BralaRel.WelvoLia.dll", "1.0.0.0", "2099-01-01 00:00:00", True),
                           ("BralaRel.WelvoLia.dll", "0.9.0.0", "2001-01-01 00:00:00", False)}
            Using Server = Serve(Manifest(Case1.Item1, Case1.Item2, Case1.Item3))
                Assert.Equal(Case1.Item4, UpdateChecker.Check())
            End Using
        Next
    End Sub

    <Fact>
    Public Sub BothCheck1sReadTheManifestTheyFetchedIntoTheProgramFolder()
        ' The working folder is not the program folder, which holds a stale manifest listing nothing.
        Dim Stale As String = Path.Combine(Folder, "ServerManifest.xml")
        ' Moving the working folder to the temp folder means a manifest read by relative path
        ' would miss the program folder.
        Directory.SetCurrentDirectory(Path.GetTempPath())
        ' This manifest lists a file and uses separate date and time elements, a different layout
        ' from the one Manifest builds.
        Using Server = Serve(New Dictionary(Of String, String) From {{"/update/ServerManifest.xml", "<update><name file=""x""><filename>Missing.txt</filename><fileversion></fileversion><date>2001-01-01</date><time>00:00:00</time></name></update>"}})
            ' One Check1 comes from the tray program and one from the updater program.
            For Each Check1 As Func(Of Boolean) In New Func(Of Boolean)() {AddressOf UpdateChecker.Check1, AddressOf BralaRel.Updater.UpdateChecker.Check1}
                ' The stale manifest is written again before each call, so neither result can rest
                ' on the other's fetch.
                File.WriteAllText(Stale, "<update/>")
                Assert.True(Check1())
            Next
        End Using
        Directory.SetCurrentDirectory(Folder)
        File.Delete(Stale)
    End Sub

    <Fact>
    Public Sub TheUpdaterFetchesTheNewerFileAndStartsTheProgramAgain()
        Reset()
        ' The program files are copied to a fresh temp folder, including AccountPictures, because
        ' GetFiles does not look into subfolders.
        Dim Program As String = Path.Combine(Path.GetTempPath(), "BralaRelUpdate")
        If Directory.Exists(Program) Then Directory.Delete(Program, True)
        Directory.CreateDirectory(Program)
        For Each Part In Directory.GetFiles(Folder)
            File.Copy(Part, Path.Combine(Program, Path.GetFileName(Part)))
        Next
        Directory.CreateDirectory(Path.Combine(Program, "AccountPictures"))
        For Each Picture In Directory.GetFiles(Path.Combine(Folder, "AccountPictures"))
            File.Copy(Picture, Path.Combine(Program, "AccountPictures", Path.GetFileName(Picture)))
        Next
        Using Server = Serve(Manifest("ReleaseNotes.txt", "", "2001-01-01 00:00:00"))
            Dim Updater As Process = Process.Start(Path.Combine(Program, "BralaRel.Updater.exe"))
            ' Waits up to 60 seconds for the updater to exit.
            Assert.True(Updater.WaitForExit(60000))
        End Using
        Try
            Assert.Equal("fetched ReleaseNotes.txt", File.ReadAllText(Path.Combine(Program, "ReleaseNotes.txt")))
            ' BralaRel runs again: it signs in and keeps its session in its own settings file.
            ' The file is read once a round, since the program may be rewriting it at any moment.
            Dim Signed As Boolean
            Dim Deadline As Date = Now.AddSeconds(60)
            Do Until Signed OrElse Now > Deadline
                Threading.Thread.Sleep(200)
                ' The relaunched program's own settings file is read each round until it shows
                ' KeepLoggedIn set, or 60 seconds pass.
                Signed = File.ReadAllText(Path.Combine(Program, "BralaRel.dat")).Contains("<KeepLoggedIn>True</KeepLoggedIn>")
            Loop
            Assert.True(Signed)
        Finally
            ' Runs in Finally so the relaunched program is ended even when an assertion fails;
            ' pkill -f matches the full command line.
            Process.Start("pkill", "-f " & Path.Combine(Program, "BralaRel.exe")).WaitForExit()
        End Try
    End Sub
End Class
