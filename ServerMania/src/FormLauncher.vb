Imports System.IO
Imports System.Net
Imports System.Xml.XPath
Imports System.Xml
Imports System.Threading
Imports TMXmlRpcLib

''' <summary>
''' Launcher window: it lists the configured servers, tests the XML-RPC port of the chosen one,
''' starts a local dedicated server when that test fails, and then passes the server to
''' FormController as a modal dialog. The connection test and the process start run on worker
''' threads, and two timers poll boolean flags set by those threads so the next step runs on the
''' form's thread.
''' </summary>
Public Class FormLauncher
    ''' <summary>
    ''' Created anew in the connection timer tick just before StartServer, which fills its
    ''' StartInfo; StartServerProcess then starts it on a worker thread.
    ''' </summary>
    Dim ServerProcess As Process
    ''' <summary>
    ''' Shared by the Start and Server List tabs: CmdStart_Click and the list selection handler both
    ''' reload it from ServerList.xml by Id, so whichever ran last decides which server modify,
    ''' delete and launch act on.
    ''' </summary>
    Dim SelectedServer As TMServer
    ''' <summary>
    ''' Filled by GetServerList with entries whose Id is non-empty, in file order; every entry goes
    ''' into the combo, so combo index i matches ServerList(i).
    ''' </summary>
    Dim ServerList As ArrayList
    ''' <summary>
    ''' Cleared on the form's thread before the launch thread starts, and set True by
    ''' StartServerProcess once the process Id is saved; Timer_CheckServerReady polls it.
    ''' </summary>
    Dim IsServerReady As Boolean
    ''' <summary>
    ''' Result and completion flags of the connection test; TestConnection_Thread writes the result
    ''' first and the completion flag last, so once the timer sees completion the result is final.
    ''' </summary>
    Dim IsTestConnectionCompleted, IsTestConnectionSucceeded As Boolean

    Private Sub FormLauncher_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Init global vars
        InitGlobalVars()
        Me.BackgroundImage = My.Resources.back_united
        ' Init tab pages
        Dim t As TabPage
        For Each t In Me.TabControl.TabPages
            t.BackgroundImage = My.Resources.back
        Next

        ' Set window title
        Me.Text = Application.ProductName & " v" & applicationReference.Version
        Me.Icon = My.Resources.TM_logo_red

        ' Check Server List file existence
        If Not File.Exists(applicationReference.UserSettingPath & "\ServerList.xml") Then
            ' Seeds the per-user settings folder with the embedded default server list on first
            ' run, so GetServerList and TMServer loads have a file to read.
            File.WriteAllBytes(applicationReference.UserSettingPath & "\ServerList.xml", My.Resources.ServerList)
        End If
        ' Check UserSettings file existence
        If Not File.Exists(applicationReference.UserSettingPath & "\UserSettings.xml") Then
            ' Same for the settings file, which FormClosed writes back to this path.
            File.WriteAllBytes(applicationReference.UserSettingPath & "\UserSettings.xml", My.Resources.UserSettings)
        End If

        ' Set default RaceResultDirectory value
        If userSettings.RaceResultDirectory = "" Then
            ' An empty directory setting falls back to the settings folder itself.
            userSettings.RaceResultDirectory = applicationReference.UserSettingPath
        End If

        ' Update updater
        Try
            ' A pending updater replacement is swapped in: the old Updater.exe is deleted and the
            ' .tmp file renamed over it. Any failure, such as a file in use, is swallowed and
            ' startup goes on.
            If File.Exists(applicationReference.Location & "\Updater.exe.tmp") Then
                File.Delete(applicationReference.Location & "\Updater.exe")
                File.Move(applicationReference.Location & "\Updater.exe.tmp", applicationReference.Location & "\Updater.exe")
            End If
        Catch
        End Try

        ' Check for update
        Try
            ' Runs only when the user opted in and IsConnected() returns True; any download, parse
            ' or version error lands in the Catch, is shown, and loading continues.
            If userSettings.CheckForUpdate = True AndAlso IsConnected() Then
                Dim UpdaterProcess As New Process
                UpdaterProcess.StartInfo.FileName = "Updater.exe"
                Dim m As Version = My.Application.Info.Version
                Dim myclient As New WebClient()
                Dim xmlversion As String = myclient.DownloadString(New System.Uri("http://updates.example/ServerMania/update_maniaplanet.xml"))
                Dim xmldoc As New XmlDocument
                xmldoc.LoadXml(xmlversion)
                ' Both ids are parsed with System.Version, so a missing node or text that is not a
                ' version throws into the Catch below.
                Dim newVersionBeta As New Version(xmldoc.SelectSingleNode("versions/version[type='beta']/id").InnerText)
                Dim newVersionMain As New Version(xmldoc.SelectSingleNode("versions/version[type='main']/id").InnerText)
                If newVersionMain > m Then
                    If MessageBox.Show("New version " & xmldoc.SelectSingleNode("versions/version[type='main']/id").InnerText & " is available !" & Environment.NewLine & Environment.NewLine & "Dowload new version now ?", "Update available", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                        ' The channel is the updater's only argument; End then stops this
                        ' application at once, right after the updater starts.
                        UpdaterProcess.StartInfo.Arguments = "main"
                        UpdaterProcess.Start()
                        End
                    End If
                ElseIf userSettings.UpdateToBeta And newVersionBeta > m Then
                    If MessageBox.Show("New version " & xmldoc.SelectSingleNode("versions/version[type='beta']/id").InnerText & " (beta) is available !" & Environment.NewLine & Environment.NewLine & "Dowload new version now ?", "Update available", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                        UpdaterProcess.StartInfo.Arguments = "beta"
                        UpdaterProcess.Start()
                        End
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error while checking for new version : " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' Init server combo list
        ServerList = GetServerList()
        ' Same fill as the Start tab case; with no servers the start button is disabled, since
        ' CmdStart_Click indexes ServerList by the combo selection.
        Dim i As Int32
        ComboServerList.Items.Clear()
        For i = 0 To ServerList.Count - 1
            If ServerList(i).Id <> "" Then
                ComboServerList.Items.Add(ServerList(i).Name)
            End If
        Next
        ' If list > 0 then combo select on first element
        If ComboServerList.Items.Count > 0 Then
            ComboServerList.SelectedIndex = 0
        Else
            CmdStart.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Persists the options changed through the checkboxes, which only update userSettings in
    ''' memory.
    ''' </summary>
    Private Sub FormLauncher_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Save User Settings
        userSettings.Save(applicationReference.UserSettingPath & "\UserSettings.xml")
    End Sub

    Private Sub CmdStart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdStart.Click
        ' Connect to selected server
        Dim ServerId As String = ServerList(ComboServerList.SelectedIndex).Id
        ' Relies on the combo index equalling the ServerList index; the full record, including its
        ' config file, is then loaded from ServerList.xml by Id.
        SelectedServer = New TMServer(ServerId, applicationReference.UserSettingPath & "\ServerList.xml")

        ' Launch server connection test thread
        ProgressBar.Style = ProgressBarStyle.Marquee
        ' The UI enters a busy state here; each end of the test and launch path restores the
        ' Blocks style, "Status :" and an enabled start button.
        CmdStart.Enabled = False
        LabelStatus.Text = "Status : Connecting to " & SelectedServer.Name & " ..."
        ' Both steps run on the form's thread, so no tick can run between them; the flag is
        ' cleared before the thread starts, so a first tick cannot act on a previous test's True.
        Timer_TestServerConnection.Start()
        Me.IsTestConnectionCompleted = False
        Dim ThreadTestConnection As New Thread(AddressOf TestConnection_Thread)
        ThreadTestConnection.Start()
    End Sub

    ''' <summary>
    ''' Runs on a worker thread and touches no controls: it only reads SelectedServer and writes the
    ''' two test flags.
    ''' </summary>
    Sub TestConnection_Thread()
        ' Select Ip and port to connect
        Dim Port As Int32
        Dim IP As String = Nothing
        ' Local servers are reached on loopback at the XML-RPC port from their config file; remote
        ' ones at RemoteUrl or an address resolved from it, with RemotePort.
        If SelectedServer.Type = "Local" Then
            IP = "127.0.0.1"
            Port = CInt(SelectedServer.CfgFile.XmlRpcPort)
        Else
            If IsIPAddress(SelectedServer.RemoteUrl) Then
                IP = SelectedServer.RemoteUrl
            Else
                ' For a host name, IP ends as the last resolved entry if that entry passes
                ' IsIPAddress, otherwise Nothing; an empty list also leaves Nothing.
                Dim IPList As ArrayList = GetIPaddresses(SelectedServer.RemoteUrl)
                If IPList.Count = 0 Then
                    IP = Nothing
                Else
                    Dim p As String
                    For Each p In IPList
                        If IsIPAddress(p) Then
                            IP = p
                        Else
                            IP = Nothing
                        End If
                    Next
                End If
            End If
            Port = CInt(SelectedServer.RemotePort)
        End If

        ' Try to connect
        IsTestConnectionSucceeded = True
        ' Success is assumed and cleared only if creating the client throws; the client is
        ' disposed at once because the test needs nothing beyond its creation.
        Dim client As XmlRpcClient
        Try
            client = New XmlRpcClient(IP, Port)
            client.Dispose()
        Catch
            IsTestConnectionSucceeded = False
        End Try
        ' Signal end of test
        Me.IsTestConnectionCompleted = True
    End Sub

    ''' <summary>
    ''' Fires on the form's thread; until the worker sets the completion flag, each tick returns at
    ''' once.
    ''' </summary>
    Private Sub Timer_TestServerConnection_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_TestServerConnection.Tick
        ' Wait for test completion
        If Not IsTestConnectionCompleted Then
            Exit Sub
        End If

        ' Stopped before any dialog opens, since ShowDialog keeps pumping messages and later ticks
        ' would otherwise reopen the controller.
        Timer_TestServerConnection.Stop()
        ' If local test fail, then start server
        If Not IsTestConnectionSucceeded And SelectedServer.Type = "Local" Then
            ' Start a Trackmania local dedicated server and then try to connect
            ServerProcess = New Process
            ' Only a failed local test leads to a launch, and a failed remote test falls to the
            ' error branch. ServerProcess must exist before this call, because StartServer fills
            ' its StartInfo.
            StartServer(SelectedServer)
        ElseIf IsTestConnectionSucceeded Then
            ' Start controller
            Me.Hide()
            ' The controller's default instance gets the server and runs modally while the
            ' launcher is hidden; Dispose gives the next launch a fresh instance.
            FormController.CurrentServer = SelectedServer
            FormController.ShowDialog()
            FormController.Dispose()
            Me.Show()
            ProgressBar.Style = ProgressBarStyle.Blocks
            LabelStatus.Text = "Status :"
            CmdStart.Enabled = True
        Else
            ' Else warn user test failed
            MessageBox.Show("Could not connect to server", "Connection error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ProgressBar.Style = ProgressBarStyle.Blocks
            LabelStatus.Text = "Status :"
            CmdStart.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Checks the server executable, match settings and config file, builds the command line, then
    ''' starts the process on a thread; each early exit restores the start UI that CmdStart_Click
    ''' left busy.
    ''' </summary>
    Sub StartServer(ByVal _serv As TMServer)
        Try
            ' Check ManiaPlanetServer.exe presence
            If Not File.Exists(_serv.Location & "\ManiaPlanetServer.exe") Then
                MessageBox.Show("No TrackmaniaServer found at specified location." & Environment.NewLine & "Please check server options.", "File not found", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ProgressBar.Style = ProgressBarStyle.Blocks
                LabelStatus.Text = "Status :"
                CmdStart.Enabled = True
                Exit Sub
            End If
            ' Check non empty match settings value
            If Not File.Exists(_serv.Location & _serv.MatchSettingsFile) Then
                ' MatchSettingsFile is appended straight to Location, so it is expected to begin
                ' with a backslash, such as "\UserData\Maps\MatchSettings\m.txt".
                MessageBox.Show("No MatchSettings file specified." & Environment.NewLine & "Please check server options.", "No matchings file set", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ProgressBar.Style = ProgressBarStyle.Blocks
                LabelStatus.Text = "Status :"
                CmdStart.Enabled = True
                Exit Sub
            End If

            ' If cfg file doesn't exists ask for reference file to copy
            If Not File.Exists(_serv.CfgFile.FileName) Then
                If MessageBox.Show("Server config file """ & _serv.CfgFile.FileName & """ missing." & Environment.NewLine & "Would you like to rebuild config file from another one ?", "File not found", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
                    ' Open browse for folder dialog
                    OpenFileDialog.Reset()
                    ' The dialog opens in the config folder. A pick is accepted only if its path,
                    ' with / turned into \ on both sides, contains Location\UserData\Config: with
                    ' Location "C:/Srv", "C:\Srv\UserData\Config\a.cfg" passes. The accepted file
                    ' is copied to SM_serv_<Id>.cfg, and File.Copy without overwrite throws if
                    ' that file exists, which the outer Catch reports.
                    OpenFileDialog.Title = "Choose new config file reference :"
                    OpenFileDialog.Multiselect = False
                    ' Init folder
                    If Directory.Exists(_serv.Location) Then
                        OpenFileDialog.InitialDirectory = _serv.Location & "\UserData\Config"
                    End If
                    ' First OpenFileDialog
                    If OpenFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                        ' Check new selected folder
                        If OpenFileDialog.FileName.Replace("/", "\").Contains(_serv.Location.Replace("/", "\") & "\UserData\Config") Then
                            ' Copy cfg default file
                            File.Copy(OpenFileDialog.FileName, _serv.Location & "\UserData\Config\SM_serv_" & _serv.Id & ".cfg")
                            ' Init object value
                            _serv.CfgFile.FileName = OpenFileDialog.FileName
                            ' CfgFile now names the chosen file; Load reads it and Save stores the
                            ' server record.
                            _serv.CfgFile.Load()
                            _serv.Save()
                        Else
                            MessageBox.Show("Config File must be located in : " & _serv.Location & "\UserData\Config", "Invalid path", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If
                    End If
                    ' With the dialog cancelled or the file refused, there is no config to start with
                    If Not File.Exists(_serv.CfgFile.FileName) Then
                        ProgressBar.Style = ProgressBarStyle.Blocks
                        LabelStatus.Text = "Status :"
                        CmdStart.Enabled = True
                        Exit Sub
                    End If
                Else
                    ProgressBar.Style = ProgressBarStyle.Blocks
                    LabelStatus.Text = "Status :"
                    CmdStart.Enabled = True
                    Exit Sub
                End If
            End If

            ' Set the start path of ManiaPlanetServer.exe
            ServerProcess.StartInfo.WorkingDirectory = _serv.Location

            ' Start args
            If _serv.IsRelayServer Then
                ' The config argument is the path relative to UserData\Config: with Location
                ' "C:\Srv" and FileName "C:\Srv\UserData\Config\SM_serv_3.cfg" it becomes
                ' "/dedicated_cfg=SM_serv_3.cfg". Relay servers join another server by login and
                ' password instead of loading match settings.
                ServerProcess.StartInfo.Arguments = "/dedicated_cfg=" & _serv.CfgFile.FileName.Replace(_serv.Location & "\UserData\Config\", "") & " /join=" & _serv.RelayLogin & " /joinpassword=" & _serv.RelayPassword & " /noautoquit"
            Else
                ' Match settings are passed relative to the maps folder:
                ' "\UserData\Maps\MatchSettings\m.txt" becomes
                ' "/game_settings=\MatchSettings\m.txt".
                ServerProcess.StartInfo.Arguments = "/dedicated_cfg=" & _serv.CfgFile.FileName.Replace(_serv.Location & "\UserData\Config\", "") & " /game_settings=" & _serv.MatchSettingsFile.Replace("\UserData\Maps", "") & " /noautoquit"
            End If
            ' Non-internet servers also get /lan.
            If _serv.IsInternetServer = False Then
                ServerProcess.StartInfo.Arguments &= " /lan"
            End If
            ' The title argument is added for every server, relay or not.
            ServerProcess.StartInfo.Arguments &= " /title=TMCanyon"

            ' Set path to ManiaPlanetServer.exe
            ServerProcess.StartInfo.FileName = IO.Path.Combine(_serv.Location, "ManiaPlanetServer.exe")

            ' Set status message
            LabelStatus.Text = "Status : Server off > Launching " & SelectedServer.Name & " ..."

            ' Start Check server ready Timer
            Timer_CheckServerReady.Start()
            ' Cleared on the form's thread after the timer starts and before the launch thread
            ' exists, so no tick can act on a previous launch's True.
            Me.IsServerReady = False
            ' Start a thread
            Dim newThread As New Thread(AddressOf StartServerProcess)
            newThread.Start()
        Catch ex As Exception
            MessageBox.Show("Error : " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Worker thread body. A start failure is passed to the form's thread with Invoke, because
    ''' controls may only be touched there. On success it waits for the process to go idle, records
    ''' its Id in the server record, and only then raises IsServerReady.
    ''' </summary>
    Private Sub StartServerProcess()
        Try
            ServerProcess.Start()
        Catch ex As Exception
            ' Told on the form's thread, which resets the status controls
            Me.Invoke(New MethodInvoker(Sub()
                                            Timer_CheckServerReady.Stop()
                                            MessageBox.Show("Error : " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                            ProgressBar.Style = ProgressBarStyle.Blocks
                                            LabelStatus.Text = "Status :"
                                            CmdStart.Enabled = True
                                        End Sub))
            Exit Sub
        End Try
        Try
            ' WaitForInputIdle throws InvalidOperationException when the process has no graphical
            ' interface; that case is ignored and the launch goes on.
            ServerProcess.WaitForInputIdle()
        Catch ex As InvalidOperationException
            ' A server with no message loop has no idle state to wait for
        End Try
        ' Process_Id is saved to ServerList.xml before the ready flag is set, so the stored Id is
        ' in place by the time the controller opens.
        SelectedServer.Process_Id = ServerProcess.Id
        SelectedServer.Save()
        Me.IsServerReady = True
    End Sub

    ''' <summary>
    ''' Same polling pattern as the connection timer; stopping it first keeps ticks from reopening
    ''' the controller while ShowDialog pumps messages.
    ''' </summary>
    Private Sub Timer_CheckServerReady_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_CheckServerReady.Tick
        ' Wait for server ready
        If Not Me.IsServerReady Then
            Exit Sub
        End If

        ' Launch Controller
        Timer_CheckServerReady.Stop()
        Me.Hide()
        FormController.CurrentServer = SelectedServer
        FormController.ShowDialog()
        FormController.Dispose()
        Me.Show()

        ' Init UI
        ProgressBar.Style = ProgressBarStyle.Blocks
        LabelStatus.Text = "Status :"
        CmdStart.Enabled = True
    End Sub


    ''' <summary>
    ''' Reads ServerList.xml into light TMServer objects holding only Id, Name and Type; full
    ''' records are loaded later by Id. A missing file gives an empty list, and on an error the
    ''' message is shown and the entries read so far are returned.
    ''' </summary>
    Private Function GetServerList() As ArrayList
        Dim TmpArray As New ArrayList
        Try
            If File.Exists(applicationReference.UserSettingPath & "\ServerList.xml") Then
                Dim ServerInfo As TMServer
                Dim ServerXPath As New XPathDocument(applicationReference.UserSettingPath & "\ServerList.xml")
                Dim nav As XPathNavigator = ServerXPath.CreateNavigator
                Dim NodeList As XPathNodeIterator = nav.Select(nav.Compile("//server"))

                ' Init array
                While NodeList.MoveNext
                    ServerInfo = New TMServer
                    ' An absent id attribute gives an empty string, and such entries are left out
                    ' below.
                    ServerInfo.Id = NodeList.Current.GetAttribute("id", "")
                    ' Name comes from the first child called name; MoveToFollowing then finds the
                    ' next type element in document order after it.
                    NodeList.Current.MoveToChild("name", "")
                    ServerInfo.Name = NodeList.Current.Value
                    NodeList.Current.MoveToFollowing("type", "")
                    ServerInfo.Type = NodeList.Current.Value
                    If ServerInfo.Id <> "" Then TmpArray.Add(ServerInfo)
                End While
            End If

        Catch ex As Exception
            MessageBox.Show("Error : " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return TmpArray
    End Function

    ''' <summary>
    ''' Branches on the tab caption text, so renaming a tab needs a matching change here.
    ''' </summary>
    Private Sub TabControl_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl.SelectedIndexChanged
        Select Case Me.TabControl.SelectedTab.Text
            Case "Start"
                Try
                    ' Init server combo list
                    ServerList = GetServerList()
                    ' The combo is re-read each time Start is shown, to pick up servers added,
                    ' edited or deleted on the Server List tab; unlike the Load handler, this also
                    ' re-enables the start button. Errors are swallowed.
                    Dim i As Int32
                    ComboServerList.Items.Clear()
                    For i = 0 To ServerList.Count - 1
                        If ServerList(i).Id <> "" Then
                            ComboServerList.Items.Add(ServerList(i).Name)
                        End If
                    Next
                    ' If list > 0 then combo select on first element
                    If ComboServerList.Items.Count > 0 Then
                        ComboServerList.SelectedIndex = 0
                        CmdStart.Enabled = True
                    Else
                        CmdStart.Enabled = False
                    End If
                Catch
                End Try
            Case "Server List"
                UpdateServerList()
            ' Setting Checked raises the CheckedChanged handlers, which write the same values back
            ' to userSettings.
            Case "Options"
                CheckBox_CheckForUpdate.Checked = userSettings.CheckForUpdate
                CheckBox_UpdateToBeta.Checked = userSettings.UpdateToBeta
        End Select
    End Sub

    ''' <summary>
    ''' Refills the list view from the file. Each item's Tag keeps the server Id, which the
    ''' selection handler uses to load the full record and CmdAdd_Click uses to number new remote
    ''' servers. An error stops the fill, keeping whatever items were already added.
    ''' </summary>
    Public Sub UpdateServerList()
        Try
            Dim ServerItem As ListViewItem
            Dim i As Int32
            ServerList = GetServerList()
            ListViewServer.Items.Clear()
            For i = 0 To ServerList.Count - 1
                If ServerList(i).Id <> "" Then
                    ' Init selected server
                    ServerItem = New ListViewItem(CType(ServerList(i), TMServer).Name)
                    ServerItem.Tag = ServerList(i).Id
                    ' Server type
                    ServerItem.SubItems.Add(ServerList(i).Type)
                    ListViewServer.Items.Add(ServerItem)
                End If
            Next
        Catch
        End Try
    End Sub

    Private Sub ListViewServer_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListViewServer.SelectedIndexChanged
        ' Update selected server
        If ListViewServer.SelectedItems.Count > 0 Then
            ' Loads the full record by the Tag Id; deselecting every item leaves SelectedServer at
            ' its last value.
            SelectedServer = New TMServer(ListViewServer.SelectedItems(0).Tag, applicationReference.UserSettingPath & "\ServerList.xml")
        End If
    End Sub

    ''' <summary>
    ''' Acts on SelectedServer as set by the list selection handler; editor forms are default
    ''' instances, disposed afterwards so the next use starts fresh.
    ''' </summary>
    Private Sub CmdModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdModify.Click
        ' Check if there is a server selected
        If ListViewServer.SelectedItems.Count > 0 Then
            ' Types other than "Local" and "Remote" match no case and do nothing.
            Select Case SelectedServer.Type
                Case "Local"
                    ' Init global var
                    FormLocalServer.LocalServer = SelectedServer
                    If FormLocalServer.ShowDialog() = vbOK Then
                        ' Recover results
                        SelectedServer = FormLocalServer.LocalServer
                        SelectedServer.Save()
                        ' Update server list
                        UpdateServerList()
                    End If
                    FormLocalServer.Dispose()
                Case "Remote"
                    ' Init global var
                    FormRemoteServer.RemoteServer = SelectedServer
                    If FormRemoteServer.ShowDialog() = vbOK Then
                        ' Recover results
                        SelectedServer = FormRemoteServer.RemoteServer
                        SelectedServer.Save()
                        ' Update server list
                        UpdateServerList()
                    End If
                    FormRemoteServer.Dispose()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Asks for the server type, then opens the matching editor; cancelling either dialog adds
    ''' nothing.
    ''' </summary>
    Private Sub CmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAdd.Click
        Dim NewServer As New TMServer
        ' Show Server Type form
        If FormServerType.ShowDialog() = DialogResult.OK Then
            Dim ServerType As String = FormServerType.ServerType
            Select Case ServerType
                Case "Local"
                    ' Check all data of server and save to xml file
                    If FormLocalServer.ShowDialog() = vbOK Then
                        ' Recover result
                        NewServer = FormLocalServer.LocalServer
                        NewServer.Type = ServerType
                        NewServer.XmlSource = applicationReference.UserSettingPath & "\ServerList.xml"
                        ' Add config folder if don't exists
                        If Not Directory.Exists(NewServer.Location & "\UserData\Config") Then
                            ' The config folder must exist before the sample cfg is written into
                            ' it.
                            Directory.CreateDirectory(NewServer.Location & "\UserData\Config")
                        End If

                        ' Add to File
                        NewServer.Add()

                        ' Copy cfg default file
                        File.WriteAllBytes(NewServer.Location & "\UserData\Config\SM_serv_" & NewServer.Id & ".cfg", My.Resources.sample)
                        ' First init server value for cfg then Save
                        NewServer.CfgFile.Server_Name = NewServer.Name
                        ' The sample config is written under a name built from NewServer.Id after
                        ' Add(), then given the server name and saved, so each new local server
                        ' starts with its own cfg file.
                        NewServer.CfgFile.FileName = NewServer.Location & "\UserData\Config\SM_serv_" & NewServer.Id & ".cfg"
                        NewServer.CfgFile.Save()

                        ' Update server list
                        UpdateServerList()
                    End If
                    FormLocalServer.Dispose()
                Case "Remote"
                    If FormRemoteServer.ShowDialog() = vbOK Then
                        ' Recover results
                        NewServer = FormRemoteServer.RemoteServer
                        NewServer.Type = ServerType
                        NewServer.XmlSource = applicationReference.UserSettingPath & "\ServerList.xml"

                        ' Remote Ids follow the last list item's Tag: if that Id is "4", the new
                        ' one is 5, and an empty list starts at 1. The list is in file order, so
                        ' this is the last server in the file.
                        If ListViewServer.Items.Count > 0 Then
                            NewServer.Id = CInt(ListViewServer.Items(ListViewServer.Items.Count - 1).Tag) + 1
                        Else
                            NewServer.Id = 1
                        End If
                        ' Add to file
                        NewServer.Add()
                        ' Update server list
                        UpdateServerList()
                    End If
                    FormRemoteServer.Dispose()
            End Select
        End If
        FormServerType.Dispose()
    End Sub

    Private Sub CmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdDelete.Click
        ' Check if there is a server selected
        If ListViewServer.SelectedItems.Count > 0 Then
            ' The default button is No, so pressing Enter cancels the delete.
            If MessageBox.Show("Really delete the selected server : " & SelectedServer.Name & " ?", "Delete Server", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                ' Delete server to Xml file
                SelectedServer.Delete()
                ' Update server list
                UpdateServerList()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the About window only when no launch is in progress, meaning the start button is
    ''' enabled or there are no servers at all.
    ''' </summary>
    Private Sub XPictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XPictureBox1.Click
        ' Launch FormAbout window
        If Me.CmdStart.Enabled = True Or Me.ComboServerList.Items.Count <= 0 Then
            Me.Hide()
            ' The shared background picture is set before FormAbout is shown.
            backgroundPicture = My.Resources.back_united
            FormAbout.ShowDialog()
            Me.Show()
        End If
    End Sub

    ''' <summary>
    ''' Changes go to userSettings in memory and reach disk when the launcher closes.
    ''' </summary>
    Private Sub CheckBox_CheckForUpdate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_CheckForUpdate.CheckedChanged
        userSettings.CheckForUpdate = Me.CheckBox_CheckForUpdate.Checked
    End Sub

    Private Sub CheckBox_UpdateToBeta_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_UpdateToBeta.CheckedChanged
        userSettings.UpdateToBeta = Me.CheckBox_UpdateToBeta.Checked
    End Sub
End Class
