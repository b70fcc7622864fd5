Imports System.IO
Imports System.Threading
Imports System.Xml
Imports ServerMania
Imports Xunit

''' <summary>
''' Stores and reads back servers, user settings and the game server config, each on files copied
''' from the program's embedded resources into new folders, and checks the two server forms' OK and
''' Cancel.
''' </summary>
Public Class ServerListTests

    Private Function NewServerList() As String
        Dim file As String = Path.Combine(NewFolder(), "ServerList.xml")
        IO.File.WriteAllBytes(file, ServerMania.My.Resources.ServerList)
        Return file
    End Function

    ''' <summary>
    ''' Puts the sample config at UserData/Config/SM_serv_1.cfg, the file a Local server at that
    ''' folder is expected to read.
    ''' </summary>
    Private Function Sample(ByVal folder As String) As String
        Dim cfg As String = Path.Combine(folder, "UserData", "Config", "SM_serv_1.cfg")
        Directory.CreateDirectory(Path.GetDirectoryName(cfg))
        IO.File.WriteAllBytes(cfg, ServerMania.My.Resources.sample)
        Return cfg
    End Function

    <Fact>
    Public Sub ServersAreAddedLoadedSavedAndDeletedWithTheirConfig()
        Dim list As String = NewServerList()
        Dim location As String = NewFolder()
        Dim local As New TMServer With {.Name = "Local one", .Type = "Local", .Location = location, .XmlSource = list}
        ' Ids are expected to follow Add order, "1" then "2".
        local.Add()
        Dim remote As New TMServer With {.Name = "Remote one", .Type = "Remote", .RemoteUrl = "localhost", .RemotePort = "5001", .XmlSource = list}
        remote.Add()
        Assert.Equal("1", local.Id)
        Assert.Equal("2", remote.Id)
        ' The config is written after Add, yet loading server 1 reads port 5000, so the config is
        ' expected to be found through Location at load time.
        Dim cfg As String = Sample(location)

        Dim loaded As New TMServer("1", list)
        Assert.Equal("Local one", loaded.Name)
        Assert.Equal("5000", loaded.CfgFile.XmlRpcPort)
        loaded.Name = "Renamed"
        loaded.CfgFile.XmlRpcPort = "5011"
        ' Save is expected to write both the list entry and the config file, as the fresh load
        ' shows.
        loaded.Save()
        Dim again As New TMServer("1", list)
        Assert.Equal("Renamed", again.Name)
        Assert.Equal("5011", again.CfgFile.XmlRpcPort)
        Assert.Equal("5001", New TMServer("2", list).RemotePort)

        ' Delete is expected to remove the config file and only this entry; server 2 keeps its
        ' name.
        again.Delete()
        Assert.False(IO.File.Exists(cfg))
        Dim doc As New XmlDocument
        doc.Load(list)
        Assert.Equal(1, doc.SelectNodes("//server").Count)
        Assert.Equal("Remote one", doc.SelectSingleNode("//server[@id='2']/name").InnerText)
    End Sub

    <Fact>
    Public Sub AnEntryMissingElementsIsRepairedAndFallsBackToDefaults()
        Dim list As String = NewServerList()
        ' Entry 4 has only name, type and auto_login, whose "yes" reads as True; entry 5 has only
        ' a name.
        IO.File.WriteAllText(list, "<server_list><server id=""4""><name>Old</name><type>Local</type><auto_login>yes</auto_login></server><server id=""5""><name>No type</name></server></server_list>")
        Dim server As New TMServer("4", list)
        Assert.Equal("Old", server.Name)
        Assert.True(server.AutoLogin)
        Assert.True(server.IsInternetServer)
        Assert.Equal("No type", New TMServer("5", list).Name)
        Dim doc As New XmlDocument
        doc.Load(list)
        ' Repairs are expected to follow the type: the Local server gains matchsettings_file but
        ' no remote_url, the typeless entry gains type, and no server entry is added or
        ' duplicated.
        Assert.NotNull(doc.SelectSingleNode("//server[@id='4']/matchsettings_file"))
        Assert.Null(doc.SelectSingleNode("//server[@id='4']/remote_url"))
        Assert.NotNull(doc.SelectSingleNode("//server[@id='5']/type"))
        Assert.Equal({"server", "server"}, doc.DocumentElement.ChildNodes.Cast(Of XmlNode).Select(Function(node) node.Name))
        ' A server that is not in the list keeps its defaults.
        Assert.Equal("", New TMServer("9", list).Location)
    End Sub

    <Fact>
    Public Sub UserSettingsKeepTheirValuesAndFallBackOnBadText()
        Dim file As String = Path.Combine(NewFolder(), "UserSettings.xml")
        IO.File.WriteAllBytes(file, ServerMania.My.Resources.UserSettings)
        Dim settings As New UserSetting With {.UpdateToBeta = True, .CheckForUpdate = False}
        settings.Save(file)
        Dim loaded As New UserSetting
        loaded.Load(file)
        Assert.True(loaded.UpdateToBeta)
        Assert.False(loaded.CheckForUpdate)

        ' The same object is reloaded, so a second Load must overwrite the first one's values;
        ' "true" and "no" count as bad text and give each setting's default, False for
        ' UpdateToBeta and True for CheckForUpdate.
        IO.File.WriteAllText(file, "<user_settings><UpdateToBeta>true</UpdateToBeta><CheckForUpdate>no</CheckForUpdate></user_settings>")
        loaded.Load(file)
        Assert.False(loaded.UpdateToBeta)
        Assert.True(loaded.CheckForUpdate)
        ' A file from before a setting existed gets it empty, which reads as the setting's default.
        Assert.True(loaded.AnnounceTrack)
    End Sub

    <Fact>
    Public Sub TheSampleConfigRoundTripsAndMissingElementsAreAdded()
        Dim cfg As String = Sample(NewFolder())
        Dim config As New TMConfigFile(cfg)
        ' The sample gives XML-RPC port 5000, SuperAdmin password "SuperAdmin", remote access off
        ' and server port 2350, which Save must keep.
        Assert.Equal("5000", config.XmlRpcPort)
        Assert.Equal("SuperAdmin", config.Authorization_Password("SuperAdmin"))
        Assert.False(config.AllowRemote)
        config.Authorization_Password("Admin") = "secret"
        config.AllowRemote = True
        config.Server_Name = "Mine"
        config.Save()
        Dim loaded As New TMConfigFile(cfg)
        Assert.Equal("secret", loaded.Authorization_Password("Admin"))
        Assert.True(loaded.AllowRemote)
        Assert.Equal("Mine", loaded.Server_Name)
        Assert.Equal("2350", loaded.ServerPort)

        ' The new object reads 5005 while config still reports 2350, so each object keeps its own
        ' values rather than rereading the file.
        IO.File.WriteAllText(cfg, "<dedicated><system_config><xmlrpc_port>5005</xmlrpc_port></system_config></dedicated>")
        loaded = New TMConfigFile(cfg)
        Assert.Equal("5005", loaded.XmlRpcPort)
        Assert.Equal("2350", config.ServerPort)
        ' The file has no authorization section, so saving is expected to add the missing elements
        ' for the reload to find "u".
        loaded.Authorization_Password("User") = "u"
        loaded.Save()
        Assert.Equal("u", New TMConfigFile(cfg).Authorization_Password("User"))
    End Sub

    <Fact>
    Public Sub TheLocalServerFormKeepsTheChatColoursAndRefusesAnEmptyName()
        InitProgram()
        ' Each hex digit of "$F80" is doubled per channel: F to 255, 8 to 136, 0 to 0, as the
        ' first assert expects.
        Dim server As New TMServer With {.MessageColor = "$F80", .MessageColor2 = "$FFF"}
        Using form As New FormLocalServer
            form.LocalServer = server
            form.Show()
            Assert.Equal(Color.FromArgb(255, 255, 136, 0).ToArgb, form.ColorButtonChatMessage.CenterColor.ToArgb)
            form.TxtServerName.Text = ""
            ' Started before the click because a modal box would block this thread; DialogResult
            ' None afterwards shows the form stayed open.
            Dim answered As New Thread(Sub() AnswerWindow("Innacurate server name"))
            answered.Start()
            form.CmdOk.PerformClick()
            answered.Join()
            Assert.Equal(DialogResult.None, form.DialogResult)
            form.TxtServerName.Text = "Named"
            ' The reverse mapping keeps one digit per channel: 0, 255 and 17 (hex 11) become 0, F
            ' and 1, so "$0F1".
            form.ColorButtonChatMessage2.CenterColor = Color.FromArgb(0, 255, 17)
            form.CmdOk.PerformClick()
            Assert.Equal(DialogResult.OK, form.DialogResult)
        End Using
        ' MessageColor keeps "$F80" since only the second colour button was changed.
        Assert.Equal("$F80", server.MessageColor)
        Assert.Equal("$0F1", server.MessageColor2)
    End Sub

    <Fact>
    Public Sub CancelLeavesTheServerAsItWas()
        InitProgram()
        Dim local As New TMServer
        Using form As New FormLocalServer With {.LocalServer = local}
            form.Show()
            ' Cancel must leave UseCustomWelcomeMessage False on both servers, so the forms are
            ' expected to copy values back only on OK.
            form.CheckUseWelcomeMsg.Checked = True
            form.CmdCancel.PerformClick()
        End Using
        Dim remote As New TMServer
        Using form As New FormRemoteServer With {.RemoteServer = remote}
            form.Show()
            form.CheckUseWelcomeMsg.Checked = True
            form.CmdCancel.PerformClick()
        End Using
        Assert.False(local.UseCustomWelcomeMessage)
        Assert.False(remote.UseCustomWelcomeMessage)
    End Sub

End Class
