Imports System.IO
Imports System.Net
Imports System.Threading
Imports ServerMania
Imports TMXmlRpcLib
Imports Xunit

''' <summary>The controller's parts against the game server's stand-in, started in a server folder as the launcher starts it.</summary>
Public Class ControllerTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test gets its own server folder and
    ''' port; the port is only known to be free at the moment FreePort probes it.
    ''' </summary>
    Private ReadOnly serverDir As String = NewFolder()
    Private ReadOnly port As Integer = FreePort()
    Private ReadOnly gameServer As Process

    ''' <summary>
    ''' The folders and the sample config must exist and carry the chosen XML-RPC port before the
    ''' server program starts with that config, because every client here connects on that port.
    ''' WaitFor's result is not checked, so a server that never listens within 20 seconds shows up
    ''' later as a connection error.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(Path.Combine(serverDir, "UserData", "Maps"))
        Directory.CreateDirectory(Path.Combine(serverDir, "UserData", "Config"))
        IO.File.WriteAllBytes(CfgFile, ServerMania.My.Resources.sample)
        Dim config As New TMConfigFile(CfgFile) With {.XmlRpcPort = port.ToString}
        config.Save()
        IO.File.Copy(Path.Combine(BinDir, "stubs", "ManiaPlanetServer.exe"), Path.Combine(serverDir, "ManiaPlanetServer.exe"))
        gameServer = StartMono(Path.Combine(serverDir, "ManiaPlanetServer.exe"), "/dedicated_cfg=SM_serv_1.cfg /noautoquit", serverDir, serverDir)
        WaitFor(Function() CanConnect(port), 20)
        InitProgram()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        gameServer.Kill()
    End Sub

    Private ReadOnly Property CfgFile() As String
        Get
            Return Path.Combine(serverDir, "UserData", "Config", "SM_serv_1.cfg")
        End Get
    End Property

    ''' <summary>
    ''' Each call loads the config file afresh, so a change a test makes to this object's CfgFile
    ''' stays in memory and never reaches the running server unless saved.
    ''' </summary>
    Private Function LocalServer() As TMServer
        Return New TMServer With {.Id = "1", .Name = "Test server", .Type = "Local", .Location = serverDir, .CfgFile = New TMConfigFile(CfgFile)}
    End Function

    Private Function LoggedInClient() As XmlRpcClient
        Dim client As New XmlRpcClient("127.0.0.1", port)
        ' The sample config's SuperAdmin password is "SuperAdmin", and Request throws on a fault
        ' answer, so a refused login fails the test here rather than later.
        client.Request("Authenticate", New Object() {"SuperAdmin", "SuperAdmin"})
        Return client
    End Function

    <Fact>
    Public Sub PlayersAreAddedRemovedAndClearedThroughThePlayerList()
        ' With Mode "Guest" the test expects the form to manage the guest list, checked both in
        ' the list view and in guestlist.txt under the server's Config folder.
        Using client As XmlRpcClient = LoggedInClient(), form As New FormPlayerList With {.Mode = "Guest", .XmlRpcClient = client}
            form.Show()
            For Each login As String In {"alice", "bob"}
                form.TxtLogin.Text = login
                form.CmdAdd.PerformClick()
            Next
            Assert.Equal({"alice", "bob"}, form.ListViewPlayer.Items.Cast(Of ListViewItem).Select(Function(item) item.Text))
            Assert.Contains("<login>bob</login>", IO.File.ReadAllText(Path.Combine(serverDir, "UserData", "Config", "guestlist.txt")))
            ' Checking the first row, alice, marks it for Remove, which should leave only bob.
            form.ListViewPlayer.Items(0).Checked = True
            form.CmdRemove.PerformClick()
            Assert.Equal({"bob"}, form.ListViewPlayer.Items.Cast(Of ListViewItem).Select(Function(item) item.Text))
            form.CmdClear.PerformClick()
            Assert.Empty(form.ListViewPlayer.Items)
            ' An XML-RPC array is decoded as an ArrayList, so an empty Params(0) shows that Clear
            ' also emptied the server's list.
            Assert.Empty(client.Request("GetGuestList", New Object() {100, 0}).Params(0))
        End Using
    End Sub

    <Fact>
    Public Sub AMapImportedFromAUrlIsAddedToTheServer()
        Dim siteDir As String = NewFolder()
        WriteFiles(siteDir, "maps/Gamma Ray.Map.Gbx", "map")
        Dim site As Process = Nothing
        WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", StartSite(siteDir, site))
        Try
            Using client As XmlRpcClient = LoggedInClient(), form As New FormImportChallenge With {.XmlRpcClient = client}
                ' The destination comes from the server, with a trailing slash or backslash
                ' removed, and the file is then expected under serverDir/UserData/Maps.
                form.DestPath = client.Request("GetMapsDirectory", New Object() {}).Params(0).ToString.TrimEnd("\"c, "/"c)
                form.Show()
                form.RadioButton_FromUrl.Checked = True
                form.TxtImportUrl.Text = "http://downloads.example/maps/Gamma%20Ray.Map.Gbx"
                form.Check_AddToServer.Checked = True
                form.CmdImport.PerformClick()
                Assert.True(IO.File.Exists(Path.Combine(serverDir, "UserData", "Maps", "Gamma Ray.Map.Gbx")))
                ' An array of structs decodes as an ArrayList of Hashtables, so
                ' maps(0)("FileName") is a late-bound lookup in the first map's struct.
                Dim maps As ArrayList = client.Request("GetChallengeList", New Object() {10, 0}).Params(0)
                Assert.Equal("Gamma Ray.Map.Gbx", maps(0)("FileName"))
            End Using
        Finally
            site.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub TheControllerLogsInAndListsTheMapsFromItsCache()
        WriteFiles(Path.Combine(serverDir, "UserData", "Maps"), "Alpha.Map.Gbx", "a", "Beta.Map.Gbx", "b")
        Using client As XmlRpcClient = LoggedInClient()
            client.Request("AddChallengeList", New Object() {New ArrayList From {"Alpha.Map.Gbx", "Beta.Map.Gbx"}})
        End Using
        Dim cacheFile As String = applicationReference.UserSettingPath & "\ChallengeInfosCache.xml"
        Dim cache As New ChallengeInfosCache
        cache.addChallenge("Alpha.Map.Gbx", New SChallengeInfo With {.name = "Cached alpha", .goldTime = 61500})
        cache.Save(cacheFile)

        Using form As New FormController With {.CurrentServer = LocalServer()}
            form.Show()
            Dim rows = form.ListViewChallenges.Items.Cast(Of ListViewItem).Select(Function(item) item.Text & " " & item.SubItems(3).Text)
            ' Alpha is expected to take its cached values: goldTime 61500 shows as 1:01.50, so it
            ' counts milliseconds, 61.5 seconds. Beta is not cached and gets its file name stem
            ' and 0:00.00.
            Assert.Equal({"Cached alpha 1:01.50", "Beta 0:00.00"}, rows)
            form.Close()
        End Using
        ' A fresh cache loaded from the file is expected to hold Beta, so the controller must have
        ' written it by the time it closed.
        cache = New ChallengeInfosCache
        cache.Load(cacheFile)
        Assert.Equal("Beta", cache.getChallengeInfos("Beta.Map.Gbx").name)
    End Sub

    <Theory>
    <InlineData("wrong password", "Not logged in")>
    <InlineData("not running", "Connection error")>
    Public Sub ARefusedLoginOrAServerNotRunningClosesTheController(ByVal fault As String, ByVal message As String)
        ' Two ways to fail: a SuperAdmin password changed only in memory, which the server rejects
        ' since its file still says "SuperAdmin", or a remote server on a free port where nothing
        ' listens.
        Dim server As TMServer = LocalServer()
        If fault = "wrong password" Then
            server.CfgFile.Authorization_Password("SuperAdmin") = "wrong"
        Else
            server.Type = "Remote"
            server.RemoteUrl = "localhost"
            server.RemotePort = FreePort().ToString
        End If
        ' Started before Show because a modal message box would block this thread until answered;
        ' Join waits until the box with that title has gone.
        Dim answered As New Thread(Sub() AnswerWindow(message))
        answered.Start()
        Using form As New FormController With {.CurrentServer = server}
            form.Show()
            answered.Join()
            Assert.False(form.Visible)
        End Using
        ' A controller that never logged in is expected to write no cache file.
        Assert.False(IO.File.Exists(applicationReference.UserSettingPath & "\ChallengeInfosCache.xml"))
    End Sub

End Class
