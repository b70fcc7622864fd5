Imports NETXP.Controls


Public Class frmLocalServer

    ''' <summary>
    ''' The object this dialog edits. Load copies its values into the controls and a valid OK copies
    ''' them back. The two browse buttons also write Location and MatchSettingsFile into it
    ''' directly, and the location browse can move files on disk, so those changes remain even if
    ''' the dialog is then cancelled.
    ''' </summary>
    Public Property LocalServer() As TMServer

    Public Sub New()
        InitializeComponent()
        ' A fresh server object is the default. The caller can replace it through the property
        ' before the form is shown, because Load reads it only then.
        LocalServer = New TMServer()
    End Sub


    Private Sub frmLocalServer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.BackgroundImage = My.Resources.back_2
        For Each TabPage As TabPage In TabControl.TabPages
            TabPage.BackgroundImage = My.Resources.back
        Next

        Me.Icon = My.Resources.TM_logo_red

        ' GetIcon returns one icon, and each ToBitmap call makes a separate bitmap from it, so
        ' each of the three browse buttons gets its own image.
        Dim MyIcon As Icon = GetIcon(applicationReference.Location)

        CmdServerLocationSearch.Image = MyIcon.ToBitmap()
        CmdServerMatchSettingsFileSearch.Image = MyIcon.ToBitmap()
        CmdManiaLinkMsgFileSearch.Image = MyIcon.ToBitmap()

        TxtServerName.Text = LocalServer.Name
        TxtServerLocation.Text = LocalServer.Location
        ' The match settings buttons are enabled only when the stored location holds the server
        ' executable. Otherwise they keep whatever state the designer gave them.
        If (System.IO.File.Exists(LocalServer.Location & "\TrackManiaServer.exe")) Then
            CmdServerMatchSettingsFileSearch.Enabled = True
            CmdServerMatchSettingsFileOpen.Enabled = True
        End If

        TxtServerMatchSettingsFile.Text = LocalServer.MatchSettingsFile


        'Authorizations settings
        '-----------------------------
        If LocalServer.CfgFile.Authorization_Password.Contains("SuperAdmin") Then
            ' Each key is checked with Contains before it is read, so only roles already present
            ' in the config fill their password boxes; the others keep their designer text.
            TxtSuperAdminPassword.Text = LocalServer.CfgFile.Authorization_Password.Item("SuperAdmin")
        End If
        If LocalServer.CfgFile.Authorization_Password.Contains("Admin") Then
            TxtAdminPassword.Text = LocalServer.CfgFile.Authorization_Password.Item("Admin")
        End If
        If LocalServer.CfgFile.Authorization_Password.Contains("User") Then
            TxtUserPassword.Text = LocalServer.CfgFile.Authorization_Password.Item("User")
        End If
        CheckAutoLogin.Checked = LocalServer.AutoLogin
        '-----------------------------


        CheckInternet.Checked = LocalServer.IsInternetServer
        TxtServerLogin.Text = LocalServer.CfgFile.Login
        TxtServerPassword.Text = LocalServer.CfgFile.Password
        TxtServerPort.Text = LocalServer.CfgFile.ServerPort
        TxtP2PPort.Text = LocalServer.CfgFile.P2Pport

        TxtXmlRpcPort.Text = LocalServer.CfgFile.XmlRpcPort
        CheckAllowRemote.Checked = LocalServer.CfgFile.AllowRemote

        TxtForceIP.Text = LocalServer.CfgFile.ForceIPAddress
        TxtBindIP.Text = LocalServer.CfgFile.BindIPAddress
        TxtClientPort.Text = LocalServer.CfgFile.ClientPort

        TxtConnection_Uploadrate.Text = LocalServer.CfgFile.ConnectionUploadRate
        TxtConnection_Downloadrate.Text = LocalServer.CfgFile.ConnectionDownloadRate
        CheckUseNATUpNp.Checked = LocalServer.CfgFile.UseNATUpNp
        CheckUseProxy.Checked = LocalServer.CfgFile.UseProxy

        TxtProxyLogin.Text = LocalServer.CfgFile.ProxyLogin
        TxtProxyPassword.Text = LocalServer.CfgFile.ProxyPassword
        TxtBlacklist_URL.Text = LocalServer.CfgFile.BlackListURL
        TxtBlacklist_Filename.Text = LocalServer.CfgFile.BlackListFileName
        TxtGuestlist_Filename.Text = LocalServer.CfgFile.GuestListFileName


        'Chat color settings
        '------------------------------------
        ColorButtonChatMessage.CenterColor = Color.FromArgb(255, Module1.FromBase16(LocalServer.MessageColor.Substring(1, 1)), Module1.FromBase16(LocalServer.MessageColor.Substring(2, 1)), Module1.FromBase16(LocalServer.MessageColor.Substring(3, 1)))
        ColorButtonChatMessage2.CenterColor = Color.FromArgb(255, Module1.FromBase16(LocalServer.MessageColor2.Substring(1, 1)), Module1.FromBase16(LocalServer.MessageColor2.Substring(2, 1)), Module1.FromBase16(LocalServer.MessageColor2.Substring(3, 1)))
        '------------------------------------

        CheckUseWelcomeMsg.Checked = LocalServer.UseCustomWelcomeMessage

        ' One string holds three cases: "default" means the default message, a path to an existing
        ' file means a manialink page, and anything else is literal text. Text that happens to
        ' name an existing file is therefore loaded as a manialink file.
        If LocalServer.UseCustomWelcomeMessage Then
            If (LocalServer.CustomWelcomeMessage = "default") Then
                RdBtn_DefWelcomeMsg.Checked = True
            ElseIf System.IO.File.Exists(LocalServer.CustomWelcomeMessage) Then
                LabelManiaLinkMsgFile.Text = LocalServer.CustomWelcomeMessage
                RdBtn_ManiaLinkMsg.Checked = True
            Else
                TxtCustomWelcomeMessage.Text = LocalServer.CustomWelcomeMessage
                RdBtn_CustomMsg.Checked = True
            End If
        Else
            ' With custom welcome messages off, every welcome-message control starts disabled.
            ' CheckUseWelcomeMsg_CheckedChanged re-enables them when the box is ticked.
            RdBtn_DefWelcomeMsg.Enabled = False
            RdBtn_CustomMsg.Enabled = False
            RdBtn_ManiaLinkMsg.Enabled = False
            TxtCustomWelcomeMessage.Enabled = False
            CmdManiaLinkMsgFileSearch.Enabled = False
            CmdManiaLinkMsgFileOpen.Enabled = False
        End If

    End Sub


    Private Sub CmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdOk.Click
        ' Validation runs before DialogResult is set, so a failed check leaves the form open and
        ' the server object untouched.
        If TxtServerName.Text = "" Then
            System.Windows.Forms.MessageBox.Show("Server's name list can't be empty", "Innacurate server name", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The check uses the text box, not LocalServer.Location, so a path typed by hand is
        ' accepted if the executable is there.
        If Not (System.IO.File.Exists(TxtServerLocation.Text & "\TrackManiaServer.exe")) Then
            System.Windows.Forms.MessageBox.Show("Server's location must be correct", "Innacurate server location", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Me.DialogResult = DialogResult.OK


        'General settings
        '-----------------------------
        LocalServer.Name = TxtServerName.Text
        LocalServer.Location = TxtServerLocation.Text
        ' After a browse, this text is the path relative to the location, so this overwrites the
        ' full path the browse stored. Example: location C:\Srv and file
        ' C:\Srv\GameData\Tracks\a.txt leave "\GameData\Tracks\a.txt" here.
        LocalServer.MatchSettingsFile = TxtServerMatchSettingsFile.Text
        '-----------------------------


        'Authorizations settings
        '-----------------------------
        LocalServer.CfgFile.Authorization_Password("SuperAdmin") = TxtSuperAdminPassword.Text
        LocalServer.CfgFile.Authorization_Password("Admin") = TxtAdminPassword.Text
        LocalServer.CfgFile.Authorization_Password("User") = TxtUserPassword.Text
        LocalServer.AutoLogin = CheckAutoLogin.Checked
        '-----------------------------


        LocalServer.IsInternetServer = CheckInternet.Checked
        LocalServer.CfgFile.Login = TxtServerLogin.Text
        LocalServer.CfgFile.Password = TxtServerPassword.Text
        LocalServer.CfgFile.ServerPort = TxtServerPort.Text
        LocalServer.CfgFile.P2Pport = TxtP2PPort.Text
        LocalServer.CfgFile.XmlRpcPort = TxtXmlRpcPort.Text
        LocalServer.CfgFile.AllowRemote = CheckAllowRemote.Checked

        LocalServer.CfgFile.ClientPort = TxtClientPort.Text
        LocalServer.CfgFile.ForceIPAddress = TxtForceIP.Text
        LocalServer.CfgFile.BindIPAddress = TxtBindIP.Text

        LocalServer.CfgFile.ConnectionUploadRate = TxtConnection_Uploadrate.Text
        LocalServer.CfgFile.ConnectionDownloadRate = TxtConnection_Downloadrate.Text
        LocalServer.CfgFile.UseNATUpNp = CheckUseNATUpNp.Checked
        LocalServer.CfgFile.UseProxy = CheckUseProxy.Checked

        LocalServer.CfgFile.ProxyLogin = TxtProxyLogin.Text
        LocalServer.CfgFile.ProxyPassword = TxtProxyPassword.Text
        LocalServer.CfgFile.BlackListURL = TxtBlacklist_URL.Text
        LocalServer.CfgFile.BlackListFileName = TxtBlacklist_Filename.Text
        LocalServer.CfgFile.GuestListFileName = TxtGuestlist_Filename.Text

        'Chat color settings
        '------------------------------------
        LocalServer.MessageColor = "$" & Module1.Base16((ColorButtonChatMessage.CenterColor.R)) & Module1.Base16((ColorButtonChatMessage.CenterColor.G)) & Module1.Base16((ColorButtonChatMessage.CenterColor.B))
        LocalServer.MessageColor2 = "$" & Module1.Base16((ColorButtonChatMessage2.CenterColor.R)) & Module1.Base16((ColorButtonChatMessage2.CenterColor.G)) & Module1.Base16((ColorButtonChatMessage2.CenterColor.B))
        '------------------------------------

        LocalServer.UseCustomWelcomeMessage = CheckUseWelcomeMsg.Checked
        ' The selected radio button picks the stored form: "default", the literal text, or the
        ' manialink file path shown in the label. If no radio is checked, the previous
        ' CustomWelcomeMessage is kept.
        If CheckUseWelcomeMsg.Checked Then
            If RdBtn_DefWelcomeMsg.Checked Then
                LocalServer.CustomWelcomeMessage = "default"
            ElseIf RdBtn_CustomMsg.Checked Then
                LocalServer.CustomWelcomeMessage = TxtCustomWelcomeMessage.Text
            ElseIf RdBtn_ManiaLinkMsg.Checked Then
                LocalServer.CustomWelcomeMessage = LabelManiaLinkMsgFile.Text
            End If
        Else
            ' An empty string marks the feature as unused. CheckUseWelcomeMsg_CheckedChanged
            ' treats it as a cue to select the default option.
            LocalServer.CustomWelcomeMessage = ""
        End If


        Me.Close()

    End Sub

    Private Sub CmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCancel.Click
        ' Cancel only closes the form. Anything the browse handlers already wrote into LocalServer
        ' stays there.
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub CmdServerMatchSettingFileSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdServerMatchSettingsFileSearch.Click
        ' The dialog is shared with the manialink file search, so Reset clears the title,
        ' directory and filter left over from the last use.
        OpenFileDialog.Reset()
        OpenFileDialog.Title = "Choose Default Match Setting File :"
        OpenFileDialog.Multiselect = False
        If (System.IO.Directory.Exists(LocalServer.Location)) Then
            OpenFileDialog.InitialDirectory = LocalServer.Location
        End If
        If (OpenFileDialog.ShowDialog() = DialogResult.OK) Then
            ' This is a substring test, not a prefix test. With location C:\Srv,
            ' C:\Srv\GameData\Tracks\x.txt passes, while C:\Srv\GameData\x.txt is rejected.
            If (OpenFileDialog.FileName.Contains(LocalServer.Location & "\GameData\Tracks")) Then
                LocalServer.MatchSettingsFile = OpenFileDialog.FileName
                ' Removing the location prefix gives the relative form kept in the text box and
                ' later saved by OK.
                TxtServerMatchSettingsFile.Text = LocalServer.MatchSettingsFile.Replace(LocalServer.Location, "")
                CmdServerMatchSettingsFileOpen.Enabled = True
            Else
                System.Windows.Forms.MessageBox.Show("Match Setting File must be located at least in : " & LocalServer.Location & "\GameData\Tracks", "Invalid path", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
            End If
        End If
    End Sub

    Private Sub CmdServerMatchSettingsFileOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdServerMatchSettingsFileOpen.Click
        ' The full path is rebuilt as location text plus relative text, matching how the search
        ' handler split it.
        If System.IO.File.Exists(TxtServerLocation.Text & TxtServerMatchSettingsFile.Text) Then
            Try
                Dim myProcess As New System.Diagnostics.Process
                myProcess.StartInfo.FileName = TxtServerLocation.Text & TxtServerMatchSettingsFile.Text
                ' Starting a process on a document path opens it with its associated program.
                ' Close then releases this handle without ending that program.
                myProcess.Start()
                myProcess.Close()
            Catch ex As Exception
                System.Windows.Forms.MessageBox.Show("Error : " & ex.Message, "Error :", System.Windows.Forms.MessageBoxButtons.OK, _
                                                     System.Windows.Forms.MessageBoxIcon.Error)
            End Try
        Else
            System.Windows.Forms.MessageBox.Show("File not found", "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub CmdServerLocationSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdServerLocationSearch.Click
        Dim OldServerLocation As String
        ' OldServerLocation is empty when there was no working install before. That decides
        ' between moving existing files and first-time setup further down.
        If (System.IO.File.Exists(LocalServer.Location & "\TrackManiaServer.exe")) Then
            OldServerLocation = LocalServer.Location
        Else
            OldServerLocation = ""
        End If

        folderDialog.Description = "Select Server Location :"

        If (folderDialog.ShowDialog() = DialogResult.OK) Then
            If (System.IO.File.Exists(folderDialog.SelectedPath & "\TrackManiaServer.exe")) Then
                ' The location is committed to the server object immediately, before any file is
                ' moved or downloaded.
                LocalServer.Location = folderDialog.SelectedPath
                TxtServerLocation.Text = LocalServer.Location
                CmdServerMatchSettingsFileSearch.Enabled = True
                CmdServerMatchSettingsFileOpen.Enabled = True

                If (OldServerLocation <> "") Then
                    'Move .cfg + .gbx files to the new location
                    LocalServer.CfgFile.FileName = folderDialog.SelectedPath & "\GameData\Config\SM_serv_" & LocalServer.Id & ".cfg"
                    ' File.Move needs the destination folder to exist, so the Config folder is
                    ' created first.
                    If Not (System.IO.Directory.Exists(folderDialog.SelectedPath & "\GameData\Config")) Then
                        System.IO.Directory.CreateDirectory(folderDialog.SelectedPath & "\GameData\Config")
                    End If

                    ' A file is moved only when it exists at the old location and not at the new
                    ' one. A file already at the new location is kept, and Move is never asked to
                    ' overwrite.
                    If System.IO.File.Exists(OldServerLocation & "\GameData\Config\SM_serv_" & LocalServer.Id & ".cfg") And Not System.IO.File.Exists(folderDialog.SelectedPath & "\GameData\Config\SM_serv_" & LocalServer.Id & ".cfg") Then
                        System.IO.File.Move(OldServerLocation & "\GameData\Config\SM_serv_" & LocalServer.Id & ".cfg", folderDialog.SelectedPath & "\GameData\Config\SM_serv_" & LocalServer.Id & ".cfg")
                    End If
                    If System.IO.File.Exists(OldServerLocation & "\GameData\DedicatedTrackMania.TrackMania.gbx") And Not System.IO.File.Exists(folderDialog.SelectedPath & "\GameData\DedicatedTrackMania.TrackMania.gbx") Then
                        System.IO.File.Move(OldServerLocation & "\GameData\DedicatedTrackMania.TrackMania.gbx", folderDialog.SelectedPath & "\GameData\DedicatedTrackMania.TrackMania.gbx")
                    End If
                Else
                    'Check required .gbx file presence
                    If Not (System.IO.File.Exists(folderDialog.SelectedPath() & "\GameData\DedicatedTrackMania.TrackMania.gbx")) Then
                        If System.Windows.Forms.MessageBox.Show("The following file is missing : DedicatedTrackMania.TrackMania.gbx" & System.Environment.NewLine & _
                                                             "Would you like ServerMania to download it ?", "Missing file", System.Windows.Forms.MessageBoxButtons.YesNo, _
                                                             System.Windows.Forms.MessageBoxIcon.Exclamation, System.Windows.Forms.MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                            Try
                                ' The arguments give empty credentials, a progress UI, a 60000 ms
                                ' timeout and overwrite enabled. A user cancel throws, which the
                                ' Catch turns into the failure message.
                                My.Computer.Network.DownloadFile("http://downloads.example/ServerMania/data/United/DedicatedTrackMania.TrackMania.gbx", _
                                                                       folderDialog.SelectedPath & "\GameData\DedicatedTrackMania.TrackMania.gbx", "", "", True, 60000, True, _
                                                                       FileIO.UICancelOption.ThrowException)
                            Catch ex As Exception
                                System.Windows.Forms.MessageBox.Show("Dowload failed - " & ex.Message, "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                            End Try
                        End If
                    End If
                End If
            Else
                ' When the folder has no executable, nothing is committed unless the user accepts
                ' the download.
                If System.Windows.Forms.MessageBox.Show("Can't find TrackManiaServer.exe in selected directory." & System.Environment.NewLine & _
                                                     "Would like ServerMania to download the required files ?", "Invalid directory", System.Windows.Forms.MessageBoxButtons.YesNo, _
                                                     System.Windows.Forms.MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
                    Try
                        My.Computer.Network.DownloadFile("http://downloads.example/ServerMania/data/United/TrackManiaServer.exe", _
                                                              folderDialog.SelectedPath & "\TrackManiaServer.exe", "", "", True, 60000, True, _
                                                              FileIO.UICancelOption.ThrowException)
                        My.Computer.Network.DownloadFile("http://downloads.example/ServerMania/data/United/DedicatedTrackMania.TrackMania.gbx", _
                                                               folderDialog.SelectedPath & "\GameData\DedicatedTrackMania.TrackMania.gbx", "", "", True, 60000, True, _
                                                               FileIO.UICancelOption.ThrowException)
                        ' The location is stored only after both downloads succeed. If the first
                        ' download throws, the second is skipped and the location is unchanged.
                        LocalServer.Location = folderDialog.SelectedPath
                        TxtServerLocation.Text = LocalServer.Location
                        CmdServerMatchSettingsFileSearch.Enabled = True
                        CmdServerMatchSettingsFileOpen.Enabled = True
                    Catch ex As Exception
                        System.Windows.Forms.MessageBox.Show("Dowload failed - " & ex.Message, "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                    End Try
                End If
            End If
        End If
    End Sub

    Private Sub LinkCreateAccount_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkCreateAccount.LinkClicked
        ' Process.Start with a web address opens it in the default browser.
        System.Diagnostics.Process.Start("https://www.trackmania.com/tmu-dedicated/")
    End Sub

    Private Sub CheckUseWelcomeMsg_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckUseWelcomeMsg.CheckedChanged
        If CheckUseWelcomeMsg.Checked Then
            RdBtn_DefWelcomeMsg.Enabled = True
            RdBtn_CustomMsg.Enabled = True
            RdBtn_ManiaLinkMsg.Enabled = True

            ' With no stored message, the default option is selected. Checking it unchecks the
            ' other radios, and their CheckedChanged handlers then disable the text box and
            ' manialink buttons.
            If LocalServer.CustomWelcomeMessage = "" Then
                RdBtn_DefWelcomeMsg.Checked = True
            ElseIf RdBtn_CustomMsg.Checked Then
                TxtCustomWelcomeMessage.Enabled = True
            ElseIf RdBtn_ManiaLinkMsg.Checked Then
                CmdManiaLinkMsgFileSearch.Enabled = True
                CmdManiaLinkMsgFileOpen.Enabled = True
            End If
        Else
            RdBtn_DefWelcomeMsg.Enabled = False
            RdBtn_CustomMsg.Enabled = False
            RdBtn_ManiaLinkMsg.Enabled = False
            TxtCustomWelcomeMessage.Enabled = False
            CmdManiaLinkMsgFileSearch.Enabled = False
            CmdManiaLinkMsgFileOpen.Enabled = False
        End If
    End Sub

    Private Sub CheckAllowRemote_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckAllowRemote.CheckedChanged
        ' The warning tooltip is set only when remote access is ticked. It is never cleared when
        ' unticked, so it stays attached from then on.
        If CheckAllowRemote.Checked Then
            ToolTip.ToolTipTitle = "Remote Access WARNING"
            ToolTip.SetToolTip(CheckAllowRemote, "Only enable at your own risk." & System.Environment.NewLine & _
                                                 "Do not allow if you don't know what you do !" & System.Environment.NewLine & _
                                                 "The security is very low if you enable remote access, the validation of the messages received on this port isn't very strong.")
        End If
    End Sub

    Private Sub CmdManiaLinkMsgFileOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdManiaLinkMsgFileOpen.Click
        ' The label holds the full path chosen by CmdManiaLinkMsgFileSearch_Click, so no location
        ' prefix is added here.
        If System.IO.File.Exists(LabelManiaLinkMsgFile.Text) Then
            Try
                Dim myProcess As New System.Diagnostics.Process
                myProcess.StartInfo.FileName = LabelManiaLinkMsgFile.Text
                myProcess.Start()
                myProcess.Close()
            Catch ex As Exception
                System.Windows.Forms.MessageBox.Show("Error : " & ex.Message, "Error :", System.Windows.Forms.MessageBoxButtons.OK, _
                                                     System.Windows.Forms.MessageBoxIcon.Error)
            End Try
        Else
            System.Windows.Forms.MessageBox.Show("File not found", "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub CmdManiaLinkMsgFileSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdManiaLinkMsgFileSearch.Click
        ' The file dialog is reset for the same reason as in the match settings search, since both
        ' handlers share it.
        OpenFileDialog.Reset()
        OpenFileDialog.Title = "Choose Manialink Page File :"
        OpenFileDialog.Multiselect = False
        If (System.IO.Directory.Exists(LocalServer.Location)) Then
            OpenFileDialog.InitialDirectory = LocalServer.Location
        End If
        If (OpenFileDialog.ShowDialog() = DialogResult.OK) Then
            ' Unlike the match settings search, any file is accepted here, and its full path is
            ' kept in the label and later saved by OK.
            LabelManiaLinkMsgFile.Text = OpenFileDialog.FileName
            CmdManiaLinkMsgFileOpen.Enabled = True
        End If
    End Sub

    Private Sub RdBtn_CustomMsg_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBtn_CustomMsg.CheckedChanged
        If RdBtn_CustomMsg.Checked Then
            ' The text box is enabled only while the custom message option is selected, and this
            ' handler keeps it in step as the radios change.
            TxtCustomWelcomeMessage.Enabled = True
        Else
            TxtCustomWelcomeMessage.Enabled = False
        End If
    End Sub

    Private Sub RdBtn_ManiaLinkMsg_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBtn_ManiaLinkMsg.CheckedChanged
        If RdBtn_ManiaLinkMsg.Checked Then
            ' The manialink search and open buttons follow the manialink option, including when
            ' another radio is selected programmatically.
            CmdManiaLinkMsgFileSearch.Enabled = True
            CmdManiaLinkMsgFileOpen.Enabled = True
        Else
            CmdManiaLinkMsgFileSearch.Enabled = False
            CmdManiaLinkMsgFileOpen.Enabled = False
        End If
    End Sub

End Class
