Imports System.IO
Imports System.Net
Imports System.Threading
Imports ServerMania
Imports Xunit

''' <summary>
''' End-to-end tests of the updater and the manager's update check. Each test builds a private
''' install with Install, an empty home folder and a site folder of update XML files and downloads.
''' It starts the site with StartSite and runs the programs under Mono with StartMono, handing over
''' the site's port. It then checks the resulting files and windows, polling with WaitFor and
''' AnswerWindow, and stops what it started in Finally so a failed assertion leaves nothing running.
''' </summary>
Public Class UpdaterTests

    ''' <summary>A copy of the built programs in a folder of its own, as a user's install.</summary>
    Private Function Install() As String
        ' Copies only the top-level files of BinDir into a fresh folder, so tests can overwrite or
        ' replace programs without touching the build output.
        Dim app As String = NewFolder()
        For Each file As String In Directory.GetFiles(BinDir)
            IO.File.Copy(file, Path.Combine(app, Path.GetFileName(file)))
        Next
        Return app
    End Function

    <Fact>
    Public Sub MainDownloadsEachFileThenReplacesItAndStartsTheManager()
        Dim app As String = Install()
        Dim home As String = NewFolder()
        Dim siteDir As String = NewFolder()
        ' The old content shows that the updater replaced the file rather than just leaving it in
        ' place.
        IO.File.WriteAllText(Path.Combine(app, "Data.txt"), "old")
        WriteFiles(siteDir,
            "ServerMania/update.xml", "<versions><version><type>beta</type><id>9.0.0</id><files><file><url>http://downloads.example/b/Data.txt</url><name>Data.txt</name></file></files></version>" &
                "<version><type>main</type><id>2.0.0</id><files>" &
                "<file><url>http://downloads.example/m/Data.txt</url><name>Data.txt</name></file>" &
                "<file><url>http://downloads.example/m/Updater.exe</url><name>Updater.exe</name></file></files></version></versions>",
            "ServerMania/update_maniaplanet.xml", "<versions><version><type>main</type><id>2.0.0</id></version><version><type>beta</type><id>2.0.0</id></version></versions>",
            "b/Data.txt", "beta", "m/Data.txt", "new", "m/Updater.exe", "new updater")
        Dim site As Process = Nothing
        Dim port As Integer = StartSite(siteDir, site)
        Try
            Dim updater As Process = StartMono(Path.Combine(app, "Updater.exe"), "main", app, home, port)
            Assert.True(updater.WaitForExit(60000), "the updater did not end")
            Assert.Equal("new", IO.File.ReadAllText(Path.Combine(app, "Data.txt")))
            ' The download goes to Data.txt.tmp first, and that temporary file must not be left
            ' behind after the swap.
            Assert.False(IO.File.Exists(Path.Combine(app, "Data.txt.tmp")))
            ' The manager starts and swaps in the Updater.exe.tmp that the updater left.
            Assert.True(WaitFor(Function() IO.File.Exists(Path.Combine(home, ".config", "ServerMania", "ServerList.xml"))), "the manager did not start")
            ' A missing .tmp together with the new content checked next shows the swap completed,
            ' not just that the file was deleted.
            Assert.True(WaitFor(Function() Not IO.File.Exists(Path.Combine(app, "Updater.exe.tmp"))))
            Assert.Equal("new updater", IO.File.ReadAllText(Path.Combine(app, "Updater.exe")))
            ' The anchored pattern must match the whole window title, and RunBash returns 0 only
            ' when xdotool finds such a window.
            Assert.True(WaitFor(Function() RunBash("xdotool search --name '^ServerMania v2.0.0.0$'") = 0), "no title with the version")
        Finally
            KillIn(app)
            site.Kill()
        End Try
    End Sub

    ''' <summary>
    ''' Both rows must lead to an offer: a main 2.1.0 beats the running version, and with
    ''' UpdateToBeta set, a beta 2.0.1 beats main 2.0.0.
    ''' </summary>
    <Theory>
    <InlineData("main", "2.1.0", "2.0.0.0")>
    <InlineData("beta", "2.0.0", "2.0.1")>
    Public Sub TheManagerOffersANewerVersionAndYesStartsTheUpdater(ByVal kind As String, ByVal main As String, ByVal beta As String)
        Dim app As String = Install()
        Dim home As String = NewFolder()
        Dim siteDir As String = NewFolder()
        ' Without this setting the beta row's newer version would not be considered.
        WriteFiles(home, ".config/ServerMania/UserSettings.xml", "<user_settings><UpdateToBeta>True</UpdateToBeta></user_settings>")
        WriteFiles(siteDir,
            "ServerMania/update_maniaplanet.xml", "<versions><version><type>main</type><id>" & main & "</id></version><version><type>beta</type><id>" & beta & "</id></version></versions>",
            "ServerMania/update.xml", "<versions><version><type>" & kind & "</type><id>2.1.0</id><files><file><url>http://downloads.example/Data.txt</url><name>Data.txt</name></file></files></version></versions>",
            "Data.txt", "2.1.0")
        Dim site As Process = Nothing
        Dim port As Integer = StartSite(siteDir, site)
        Try
            StartMono(Path.Combine(app, "ServerMania.exe"), "", app, home, port)
            Assert.True(AnswerWindow("Update available"), "no update offered")
            ' Data.txt is served only by the site, so its appearance in the install is the sign
            ' that the updater ran and downloaded.
            Assert.True(WaitFor(Function() IO.File.Exists(Path.Combine(app, "Data.txt"))), "the updater did not run")
        Finally
            KillIn(app)
            site.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub TheAboutWindowOffersANewerBeta()
        InitProgram()
        ' The form reads this shared setting, so it must be set before the check.
        userSettings.UpdateToBeta = True
        Dim siteDir As String = NewFolder()
        WriteFiles(siteDir, "ServerMania/update_maniaplanet.xml", "<versions><version><type>main</type><id>2.0.0</id></version><version><type>beta</type><id>2.0.1</id></version></versions>")
        Dim site As Process = Nothing
        ' All web requests go through the local site, so the fixed update URL is answered from
        ' siteDir.
        WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", StartSite(siteDir, site))
        Dim offered As Boolean
        ' No: the updater would end this program.
        Dim answered As New Thread(Sub()
                                       offered = AnswerWindow("Update available", "Tab Return")
                                       If Not offered Then AnswerWindow("")
                                   End Sub)
        answered.Start()
        Try
            Using about As New FormAbout
                about.Show()
                about.CmdCheckUpdate.PerformClick()
            End Using
            ' Waiting here guarantees offered holds the thread's result before it is asserted.
            answered.Join()
            Assert.True(offered, "no update offered")
        Finally
            site.Kill()
        End Try
    End Sub

    <Theory>
    <InlineData("other")>
    <InlineData("")>
    Public Sub AnyArgumentButMainOrBetaShowsTheErrorAndEnds(ByVal argument As String)
        Dim app As String = Install()
        Dim home As String = NewFolder()
        ' No site is started here, so nothing could be downloaded even if the argument were
        ' accepted.
        Dim updater As Process = StartMono(Path.Combine(app, "Updater.exe"), argument, app, home)
        Try
            Assert.True(AnswerWindow("Error"), "no error message")
            Assert.True(updater.WaitForExit(20000), "the updater did not end")
            Assert.Empty(Directory.GetFiles(app, "*.tmp"))
            ' The manager creates this folder when it starts, as the main test relies on, so its
            ' absence shows it never ran.
            Assert.False(Directory.Exists(Path.Combine(home, ".config", "ServerMania")), "the manager was started")
        Finally
            KillIn(app)
        End Try
    End Sub

End Class
