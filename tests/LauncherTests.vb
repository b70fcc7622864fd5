Imports System.IO
Imports System.Threading
Imports ServerMania
Imports Xunit

''' <summary>The launcher's Start tab, over a server list written as a user's would be.</summary>
Public Class LauncherTests

    ''' <summary>
    ''' InitProgram must run first because it moves UserSettingPath to a new folder; the settings,
    ''' with update checking off, and the server list are written there before FormLauncher is
    ''' created.
    ''' </summary>
    Private Function OpenLauncher(ByVal servers As String) As FormLauncher
        InitProgram()
        WriteFiles(applicationReference.UserSettingPath, "UserSettings.xml", "<user_settings><CheckForUpdate>False</CheckForUpdate></user_settings>",
                   "ServerList.xml", "<server_list>" & servers & "</server_list>")
        Dim launcher As New FormLauncher
        launcher.Show()
        Return launcher
    End Function

    <Fact>
    Public Sub StartTakesTheServerChosenInTheList()
        ' The first entry has an empty id and is expected not to appear in the list. Both ports
        ' have nothing listening, and only the status text right after the click is checked.
        Using launcher As FormLauncher = OpenLauncher(
                "<server id=""""><name>No id</name><type>Remote</type><remote_url>127.0.0.1</remote_url><remote_port>" & FreePort() & "</remote_port></server>" &
                "<server id=""1""><name>Listed</name><type>Remote</type><remote_url>127.0.0.1</remote_url><remote_port>" & FreePort() & "</remote_port></server>")
            Assert.Equal({"Listed"}, launcher.ComboServerList.Items.Cast(Of String))
            launcher.CmdStart.PerformClick()
            Assert.Equal("Status : Connecting to Listed ...", launcher.LabelStatus.Text)
        End Using
    End Sub

    <Theory>
    <InlineData("config refused")>
    <InlineData("program broken")>
    Public Sub ALocalServerThatDoesNotStartLeavesTheLauncherReady(ByVal fault As String)
        Dim serverDir As String = NewFolder()
        WriteFiles(serverDir, "UserData/Maps/MatchSettings/match.txt", "<playlist/>")
        ' "config refused" uses the server program from bin/stubs but writes no SM_serv_1.cfg, so
        ' a missing-file box and a file chooser are expected, the chooser cancelled with Escape;
        ' "program broken" has a config but an empty program file and expects an "Error" box.
        If fault = "config refused" Then
            IO.File.Copy(Path.Combine(BinDir, "stubs", "ManiaPlanetServer.exe"), Path.Combine(serverDir, "ManiaPlanetServer.exe"))
        Else
            ' A file that is not a program, as an interrupted download leaves.
            WriteFiles(serverDir, "ManiaPlanetServer.exe", "", "UserData/Config/SM_serv_1.cfg", "<dedicated/>")
        End If
        Dim answered As New Thread(Sub()
                                       If fault = "config refused" Then
                                           AnswerWindow("File not found")
                                           AnswerWindow("Choose new config file reference :", "Escape")
                                       Else
                                           AnswerWindow("Error")
                                       End If
                                   End Sub)
        Using launcher As FormLauncher = OpenLauncher("<server id=""1""><name>Mine</name><type>Local</type><location>" & serverDir &
                                                      "</location><matchsettings_file>\UserData\Maps\MatchSettings\match.txt</matchsettings_file></server>")
            answered.Start()
            launcher.CmdStart.PerformClick()
            ' DoEvents keeps the launcher's messages flowing on this thread while the other thread
            ' answers the boxes, for up to 60 seconds.
            WaitFor(Function()
                        Application.DoEvents()
                        Return Not answered.IsAlive
                    End Function)
            Assert.Equal("Status :", launcher.LabelStatus.Text)
            Assert.True(launcher.CmdStart.Enabled)
        End Using
        ' Reading the list afresh checks that no process id was recorded for a start that failed.
        Assert.Equal("", New TMServer("1", applicationReference.UserSettingPath & "\ServerList.xml").Process_Id)
    End Sub

End Class
