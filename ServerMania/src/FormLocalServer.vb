Imports NETXP.Library
Public Class FormLocalServer
    ''' <summary>
    ''' Backing field for LocalServer. The constructor fills it, so InitForm and the click handlers
    ''' can read it without a Nothing check, unless a caller assigns Nothing.
    ''' </summary>
    Private _localServer As TMServer
    Public Property LocalServer() As TMServer
        Get
            Return _localServer
        End Get
        Set(ByVal value As TMServer)
            _localServer = value
        End Set
    End Property

#Region "Form Related Methods"
    ''' <summary>
    ''' Creates a fresh default TMServer. A caller that edits an existing server replaces it through
    ''' LocalServer after construction; the controls are only filled in the Load handler, so that
    ''' replacement must happen before the form is shown.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        LocalServer = New TMServer
    End Sub

    ''' <summary>
    ''' Sets the form and tab page backgrounds and the form icon. It gives the three browse buttons
    ''' the same icon bitmap, then fills every control from LocalServer.
    ''' </summary>
    Private Sub FormLocalServer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.BackgroundImage = My.Resources.back_united
        For Each MyControl As TabPage In TabControl.TabPages
            MyControl.BackgroundImage = My.Resources.back
        Next
        Me.Icon = My.Resources.TM_logo_red
        ' One Icon is fetched and converted to a separate Bitmap for each of the three browse
        ' buttons.
        Dim LocalIcon As Icon = GetIcon(applicationReference.Location)
        Me.CmdServerLocationSearch.Image = LocalIcon.ToBitmap
        Me.CmdServerMatchSettingsFileSearch.Image = LocalIcon.ToBitmap
        Me.CmdManiaLinkMsgFileSearch.Image = LocalIcon.ToBitmap
        ' Runs last so the controls are filled from whatever server object the caller assigned
        ' before showing the form.
        Me.InitForm()
    End Sub

    ''' <summary>
    ''' Copies LocalServer and its CfgFile into the controls, the reverse of CmdOk_Click. It is also
    ''' called again after a config file is reloaded for a new location. It only sets values and
    ''' enables the match-settings buttons; it never disables them, so a second call leaves any
    ''' earlier enabling in place.
    ''' </summary>
    Private Sub InitForm()

        Me.TxtServerName.Text = LocalServer.Name
        ' The combo always starts on this entry whatever the server holds, and CmdOk_Click never
        ' reads it back.
        Me.ComboPackMask.SelectedItem = "Canyon"
        Me.TxtServerLocation.Text = LocalServer.Location
        ' The match-settings buttons are enabled only when the server executable is found in the
        ' stored location; otherwise they keep their designer state.
        If IO.File.Exists(LocalServer.Location & "\ManiaPlanetServer.exe") Then
            Me.CmdServerMatchSettingsFileSearch.Enabled = True
            Me.CmdServerMatchSettingsFileOpen.Enabled = True
        End If
        Me.TxtServerMatchSettingsFile.Text = LocalServer.MatchSettingsFile
        ' Each password box is filled only when its key exists in the collection, so a missing key
        ' leaves that box with its designer text instead of failing on the lookup.
        If LocalServer.CfgFile.Authorization_Password.Contains("SuperAdmin") Then Me.TxtSuperAdminPassword.Text = LocalServer.CfgFile.Authorization_Password("SuperAdmin")
        If LocalServer.CfgFile.Authorization_Password.Contains("Admin") Then Me.TxtAdminPassword.Text = LocalServer.CfgFile.Authorization_Password("Admin")
        If LocalServer.CfgFile.Authorization_Password.Contains("User") Then Me.TxtUserPassword.Text = LocalServer.CfgFile.Authorization_Password("User")
        Me.CheckAutoLogin.Checked = LocalServer.AutoLogin
        Me.CheckInternet.Checked = LocalServer.IsInternetServer
        Me.TxtServerLogin.Text = LocalServer.CfgFile.Login
        Me.TxtServerPassword.Text = LocalServer.CfgFile.Password
        Me.TxtServerValidationKey.Text = LocalServer.CfgFile.Validation_Key
        Me.TxtServerPort.Text = LocalServer.CfgFile.ServerPort
        Me.TxtP2PPort.Text = LocalServer.CfgFile.P2Pport
        Me.TxtXmlRpcPort.Text = LocalServer.CfgFile.XmlRpcPort
        Me.CheckAllowRemote.Checked = LocalServer.CfgFile.AllowRemote
        Me.TxtForceIP.Text = LocalServer.CfgFile.ForceIPAddress
        Me.TxtBindIP.Text = LocalServer.CfgFile.BindIPAddress
        Me.TxtP2PCachSize.Text = LocalServer.CfgFile.P2P_Cache_Size
        Me.TxtClientPort.Text = LocalServer.CfgFile.ClientPort
        Me.TxtConnection_Uploadrate.Text = LocalServer.CfgFile.ConnectionUploadRate
        Me.TxtConnection_Downloadrate.Text = LocalServer.CfgFile.ConnectionDownloadRate
        Me.CheckUseNATUpNp.Checked = LocalServer.CfgFile.UseNATUpNp
        Me.CheckUseProxy.Checked = LocalServer.CfgFile.UseProxy
        Me.TxtProxyLogin.Text = LocalServer.CfgFile.ProxyLogin
        Me.TxtProxyPassword.Text = LocalServer.CfgFile.ProxyPassword
        Me.TxtBlacklist_URL.Text = LocalServer.CfgFile.BlackListURL
        Me.TxtBlacklist_Filename.Text = LocalServer.CfgFile.BlackListFileName
        Me.TxtGuestlist_Filename.Text = LocalServer.CfgFile.GuestListFileName
        ' Setting Checked raises the matching radio's CheckedChanged handler, which decides which
        ' relay and player-limit fields are enabled.
        If LocalServer.IsRelayServer Then
            Me.RdButton_RelayServer.Checked = True
        Else
            Me.RdButton_GameServer.Checked = True
        End If
        ' Runs after the radio choice, so in relay mode this restores the checkbox the relay
        ' handler just cleared; if it is true, its handler enables the player-limit boxes again.
        Me.Check_AllowSpectatorRelays.Checked = LocalServer.CfgFile.Allow_Spectator_Relays
        Me.TxtRelayLogin.Text = LocalServer.RelayLogin
        Me.TxtRelayPassword.Text = LocalServer.RelayPassword
        Me.TxtMaxPlayers.Text = LocalServer.CfgFile.Max_Players
        Me.TxtMaxSpectators.Text = LocalServer.CfgFile.Max_Spectators
        ' MessageColor must be at least four characters or Substring throws. The first character
        ' is skipped and the next three single characters go through FromBase16 as red, green and
        ' blue; for "$f80" that is "f", "8" and "0".
        Me.ColorButtonChatMessage.CenterColor = Color.FromArgb(255, FromBase16(LocalServer.MessageColor.Substring(1, 1)), FromBase16(LocalServer.MessageColor.Substring(2, 1)), FromBase16(LocalServer.MessageColor.Substring(3, 1)))
        Me.ColorButtonChatMessage2.CenterColor = Color.FromArgb(255, FromBase16(LocalServer.MessageColor2.Substring(1, 1)), FromBase16(LocalServer.MessageColor2.Substring(2, 1)), FromBase16(LocalServer.MessageColor2.Substring(3, 1)))
        Me.CheckUseWelcomeMsg.Checked = LocalServer.UseCustomWelcomeMessage
        ' CustomWelcomeMessage holds one of three things. The word "default" selects the default
        ' message, a path to an existing file selects the page-file option, and any other text is
        ' shown as a literal custom message.
        If LocalServer.UseCustomWelcomeMessage Then
            If LocalServer.CustomWelcomeMessage = "default" Then
                Me.RdBtn_DefWelcomeMsg.Checked = True
            Else
                ' Any stored text that happens to name an existing file is treated as a page file,
                ' not as literal text.
                If IO.File.Exists(LocalServer.CustomWelcomeMessage) Then
                    Me.LabelManiaLinkMsgFile.Text = LocalServer.CustomWelcomeMessage
                    Me.RdBtn_ManiaLinkMsg.Checked = True
                Else
                    Me.TxtCustomWelcomeMessage.Text = LocalServer.CustomWelcomeMessage
                    Me.RdBtn_CustomMsg.Checked = True
                End If
            End If
        Else
            ' With welcome messages off, every option and its inputs are disabled; the radios keep
            ' their designer checked state.
            Me.RdBtn_DefWelcomeMsg.Enabled = False
            Me.RdBtn_CustomMsg.Enabled = False
            Me.RdBtn_ManiaLinkMsg.Enabled = False

            Me.TxtCustomWelcomeMessage.Enabled = False
            Me.CmdManiaLinkMsgFileSearch.Enabled = False
            Me.CmdManiaLinkMsgFileOpen.Enabled = False
        End If

        Me.TxtLadderServerLimitMin.Text = LocalServer.CfgFile.Ladder_ServerLimit_Min
        Me.TxtLadderServerLimitMax.Text = LocalServer.CfgFile.Ladder_ServerLimit_Max

    End Sub

    ''' <summary>
    ''' Checks the name, then writes every control back into LocalServer and CfgFile and closes with
    ''' OK. Nothing is saved to disk here; the caller reads LocalServer after the dialog returns.
    ''' </summary>
    Private Sub CmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdOk.Click

        ' An empty name stops the save and leaves the dialog open with every field unchanged.
        If Me.TxtServerName.Text = "" Then
            MessageBox.Show("Server's list identifier name can't be empty", "Innacurate server name", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        ' Set before the copy, so the caller sees OK once the method finishes and the form closes.
        Me.DialogResult = DialogResult.OK

        LocalServer.Name = Me.TxtServerName.Text
        ' The pack mask written is always this fixed string and does not depend on the combo
        ' selection.
        LocalServer.CfgFile.PackMask = "0x0FFFFFFF"
        LocalServer.Location = Me.TxtServerLocation.Text
        ' The textbox shows the path with the server location removed (see
        ' CmdServerMatchSettingFileSearch_Click), so this overwrites the full path stored by the
        ' browse handler with that shorter form.
        LocalServer.MatchSettingsFile = Me.TxtServerMatchSettingsFile.Text
        ' All three keys are written every time, even when a box is empty, so after OK the
        ' collection always contains SuperAdmin, Admin and User.
        LocalServer.CfgFile.Authorization_Password("SuperAdmin") = Me.TxtSuperAdminPassword.Text
        LocalServer.CfgFile.Authorization_Password("Admin") = Me.TxtAdminPassword.Text
        LocalServer.CfgFile.Authorization_Password("User") = Me.TxtUserPassword.Text
        LocalServer.AutoLogin = Me.CheckAutoLogin.Checked
        LocalServer.IsInternetServer = Me.CheckInternet.Checked
        LocalServer.CfgFile.Login = Me.TxtServerLogin.Text
        LocalServer.CfgFile.Password = Me.TxtServerPassword.Text
        LocalServer.CfgFile.Validation_Key = Me.TxtServerValidationKey.Text
        LocalServer.CfgFile.ServerPort = Me.TxtServerPort.Text
        LocalServer.CfgFile.P2Pport = Me.TxtP2PPort.Text
        LocalServer.CfgFile.XmlRpcPort = Me.TxtXmlRpcPort.Text
        LocalServer.CfgFile.AllowRemote = Me.CheckAllowRemote.Checked
        LocalServer.CfgFile.ClientPort = Me.TxtClientPort.Text
        LocalServer.CfgFile.ForceIPAddress = Me.TxtForceIP.Text
        LocalServer.CfgFile.BindIPAddress = Me.TxtBindIP.Text
        LocalServer.CfgFile.P2P_Cache_Size = Me.TxtP2PCachSize.Text
        LocalServer.CfgFile.ConnectionUploadRate = Me.TxtConnection_Uploadrate.Text
        LocalServer.CfgFile.ConnectionDownloadRate = Me.TxtConnection_Downloadrate.Text
        LocalServer.CfgFile.UseNATUpNp = Me.CheckUseNATUpNp.Checked
        LocalServer.CfgFile.UseProxy = Me.CheckUseProxy.Checked
        LocalServer.CfgFile.ProxyLogin = Me.TxtProxyLogin.Text
        LocalServer.CfgFile.ProxyPassword = Me.TxtProxyPassword.Text
        LocalServer.CfgFile.BlackListURL = Me.TxtBlacklist_URL.Text
        LocalServer.CfgFile.BlackListFileName = Me.TxtBlacklist_Filename.Text
        LocalServer.CfgFile.GuestListFileName = Me.TxtGuestlist_Filename.Text
        If Me.RdButton_RelayServer.Checked Then
            LocalServer.IsRelayServer = True
        Else
            LocalServer.IsRelayServer = False
        End If
        LocalServer.CfgFile.Allow_Spectator_Relays = Me.Check_AllowSpectatorRelays.Checked
        LocalServer.RelayLogin = Me.TxtRelayLogin.Text
        LocalServer.RelayPassword = Me.TxtRelayPassword.Text
        LocalServer.CfgFile.Max_Players = Me.TxtMaxPlayers.Text
        LocalServer.CfgFile.Max_Spectators = Me.TxtMaxSpectators.Text
        ' Builds the colour back as "$" followed by Base16 of R, G and B, the form that InitForm
        ' reads with Substring(1, 1) to Substring(3, 1).
        LocalServer.MessageColor = "$" & Base16(Me.ColorButtonChatMessage.CenterColor.R) & Base16(Me.ColorButtonChatMessage.CenterColor.G) & Base16(Me.ColorButtonChatMessage.CenterColor.B)
        LocalServer.MessageColor2 = "$" & Base16(Me.ColorButtonChatMessage2.CenterColor.R) & Base16(Me.ColorButtonChatMessage2.CenterColor.G) & Base16(Me.ColorButtonChatMessage2.CenterColor.B)
        LocalServer.UseCustomWelcomeMessage = Me.CheckUseWelcomeMsg.Checked
        ' Encodes the welcome choice with the same three forms InitForm decodes. If no radio is
        ' checked, the previous CustomWelcomeMessage is kept.
        If Me.CheckUseWelcomeMsg.Checked Then
            If Me.RdBtn_DefWelcomeMsg.Checked Then
                LocalServer.CustomWelcomeMessage = "default"
            ElseIf Me.RdBtn_CustomMsg.Checked Then
                LocalServer.CustomWelcomeMessage = TxtCustomWelcomeMessage.Text
            ElseIf Me.RdBtn_ManiaLinkMsg.Checked Then
                LocalServer.CustomWelcomeMessage = Me.LabelManiaLinkMsgFile.Text
            End If
        Else
            ' An empty string marks welcome messages as off; CheckUseWelcomeMsg_CheckedChanged
            ' tests for that empty value.
            LocalServer.CustomWelcomeMessage = ""
        End If

        LocalServer.CfgFile.Ladder_ServerLimit_Min = Me.TxtLadderServerLimitMin.Text
        LocalServer.CfgFile.Ladder_ServerLimit_Max = Me.TxtLadderServerLimitMax.Text

        Me.Close()
    End Sub

    ''' <summary>
    ''' Leaves LocalServer untouched by this form, although the browse handlers may already have
    ''' changed Location, MatchSettingsFile or CfgFile directly.
    ''' </summary>
    Private Sub CmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Lets the user pick a match-settings file, which must lie under the Maps folder of the
    ''' server's user data folder. It stores the full path on the server and shows only the part
    ''' after the server location.
    ''' </summary>
    Private Sub CmdServerMatchSettingFileSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdServerMatchSettingsFileSearch.Click
        OpenFileDialog.Reset()
        OpenFileDialog.Title = "Choose Default Match Setting File :"
        OpenFileDialog.Multiselect = False
        If IO.Directory.Exists(LocalServer.Location) Then OpenFileDialog.InitialDirectory = LocalServer.Location
        If OpenFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Separators are normalised to backslashes before a plain substring test. For location
            ' "C:\Srv", the file "C:\Srv\UserData\Maps\MatchSettings\a.txt" passes, and a file
            ' under "C:\Other" is rejected with a warning.
            If OpenFileDialog.FileName.Replace("/", "\").Contains(LocalServer.Location.Replace("/", "\") & "\UserData\Maps") Then
                LocalServer.MatchSettingsFile = OpenFileDialog.FileName.Replace("/", "\")
                ' Removes the location prefix, so the example above displays
                ' "\UserData\Maps\MatchSettings\a.txt", which starts with a backslash so it can be
                ' appended directly to the location.
                Me.TxtServerMatchSettingsFile.Text = LocalServer.MatchSettingsFile.Replace(LocalServer.Location.Replace("/", "\"), "")
                Me.CmdServerMatchSettingsFileOpen.Enabled = True

            Else
                MessageBox.Show("Match Setting File must be located at least in : " & LocalServer.Location & "\UserData\Maps", "Invalid path", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the full path by joining the location box and the relative match-settings box, then
    ''' opens that file with its associated program.
    ''' </summary>
    Private Sub CmdServerMatchSettingsFileOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdServerMatchSettingsFileOpen.Click
        If IO.File.Exists(Me.TxtServerLocation.Text & Me.TxtServerMatchSettingsFile.Text) Then
            Try
                Dim process As New Process
                process.StartInfo.FileName = Me.TxtServerLocation.Text & Me.TxtServerMatchSettingsFile.Text
                ' Start hands the file to the shell to open; Close only frees this Process object
                ' and leaves the opened program running.
                process.Start()
                process.Close()
            Catch ex As Exception
                MessageBox.Show("Error : " & ex.Message, "Error :", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Else
            MessageBox.Show("File not found", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Lets the user choose a new server folder, accepted only if it contains the server
    ''' executable. If the old folder was also valid, this server's config file is moved across. It
    ''' then offers to load an existing config from the new folder.
    ''' </summary>
    Private Sub CmdServerLocationSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdServerLocationSearch.Click
        Dim previousLocation As String
        ' previousLocation stays empty unless the current location really holds the executable;
        ' that empty value later turns off the config move.
        If IO.File.Exists(LocalServer.Location & "\ManiaPlanetServer.exe") Then
            previousLocation = LocalServer.Location
        Else
            previousLocation = ""
        End If

        folderDialog.Description = "Select Server Location :"
        If folderDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            If IO.File.Exists(folderDialog.SelectedPath & "\ManiaPlanetServer.exe") Then
                LocalServer.Location = folderDialog.SelectedPath
                Me.TxtServerLocation.Text = LocalServer.Location
                Me.CmdServerMatchSettingsFileSearch.Enabled = True
                Me.CmdServerMatchSettingsFileOpen.Enabled = True
                ' The config name uses the server Id. With Id 3 and folder "D:\Srv" it becomes
                ' "D:\Srv\UserData\Config\SM_serv_3.cfg", and the Config folder is created if it
                ' is missing.
                If previousLocation <> "" Then
                    LocalServer.CfgFile.FileName = folderDialog.SelectedPath & "\UserData\Config\SM_serv_" & LocalServer.Id & ".cfg"
                    If Not IO.Directory.Exists(folderDialog.SelectedPath & "\UserData\Config") Then IO.Directory.CreateDirectory(folderDialog.SelectedPath & "\UserData\Config")
                    ' The file is moved only when the old copy exists and the new folder has none,
                    ' so an existing config in the new folder is never overwritten.
                    If (IO.File.Exists(previousLocation & "\UserData\Config\SM_serv_" & LocalServer.Id & ".cfg") And Not IO.File.Exists(folderDialog.SelectedPath & "\UserData\Config\SM_serv_" & LocalServer.Id & ".cfg")) Then
                        IO.File.Move(previousLocation & "\UserData\Config\SM_serv_" & LocalServer.Id & ".cfg", folderDialog.SelectedPath & "\UserData\Config\SM_serv_" & LocalServer.Id & ".cfg")

                    End If
                End If
            Else
                MessageBox.Show("Can't find ManiaPlanetServer.exe in selected directory.", "Invalid directory", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

            ' Uses the stored location, so after a rejected folder this still tests the old one,
            ' and then previousLocation matches and no prompt appears. After a move, the moved
            ' file is found here and the user is asked whether to load it.
            If (IO.File.Exists(LocalServer.Location & "\ManiaPlanetServer.exe") And previousLocation <> LocalServer.Location) Then
                If IO.File.Exists(LocalServer.Location & "\UserData\Config\SM_serv_" & LocalServer.Id & ".cfg") Then
                    If MessageBox.Show("An existing ServerMania config file for this new server location has been found" & Environment.NewLine & _
                   "Would you like to load datas from this config file now ?", "Existing config file detected", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
                        ' The file name is set before Load so the reload reads from the new
                        ' folder, including when there was no valid previous location.
                        LocalServer.CfgFile.FileName = folderDialog.SelectedPath & "\UserData\Config\SM_serv_" & LocalServer.Id & ".cfg"
                        LocalServer.CfgFile.Load()
                        ' Refreshes every control from the reloaded config, which discards any
                        ' unsaved edits made in the form.
                        Me.InitForm()
                    End If
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Opens the account page in the default browser through the shell.
    ''' </summary>
    Private Sub LinkCreateAccount_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkCreateAccount.LinkClicked
        Process.Start("http://player.maniaplanet.com/")
    End Sub

    ''' <summary>
    ''' Enables or disables the three welcome options with the checkbox. When enabled with no stored
    ''' message, the default option is selected; otherwise the inputs of the already selected option
    ''' are re-enabled.
    ''' </summary>
    Private Sub CheckUseWelcomeMsg_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckUseWelcomeMsg.CheckedChanged
        If Me.CheckUseWelcomeMsg.Checked Then
            Me.RdBtn_DefWelcomeMsg.Enabled = True
            Me.RdBtn_CustomMsg.Enabled = True
            Me.RdBtn_ManiaLinkMsg.Enabled = True

            ' This checks the stored value, not the radios, so a server saved with welcome
            ' messages off always comes back to the default option.
            If LocalServer.CustomWelcomeMessage = "" Then
                Me.RdBtn_DefWelcomeMsg.Checked = True
            Else
                If Me.RdBtn_CustomMsg.Checked Then
                    Me.TxtCustomWelcomeMessage.Enabled = True
                ElseIf Me.RdBtn_ManiaLinkMsg.Checked Then
                    Me.CmdManiaLinkMsgFileSearch.Enabled = True
                    Me.CmdManiaLinkMsgFileOpen.Enabled = True
                End If
            End If

        Else
            Me.RdBtn_DefWelcomeMsg.Enabled = False
            Me.RdBtn_CustomMsg.Enabled = False
            Me.RdBtn_ManiaLinkMsg.Enabled = False

            Me.TxtCustomWelcomeMessage.Enabled = False
            Me.CmdManiaLinkMsgFileSearch.Enabled = False
            Me.CmdManiaLinkMsgFileOpen.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Adds the warning tooltip only when remote access is checked; unchecking leaves the tooltip
    ''' in place.
    ''' </summary>
    Private Sub CheckAllowRemote_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckAllowRemote.CheckedChanged
        If Me.CheckAllowRemote.Checked Then
            ' ToolTipTitle and ToolTipIcon belong to the single shared ToolTip, so whichever
            ' handler ran last sets the title and icon shown for every control's tooltip.
            Me.ToolTip.ToolTipTitle = "Remote Access WARNING"
            Me.ToolTip.ToolTipIcon = ToolTipIcon.Warning
            Me.ToolTip.SetToolTip(Me.CheckAllowRemote, "Only enable at your own risk." & Environment.NewLine & "Do not allow if you don't know what you do !" & Environment.NewLine & "The security is very low if you enable remote access, the validation of the messages received on this port isn't very strong.")
        End If
    End Sub

    ''' <summary>
    ''' Opens the chosen page file with its associated program, or warns when the path in the label
    ''' no longer exists.
    ''' </summary>
    Private Sub CmdManiaLinkMsgFileOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdManiaLinkMsgFileOpen.Click
        If IO.File.Exists(Me.LabelManiaLinkMsgFile.Text) Then
            Try
                Dim process As New Process
                process.StartInfo.FileName = Me.LabelManiaLinkMsgFile.Text
                process.Start()
                process.Close()
            Catch ex As Exception
                MessageBox.Show("Error : " & ex.Message, "Error :", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Else
            MessageBox.Show("File not found", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Unlike the match-settings browse, any file is accepted here, and the full path is kept in
    ''' the label that CmdOk_Click saves.
    ''' </summary>
    Private Sub CmdManiaLinkMsgFileSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdManiaLinkMsgFileSearch.Click
        OpenFileDialog.Reset()
        OpenFileDialog.Title = "Choose Manialink Page File :"
        OpenFileDialog.Multiselect = False
        If IO.Directory.Exists(LocalServer.Location) Then OpenFileDialog.InitialDirectory = LocalServer.Location
        If OpenFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.LabelManiaLinkMsgFile.Text = OpenFileDialog.FileName
            Me.CmdManiaLinkMsgFileOpen.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Only the custom-text option allows editing of the message box.
    ''' </summary>
    Private Sub RdBtn_CustomMsg_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBtn_CustomMsg.CheckedChanged
        If Me.RdBtn_CustomMsg.Checked Then
            Me.TxtCustomWelcomeMessage.Enabled = True

        Else
            Me.TxtCustomWelcomeMessage.Enabled = False

        End If
    End Sub

    ''' <summary>
    ''' The page-file browse and open buttons follow this radio's state.
    ''' </summary>
    Private Sub RdBtn_ManiaLinkMsg_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBtn_ManiaLinkMsg.CheckedChanged
        If Me.RdBtn_ManiaLinkMsg.Checked Then

            Me.CmdManiaLinkMsgFileSearch.Enabled = True
            Me.CmdManiaLinkMsgFileOpen.Enabled = True
        Else

            Me.CmdManiaLinkMsgFileSearch.Enabled = False
            Me.CmdManiaLinkMsgFileOpen.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Sets the pack-mask tooltip each time the pointer hovers over the label, also changing the
    ''' shared title and icon.
    ''' </summary>
    Private Sub LabelPackmask_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelPackmask.MouseHover
        Me.ToolTip.ToolTipTitle = "Packmask Infos :"
        Me.ToolTip.ToolTipIcon = ToolTipIcon.Info
        Me.ToolTip.SetToolTip(Me.LabelPackmask, "Defines the packmask of the server." & Environment.NewLine & "Only challenges matching the packmask will be allowed on the server, so that player connecting to it know what to expect.")
    End Sub

    Private Sub LinkLadder_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLadder.LinkClicked
        Process.Start("http://player.maniaplanet.com/")
    End Sub

    ''' <summary>
    ''' Game-server mode: spectator relays can be allowed, relay login fields are locked, and the
    ''' player limits stay locked unless the spectator-relay checkbox enables them.
    ''' </summary>
    Private Sub RdButton_GameServer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdButton_GameServer.CheckedChanged
        Me.Check_AllowSpectatorRelays.Enabled = True
        Me.TxtRelayLogin.Enabled = False
        Me.TxtRelayPassword.Enabled = False
        Me.TxtMaxPlayers.Enabled = False
        Me.TxtMaxSpectators.Enabled = False
    End Sub

    ''' <summary>
    ''' Relay mode turns off spectator relays, unlocks the relay login fields and ends with both
    ''' player-limit boxes enabled.
    ''' </summary>
    Private Sub RdButton_RelayServer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdButton_RelayServer.CheckedChanged
        Me.Check_AllowSpectatorRelays.Enabled = False
        ' Clearing the checkbox can run its handler, which disables the limit boxes; the lines
        ' below enable them again afterwards.
        Me.Check_AllowSpectatorRelays.Checked = False
        Me.TxtMaxPlayers.Enabled = False
        Me.TxtMaxSpectators.Enabled = False

        Me.TxtRelayLogin.Enabled = True
        Me.TxtRelayPassword.Enabled = True
        Me.TxtMaxPlayers.Enabled = True
        Me.TxtMaxSpectators.Enabled = True

        Me.ToolTip.ToolTipTitle = "Spectator Relay Server Infos"
        Me.ToolTip.ToolTipIcon = ToolTipIcon.Info
        Me.ToolTip.SetToolTip(Me.RdButton_RelayServer, "This allows to create a relay server that connects to a game server." & Environment.NewLine & "It allows many spectators to view what's going on in the race (game server) without disturbing the match." & Environment.NewLine & _
                              "Fill the field below with the login (or lan IP:Port) and spectator password (if needed) of the game server." & Environment.NewLine & Environment.NewLine & "When this option is activated, you cannot change the maxplayers and spectators settings while server is running." & Environment.NewLine & _
                              "Yous should set the maxplayers and maxspectators (especially) now.")
    End Sub

    ''' <summary>
    ''' When the checkbox is ticked, the player limits become editable and the tooltip is set. When
    ''' it is cleared, they are locked again.
    ''' </summary>
    Private Sub Check_AllowSpectatorRelays_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check_AllowSpectatorRelays.CheckedChanged
        If Me.Check_AllowSpectatorRelays.Checked Then
            Me.TxtMaxPlayers.Enabled = True
            Me.TxtMaxSpectators.Enabled = True

            Me.ToolTip.ToolTipTitle = "Allow Spectator Relay Infos"
            Me.ToolTip.ToolTipIcon = ToolTipIcon.Info
            Me.ToolTip.SetToolTip(Me.Check_AllowSpectatorRelays, "When this option is activated, you cannot change the maxplayers and spectators settings while server is running." & Environment.NewLine & _
                              "Yous should set the maxplayers and maxspectators to small values now.")
        Else
            Me.TxtMaxPlayers.Enabled = False
            Me.TxtMaxSpectators.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Queues each missing core file under the folder last chosen in folderDialog for
    ''' FormDownloader, then shows it modally to run the downloads. Without a connection, nothing is
    ''' queued.
    ''' </summary>
    Public Sub DownloadMissingFiles()
        If IsConnected() Then
            Try
                ' The Config folder is created before any download. Files already present are
                ' skipped, so a complete install queues nothing but still opens the downloader.
                If Not IO.Directory.Exists(folderDialog.SelectedPath & "\UserData\Config") Then IO.Directory.CreateDirectory(folderDialog.SelectedPath & "\UserData\Config")
                If Not IO.File.Exists(folderDialog.SelectedPath & "\ManiaPlanetServer.exe") Then
                    FormDownloader.AddDownloadTask("http://downloads.example/ServerMania/data/Forever/TrackmaniaServer.exe", folderDialog.SelectedPath & "\ManiaPlanetServer.exe")
                End If
                If Not IO.File.Exists(folderDialog.SelectedPath & "\GameData\DedicatedTrackMania.TrackMania.gbx") Then
                    FormDownloader.AddDownloadTask("http://downloads.example/ServerMania/data/Forever/DedicatedTrackMania.TrackMania.gbx", folderDialog.SelectedPath & "\GameData\DedicatedTrackMania.TrackMania.gbx")
                End If
                If Not IO.File.Exists(folderDialog.SelectedPath & "\GameData\NationsList.xml") Then
                    FormDownloader.AddDownloadTask("http://downloads.example/ServerMania/data/Forever/NationsList.xml", folderDialog.SelectedPath & "\GameData\NationsList.xml")
                End If
                FormDownloader.ShowDialog()
            Catch ex As Exception
                MessageBox.Show("Dowload failed - " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Else
            MessageBox.Show("Not connected to internet.", "Not Connected", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub
#End Region

End Class
