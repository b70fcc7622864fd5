' The launcher form keeps a list of TrackMania servers in ServerList.xml beside the application
' and shows it twice: as names in a combo on the Start tab and as rows in a list view on the
' Server List tab, where servers are added, modified and deleted. Starting a server is split
' across threads and timers: CmdStart_Click runs TestConnection_Thread on a worker, and
' Timer_TestServerConnection polls the flags it sets from the UI thread. If a local server does
' not answer, StartServer prepares the process and StartServerProcess launches it on another
' worker, raising IsServerReady, which Timer_CheckServerReady polls. Either path ends by hiding
' this form while FormController is shown modally, then restoring the status controls. ServerList
' and SelectedServer are shared by all of these handlers, so the last selection in either the
' combo launch or the list view decides which server the next action uses.
Imports System.Threading
Imports System.IO
Imports TMXmlRpcLib
Imports NETXP.Library
Imports System.Xml
Imports EasyUpdateDll
Imports Microsoft.Win32

Partial Public Class frmLauncher

    ''' <summary>
    ''' Created anew in the connection timer tick for each local launch; StartServer fills its
    ''' StartInfo on the UI thread and StartServerProcess starts it on a worker.
    ''' </summary>
    Private ServerProcess As Process
    ''' <summary>
    ''' Set both by CmdStart_Click and by selecting a row in ListViewServer, so the Server List
    ''' buttons and the launch path share whichever server was picked last.
    ''' </summary>
    Private SelectedServer As TMServer
    ''' <summary>
    ''' Untyped list of TMServer objects, reloaded from the XML each time a tab needs it; members
    ''' such as Id and Name are reached late-bound.
    ''' </summary>
    Private ServerList As ArrayList
    ''' <summary>
    ''' Written only by the start worker thread and read by Timer_CheckServerReady; reset to False
    ''' before each launch so a previous launch's True is not taken as ready.
    ''' </summary>
    Private IsServerReady As Boolean
    ''' <summary>
    ''' Set last by TestConnection_Thread so the timer reads IsTestConnectionSucceeded only once its
    ''' value is final.
    ''' </summary>
    Private IsTestConnectionCompleted As Boolean
    Private IsTestConnectionSucceeded As Boolean

    Private Sub frmLauncher_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        InitGlobalVars()
        Me.BackgroundImage = My.Resources.back_2

        Dim tp As TabPage
        For Each tp In TabControl.TabPages
            tp.BackgroundImage = My.Resources.back
        Next

        Me.Text = System.Windows.Forms.Application.ProductName & " v" & applicationReference.Version & " (UE)"
        Me.Icon = My.Resources.TM_logo_red

        ' The embedded default list is written only when no file exists, so servers the user added
        ' survive restarts.
        If Not File.Exists(applicationReference.Location & "\ServerList.xml") Then
            File.WriteAllBytes(applicationReference.Location & "\ServerList.xml", My.Resources.ServerList)
        End If

        'SET REGISTRY
        Try
            Dim regKey As RegistryKey
            ' A failed write under LocalMachine, as without administrator rights, is passed over,
            ' and the update check still runs.
            Try
                regKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\Meldavel\TmTools\ServerMania")
                regKey.SetValue("version", applicationReference.Version)
                regKey.Close()
            Catch
            End Try
            'CheckUpdate
            If IsConnected() Then
                Dim up As New EasyUpdate()
                ' An update is offered only when EasyUpdate says the program is out of date and
                ' the remote version is strictly greater; comparing as Version makes 1.10 greater
                ' than 1.9, where string order would not. A malformed version string throws, and
                ' the outer Catch then skips the rest of the check.
                If up.ToDate("ServerMania") = False And New Version(up.getVersion("ServerMania")) > New Version(applicationReference.Version) Then
                    If MessageBox.Show("New version " & up.getVersion("ServerMania").ToString & " is available !" & vbNewLine & vbNewLine & "Dowload new version now ?", "Update available", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                        up.DownloadNewVersion("ServerMania")
                    End If
                End If
            End If
        Catch
        End Try

        ServerList = GetServerList()

        ComboServerList.Items.Clear()

        Dim j As Integer
        ' With an empty list the loop runs no times and the combo stays empty, which
        ' CmdStart_Click checks for.
        For j = 0 To ServerList.Count - 1
            If ServerList(j).Id <> "" Then
                ComboServerList.Items.Add(ServerList(j).Name)
            End If
        Next j

        ' Selecting the first entry keeps SelectedIndex from being -1 when CmdStart_Click indexes
        ' ServerList with it.
        If ComboServerList.Items.Count > 0 Then
            ComboServerList.SelectedIndex = 0
        End If

    End Sub

    Private Sub CmdStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdStart.Click

        If ComboServerList.Items.Count < 1 Then Exit Sub

        ' The combo index is used directly as a ServerList index, so both must hold the same
        ' entries in the same order; entries with an empty Id are left out of both.
        Dim selId As String = ServerList(ComboServerList.SelectedIndex).Id
        ' The server is rebuilt from its Id and the XML path rather than reusing the ServerList
        ' entry, which GetServerList fills only with Id, Name and Type; the launch path needs
        ' fields such as CfgFile, RemoteUrl and Location.
        SelectedServer = New TMServer(selId, applicationReference.Location & "\ServerList.xml")

        ProgressBar.Style = ProgressBarStyle.Marquee
        CmdStart.Enabled = False
        LabelStatus.Text = "Status : Connecting to " & SelectedServer.Name & " ..."
        ' The timer tick also runs on the UI thread, so it cannot fire before this handler resets
        ' the flag below and starts the worker.
        Timer_TestServerConnection.Start()
        IsTestConnectionCompleted = False

        Dim testThread As New Thread(AddressOf TestConnection_Thread)
        testThread.Start()

    End Sub

    Sub TestConnection_Thread()

        Dim serv_ip As String
        Dim serv_port As Integer

        ' Local servers are reached over loopback on the XML-RPC port from their config file;
        ' remote ones use the stored host and port, with a host name resolved and its first
        ' address taken.
        If SelectedServer.Type = "Local" Then
            serv_ip = "127.0.0.1"
            serv_port = SelectedServer.CfgFile.XmlRpcPort
        Else
            If IsIPAddress(SelectedServer.RemoteUrl) = True Then
                serv_ip = SelectedServer.RemoteUrl
            Else
                Dim tmpIp As ArrayList
                tmpIp = GetIPaddresses(SelectedServer.RemoteUrl)
                serv_ip = tmpIp(0).ToString
            End If
            serv_port = SelectedServer.RemotePort
        End If


        ' Success is assumed and cleared only if constructing the XML-RPC client throws; building
        ' the client is the whole connection test.
        IsTestConnectionSucceeded = True

        Dim rpcClient As TMXmlRpcLib.XmlRpcClient

        Try
            rpcClient = New TMXmlRpcLib.XmlRpcClient(serv_ip, serv_port)
        Catch
            IsTestConnectionSucceeded = False
        End Try

        IsTestConnectionCompleted = True

    End Sub

    Private Sub Timer_TestServerConnection_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_TestServerConnection.Tick

        ' Polls until the worker has finished. A failed local test means the server is not
        ' running, so it is started; a failed remote test ends in an error; a success opens the
        ' controller without starting another process.
        If IsTestConnectionCompleted = True Then

            Timer_TestServerConnection.Stop()
            If IsTestConnectionSucceeded = False And SelectedServer.Type = "Local" Then
                ServerProcess = New Process
                StartServer(SelectedServer)
            ElseIf IsTestConnectionSucceeded = True Then
                'Connection succeeded - Launching controller
                If SelectedServer.Type = "Local" And Not File.Exists(SelectedServer.Location & "\TrackManiaServer.exe") Then
                    MessageBox.Show("No TrackManiaServer found at specified location." & Environment.NewLine & "Please check server options.", "File not found", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    ProgressBar.Style = ProgressBarStyle.Blocks
                    LabelStatus.Text = "Status :"
                    CmdStart.Enabled = True
                Else
                    ' ShowDialog blocks this tick until the controller closes; the timer was
                    ' stopped first so the tick cannot run again meanwhile.
                    Me.Hide()
                    Dim frm As New FormController
                    frm.CurrentServer = SelectedServer
                    frm.ShowDialog()
                    frm.Dispose()
                    Me.Show()
                    ProgressBar.Style = ProgressBarStyle.Blocks
                    LabelStatus.Text = "Status :"
                    CmdStart.Enabled = True
                End If
            Else
                MessageBox.Show("Could not connect to server", "Connection error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ProgressBar.Style = ProgressBarStyle.Blocks
                LabelStatus.Text = "Status :"
                CmdStart.Enabled = True
            End If

        End If

    End Sub

    Sub StartServer(ByVal _serv As TMServer)

        Try
            ' Both files are checked here on the UI thread so a missing file gives a message and
            ' resets the controls before any thread or timer starts.
            If Not File.Exists(_serv.Location & "\TrackManiaServer.exe") Then
                MessageBox.Show("No TrackManiaServer found at specified location." & Environment.NewLine & "Please check server options.", "File not found", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ProgressBar.Style = ProgressBarStyle.Blocks
                LabelStatus.Text = "Status :"
                CmdStart.Enabled = True
                Exit Sub
            End If

            If Not File.Exists(_serv.CfgFile.FileName) Then
                MessageBox.Show("No Config file found at specified location." & Environment.NewLine & "Please check options.", "File not found", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ProgressBar.Style = ProgressBarStyle.Blocks
                LabelStatus.Text = "Status :"
                CmdStart.Enabled = True
                Exit Sub
            End If

            ServerProcess.StartInfo.WorkingDirectory = _serv.Location
            ' Paths are passed relative to the server's folders: with Location C:\TM and config
            ' C:\TM\GameData\Config\SM_serv_3.cfg the argument is /dedicated_cfg=SM_serv_3.cfg.
            ' Replace is case-sensitive, so a path outside those folders, or spelled with other
            ' casing, is passed whole.
            ServerProcess.StartInfo.Arguments = "/dedicated_cfg=" & _serv.CfgFile.FileName.Replace(_serv.Location & "\GameData\Config\", "") & " /game_settings=" & _serv.MatchSettingsFile.Replace("\GameData\Tracks", "")
            If _serv.IsInternetServer = True Then
                ServerProcess.StartInfo.Arguments &= " /internet"
            End If

            ServerProcess.StartInfo.FileName = "TrackManiaServer.exe"

            LabelStatus.Text = "Status : Server off > Launching " & SelectedServer.Name & " ..."
            ' Timer start and flag reset happen on the UI thread before the worker exists, as in
            ' CmdStart_Click.
            Timer_CheckServerReady.Start()
            IsServerReady = False

            Dim StartServer_Thread As New Thread(AddressOf StartServerProcess)
            StartServer_Thread.Start()

        Catch ex As Exception
            MessageBox.Show("Error : " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ProgressBar.Style = ProgressBarStyle.Blocks
            LabelStatus.Text = "Status :"
            CmdStart.Enabled = True
        End Try

    End Sub

    Private Sub StartServerProcess()
        Try
            ' Runs on a worker thread, so a start failure is reported through Invoke instead of
            ' touching the controls directly.
            ServerProcess.Start()
        Catch ex As Exception
            ' Told on the form's thread, which resets the status controls.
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
            ' Waits until the server's message loop is idle, so the controller opens only after
            ' the server has come up.
            ServerProcess.WaitForInputIdle()
        Catch ex As InvalidOperationException
            ' A server with no message loop has no idle state to wait for.
        End Try
        ' The process id is saved to the server's record before the ready flag is raised, so it is
        ' stored by the time the controller opens.
        SelectedServer.Process_Id = ServerProcess.Id
        SelectedServer.Save()
        IsServerReady = True
    End Sub

    Private Sub Timer_CheckServerReady_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_CheckServerReady.Tick

        ' Same ending as the successful connection test: hide, show the controller modally, then
        ' restore this form and its status controls.
        If IsServerReady = True Then
            Timer_CheckServerReady.Stop()
            Me.Hide()
            Dim frm As New FormController
            frm.CurrentServer = SelectedServer
            frm.ShowDialog()
            frm.Dispose()
            Me.Show()
            ProgressBar.Style = ProgressBarStyle.Blocks
            LabelStatus.Text = "Status :"
            CmdStart.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Reads each child of the first server_list element into a TMServer carrying only Id, Name and
    ''' Type. Any error shows its message and returns what was read so far, so a missing server_list
    ''' element yields an empty list.
    ''' </summary>
    Private Function GetServerList() As ArrayList

        Dim xmlDoc As New XmlDocument()
        Dim _serverList As New ArrayList()
        Dim oServer As TMServer
        Try
            If File.Exists(applicationReference.Location & "\ServerList.xml") Then
                xmlDoc.Load(applicationReference.Location & "\ServerList.xml")
                Dim listItems As XmlNodeList = xmlDoc.GetElementsByTagName("server_list")
                For Each listItem As XmlNode In listItems(0).ChildNodes
                    oServer = New TMServer
                    For Each listItemChild As XmlNode In listItem.ChildNodes
                        ' Only the first attribute is checked, and only while looping over child
                        ' nodes, so a server element with no children keeps an empty Id and is
                        ' left out of the list.
                        If listItem.Attributes(0).Name = "id" Then
                            oServer.Id = listItem.Attributes(0).Value
                        End If
                        Select Case listItemChild.Name
                            Case "name"
                                oServer.Name = listItemChild.InnerText
                            Case "type"
                                oServer.Type = listItemChild.InnerText
                        End Select
                    Next listItemChild
                    ' Entries without an Id are dropped here, so the Id checks in the callers hold
                    ' for every entry this returns.
                    If oServer.Id <> "" Then _serverList.Add(oServer)
                Next listItem
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Return _serverList

    End Function

    Private Sub TabControl_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl.SelectedIndexChanged

        ' Chooses by the tab's caption, so renaming a tab silently stops its list from being
        ' reloaded.
        Select Case TabControl.SelectedTab.Text
            Case "Start"
                Try
                    ServerList = GetServerList()

                    ComboServerList.Items.Clear()

                    Dim j As Integer
                    For j = 0 To ServerList.Count - 1
                        If ServerList(j).Id <> "" Then
                            ComboServerList.Items.Add(ServerList(j).Name)
                        End If
                    Next j

                    If ComboServerList.Items.Count > 0 Then
                        ComboServerList.SelectedIndex = 0
                    End If
                Catch
                End Try
            Case "Server List"
                UpdateServerList()
        End Select

    End Sub

    ''' <summary>
    ''' Clears and refills the list view from a fresh read of the XML; any error leaves it as far as
    ''' it got.
    ''' </summary>
    Public Sub UpdateServerList()
        ' Update ListView control
        Try
            ServerList = GetServerList()

            ListViewServer.Items.Clear()

            Dim i As Integer
            For i = 0 To ServerList.Count - 1
                If ServerList(i).Id <> "" Then

                    Dim objItem As New ListViewItem(CType(ServerList(i), TMServer).Name)
                    ' The Id in Tag is what ListViewServer_SelectedIndexChanged reloads the server
                    ' by and what CmdAdd_Click counts new Ids from.
                    objItem.Tag = ServerList(i).Id
                    objItem.SubItems.Add(ServerList(i).Type)
                    ListViewServer.Items.Add(objItem)

                End If
            Next i
        Catch
        End Try

    End Sub

    Private Sub ListViewServer_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListViewServer.SelectedIndexChanged

        If ListViewServer.SelectedItems.Count > 0 Then
            ' Loads the full record for the clicked row, replacing whatever server CmdStart_Click
            ' last chose.
            SelectedServer = New TMServer(ListViewServer.SelectedItems(0).Tag, applicationReference.Location & "\ServerList.xml")
        End If

    End Sub

    Private Sub CmdModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdModify.Click

        If ListViewServer.SelectedItems.Count > 0 Then
            ' Only Local and Remote types have editors; for any other type nothing happens. An
            ' accepted edit is saved and the list reloaded to show it.
            Select Case SelectedServer.Type
                Case "Local"
                    Dim frm As New frmLocalServer
                    frm.LocalServer = SelectedServer
                    If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                        SelectedServer = frm.LocalServer
                        SelectedServer.Save()
                        UpdateServerList()
                    End If
                    frm.Dispose()

                Case "Remote"
                    Dim frm As New frmRemoteServer
                    frm.RemoteServer = SelectedServer
                    If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                        SelectedServer = frm.RemoteServer
                        SelectedServer.Save()
                        UpdateServerList()
                    End If
                    frm.Dispose()

            End Select
        End If

    End Sub

    Private Sub CmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAdd.Click

        Dim frmST As New FormServerType
        Dim server As New TMServer

        If frmST.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim serverType As String
            serverType = frmST.ServerType
            Select Case serverType
                Case "Local"
                    Dim frm As New frmLocalServer
                    If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                        server = frm.LocalServer
                        server.Type = serverType
                        server.XmlSource = applicationReference.Location & "\ServerList.xml"

                        'Server ID after the last listed server
                        If ListViewServer.Items.Count > 0 Then
                            ' The new Id is one more than the last row's Tag: rows with Ids 1, 2
                            ' and 5 in that order give 6.
                            server.Id = CInt(ListViewServer.Items(ListViewServer.Items.Count - 1).Tag) + 1
                        Else
                            server.Id = 1
                        End If

                        'Copy config default file for Local Server
                        If Not Directory.Exists(server.Location & "\GameData\Config") Then
                            ' The Config folder is made first so the default config file below can
                            ' be written into it.
                            Directory.CreateDirectory(server.Location & "\GameData\Config")
                        End If
                        ' The embedded sample config is copied to SM_serv_<Id>.cfg, replacing any
                        ' file of that name, then given the server's name and saved under that
                        ' path.
                        File.WriteAllBytes(server.Location & "\GameData\Config\SM_serv_" + server.Id & ".cfg", My.Resources.sample)
                        server.CfgFile.Server_Name = server.Name
                        server.CfgFile.FileName = server.Location & "\GameData\Config\SM_serv_" + server.Id & ".cfg"
                        server.CfgFile.Save()
                        ' Create XML for Local Server
                        server.Add()
                        UpdateServerList()
                    End If
                    frm.Dispose()


                Case "Remote"
                    Dim frm As New frmRemoteServer
                    If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                        server = frm.RemoteServer
                        server.Type = serverType
                        server.XmlSource = applicationReference.Location & "\ServerList.xml"

                        If ListViewServer.Items.Count > 0 Then
                            ' Same Id rule as for a local server; remote servers get no config
                            ' file.
                            server.Id = CInt(ListViewServer.Items(ListViewServer.Items.Count - 1).Tag) + 1
                        Else
                            server.Id = 1
                        End If

                        ' Create XML for Remote Server
                        server.Add()
                        UpdateServerList()
                    End If
                    frm.Dispose()

            End Select
        End If

        frmST.Dispose()

    End Sub

    Private Sub CmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdDelete.Click

        If ListViewServer.SelectedItems.Count > 0 Then
            ' The second button, No, is the default so a stray Enter does not delete the server.
            If MessageBox.Show("Really delete the selected server : " & SelectedServer.Name & " ?", "Delete Server", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                SelectedServer.Delete()
                UpdateServerList()
            End If
        End If

    End Sub

End Class
