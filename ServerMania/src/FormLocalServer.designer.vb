<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormLocalServer
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.TxtServerName = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.CmdCancel = New System.Windows.Forms.Button
        Me.CmdOk = New System.Windows.Forms.Button
        Me.CheckInternet = New System.Windows.Forms.CheckBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.LabelNations = New System.Windows.Forms.Label
        Me.LinkCreateAccount = New System.Windows.Forms.LinkLabel
        Me.TxtServerPassword = New System.Windows.Forms.TextBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.TxtServerLogin = New System.Windows.Forms.TextBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label61 = New System.Windows.Forms.Label
        Me.TxtP2PPort = New System.Windows.Forms.TextBox
        Me.TxtXmlRpcPort = New System.Windows.Forms.TextBox
        Me.Label54 = New System.Windows.Forms.Label
        Me.TxtServerPort = New System.Windows.Forms.TextBox
        Me.Label53 = New System.Windows.Forms.Label
        Me.TxtServerMatchSettingsFile = New System.Windows.Forms.Label
        Me.TxtServerLocation = New System.Windows.Forms.Label
        Me.CmdServerMatchSettingsFileOpen = New System.Windows.Forms.Button
        Me.CmdServerLocationSearch = New System.Windows.Forms.Button
        Me.Label50 = New System.Windows.Forms.Label
        Me.CmdServerMatchSettingsFileSearch = New System.Windows.Forms.Button
        Me.Label51 = New System.Windows.Forms.Label
        Me.folderDialog = New System.Windows.Forms.FolderBrowserDialog
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.Label69 = New System.Windows.Forms.Label
        Me.TxtCustomWelcomeMessage = New System.Windows.Forms.TextBox
        Me.CheckUseWelcomeMsg = New System.Windows.Forms.CheckBox
        Me.TabControl = New System.Windows.Forms.TabControl
        Me.TabGeneral = New System.Windows.Forms.TabPage
        Me.ComboPackMask = New System.Windows.Forms.ComboBox
        Me.LabelPackmask = New System.Windows.Forms.Label
        Me.TabAuth = New System.Windows.Forms.TabPage
        Me.CheckAutoLogin = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.TxtUserPassword = New System.Windows.Forms.TextBox
        Me.TxtAdminPassword = New System.Windows.Forms.TextBox
        Me.TxtSuperAdminPassword = New System.Windows.Forms.TextBox
        Me.TabNetwork = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.TxtServerValidationKey = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.CheckAllowRemote = New System.Windows.Forms.CheckBox
        Me.TabAdvancedNetwork = New System.Windows.Forms.TabPage
        Me.Label23 = New System.Windows.Forms.Label
        Me.TxtP2PCachSize = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.TxtBlacklist_Filename = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.TxtGuestlist_Filename = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.TxtBlacklist_URL = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.TxtProxyPassword = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.TxtProxyLogin = New System.Windows.Forms.TextBox
        Me.CheckUseProxy = New System.Windows.Forms.CheckBox
        Me.CheckUseNATUpNp = New System.Windows.Forms.CheckBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.TxtBindIP = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.TxtConnection_Downloadrate = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.TxtConnection_Uploadrate = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.TxtClientPort = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.TxtForceIP = New System.Windows.Forms.TextBox
        Me.TabRelay = New System.Windows.Forms.TabPage
        Me.Label29 = New System.Windows.Forms.Label
        Me.TxtRelayPassword = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.TxtRelayLogin = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.TxtMaxSpectators = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.TxtMaxPlayers = New System.Windows.Forms.TextBox
        Me.Check_AllowSpectatorRelays = New System.Windows.Forms.CheckBox
        Me.RdButton_RelayServer = New System.Windows.Forms.RadioButton
        Me.RdButton_GameServer = New System.Windows.Forms.RadioButton
        Me.TabOther = New System.Windows.Forms.TabPage
        Me.LinkLadder = New System.Windows.Forms.LinkLabel
        Me.Label26 = New System.Windows.Forms.Label
        Me.TxtLadderServerLimitMax = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.TxtLadderServerLimitMin = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.CmdManiaLinkMsgFileOpen = New System.Windows.Forms.Button
        Me.CmdManiaLinkMsgFileSearch = New System.Windows.Forms.Button
        Me.LabelManiaLinkMsgFile = New System.Windows.Forms.Label
        Me.RdBtn_ManiaLinkMsg = New System.Windows.Forms.RadioButton
        Me.RdBtn_CustomMsg = New System.Windows.Forms.RadioButton
        Me.RdBtn_DefWelcomeMsg = New System.Windows.Forms.RadioButton
        Me.ColorButtonChatMessage2 = New NETXP.Controls.ColorButton
        Me.ColorButtonChatMessage = New NETXP.Controls.ColorButton
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabControl.SuspendLayout()
        Me.TabGeneral.SuspendLayout()
        Me.TabAuth.SuspendLayout()
        Me.TabNetwork.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabAdvancedNetwork.SuspendLayout()
        Me.TabRelay.SuspendLayout()
        Me.TabOther.SuspendLayout()
        Me.SuspendLayout()
        '
        'TxtServerName
        '
        Me.TxtServerName.Location = New System.Drawing.Point(170, 70)
        Me.TxtServerName.MaxLength = 60
        Me.TxtServerName.Name = "TxtServerName"
        Me.TxtServerName.Size = New System.Drawing.Size(229, 20)
        Me.TxtServerName.TabIndex = 133
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(66, 69)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(46, 20)
        Me.Label2.TabIndex = 132
        Me.Label2.Text = "Name :"
        '
        'CmdCancel
        '
        Me.CmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CmdCancel.Location = New System.Drawing.Point(541, 333)
        Me.CmdCancel.Name = "CmdCancel"
        Me.CmdCancel.Size = New System.Drawing.Size(67, 24)
        Me.CmdCancel.TabIndex = 131
        Me.CmdCancel.Text = "Cancel"
        Me.CmdCancel.UseVisualStyleBackColor = True
        '
        'CmdOk
        '
        Me.CmdOk.Location = New System.Drawing.Point(468, 333)
        Me.CmdOk.Name = "CmdOk"
        Me.CmdOk.Size = New System.Drawing.Size(67, 24)
        Me.CmdOk.TabIndex = 130
        Me.CmdOk.Text = "Ok"
        Me.CmdOk.UseVisualStyleBackColor = True
        '
        'CheckInternet
        '
        Me.CheckInternet.BackColor = System.Drawing.Color.Transparent
        Me.CheckInternet.Checked = True
        Me.CheckInternet.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckInternet.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckInternet.Location = New System.Drawing.Point(16, 28)
        Me.CheckInternet.Name = "CheckInternet"
        Me.CheckInternet.Size = New System.Drawing.Size(128, 18)
        Me.CheckInternet.TabIndex = 162
        Me.CheckInternet.Text = "Internet Server"
        Me.CheckInternet.UseVisualStyleBackColor = False
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(22, 213)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(115, 20)
        Me.Label33.TabIndex = 158
        Me.Label33.Text = "Chat Message Color :"
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(142, 213)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(121, 20)
        Me.Label34.TabIndex = 159
        Me.Label34.Text = "Chat Message Color 2 :"
        '
        'LabelNations
        '
        Me.LabelNations.BackColor = System.Drawing.Color.Transparent
        Me.LabelNations.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNations.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelNations.Location = New System.Drawing.Point(-90, 84)
        Me.LabelNations.Name = "LabelNations"
        Me.LabelNations.Size = New System.Drawing.Size(54, 20)
        Me.LabelNations.TabIndex = 156
        Me.LabelNations.Text = "Nation :"
        Me.LabelNations.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkCreateAccount
        '
        Me.LinkCreateAccount.AutoSize = True
        Me.LinkCreateAccount.BackColor = System.Drawing.Color.Transparent
        Me.LinkCreateAccount.DisabledLinkColor = System.Drawing.Color.Gray
        Me.LinkCreateAccount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkCreateAccount.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LinkCreateAccount.Location = New System.Drawing.Point(107, 136)
        Me.LinkCreateAccount.Name = "LinkCreateAccount"
        Me.LinkCreateAccount.Size = New System.Drawing.Size(150, 13)
        Me.LinkCreateAccount.TabIndex = 151
        Me.LinkCreateAccount.TabStop = True
        Me.LinkCreateAccount.Text = "Create account (ManiaPlanet)"
        '
        'TxtServerPassword
        '
        Me.TxtServerPassword.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtServerPassword.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TxtServerPassword.Location = New System.Drawing.Point(110, 82)
        Me.TxtServerPassword.MaxLength = 50
        Me.TxtServerPassword.Name = "TxtServerPassword"
        Me.TxtServerPassword.Size = New System.Drawing.Size(121, 21)
        Me.TxtServerPassword.TabIndex = 150
        Me.TxtServerPassword.UseSystemPasswordChar = True
        '
        'Label48
        '
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label48.Location = New System.Drawing.Point(-98, 59)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(72, 20)
        Me.Label48.TabIndex = 149
        Me.Label48.Text = "Password :"
        '
        'TxtServerLogin
        '
        Me.TxtServerLogin.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtServerLogin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TxtServerLogin.Location = New System.Drawing.Point(110, 56)
        Me.TxtServerLogin.MaxLength = 50
        Me.TxtServerLogin.Name = "TxtServerLogin"
        Me.TxtServerLogin.Size = New System.Drawing.Size(121, 21)
        Me.TxtServerLogin.TabIndex = 147
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label49.Location = New System.Drawing.Point(-96, 35)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(49, 20)
        Me.Label49.TabIndex = 148
        Me.Label49.Text = "Login :"
        '
        'Label61
        '
        Me.Label61.BackColor = System.Drawing.Color.Transparent
        Me.Label61.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.Location = New System.Drawing.Point(378, 114)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(67, 20)
        Me.Label61.TabIndex = 146
        Me.Label61.Text = "P2P Port :"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtP2PPort
        '
        Me.TxtP2PPort.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtP2PPort.Location = New System.Drawing.Point(451, 114)
        Me.TxtP2PPort.MaxLength = 5
        Me.TxtP2PPort.Name = "TxtP2PPort"
        Me.TxtP2PPort.Size = New System.Drawing.Size(55, 21)
        Me.TxtP2PPort.TabIndex = 145
        Me.TxtP2PPort.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtXmlRpcPort
        '
        Me.TxtXmlRpcPort.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtXmlRpcPort.Location = New System.Drawing.Point(451, 141)
        Me.TxtXmlRpcPort.MaxLength = 5
        Me.TxtXmlRpcPort.Name = "TxtXmlRpcPort"
        Me.TxtXmlRpcPort.Size = New System.Drawing.Size(55, 21)
        Me.TxtXmlRpcPort.TabIndex = 144
        Me.TxtXmlRpcPort.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label54
        '
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(335, 141)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(110, 20)
        Me.Label54.TabIndex = 143
        Me.Label54.Text = "Xml-Rpc Listen Port :"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtServerPort
        '
        Me.TxtServerPort.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtServerPort.Location = New System.Drawing.Point(451, 87)
        Me.TxtServerPort.MaxLength = 5
        Me.TxtServerPort.Name = "TxtServerPort"
        Me.TxtServerPort.Size = New System.Drawing.Size(55, 21)
        Me.TxtServerPort.TabIndex = 142
        Me.TxtServerPort.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label53
        '
        Me.Label53.BackColor = System.Drawing.Color.Transparent
        Me.Label53.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(362, 88)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(83, 20)
        Me.Label53.TabIndex = 141
        Me.Label53.Text = "Server Port :"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtServerMatchSettingsFile
        '
        Me.TxtServerMatchSettingsFile.BackColor = System.Drawing.SystemColors.Window
        Me.TxtServerMatchSettingsFile.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtServerMatchSettingsFile.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.TxtServerMatchSettingsFile.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtServerMatchSettingsFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TxtServerMatchSettingsFile.Location = New System.Drawing.Point(172, 190)
        Me.TxtServerMatchSettingsFile.Name = "TxtServerMatchSettingsFile"
        Me.TxtServerMatchSettingsFile.Size = New System.Drawing.Size(315, 20)
        Me.TxtServerMatchSettingsFile.TabIndex = 140
        Me.TxtServerMatchSettingsFile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtServerLocation
        '
        Me.TxtServerLocation.BackColor = System.Drawing.SystemColors.Window
        Me.TxtServerLocation.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtServerLocation.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.TxtServerLocation.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtServerLocation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TxtServerLocation.Location = New System.Drawing.Point(172, 164)
        Me.TxtServerLocation.Name = "TxtServerLocation"
        Me.TxtServerLocation.Size = New System.Drawing.Size(315, 20)
        Me.TxtServerLocation.TabIndex = 139
        Me.TxtServerLocation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CmdServerMatchSettingsFileOpen
        '
        Me.CmdServerMatchSettingsFileOpen.Enabled = False
        Me.CmdServerMatchSettingsFileOpen.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdServerMatchSettingsFileOpen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdServerMatchSettingsFileOpen.Image = My.Resources.Resources.view
        Me.CmdServerMatchSettingsFileOpen.Location = New System.Drawing.Point(525, 190)
        Me.CmdServerMatchSettingsFileOpen.Name = "CmdServerMatchSettingsFileOpen"
        Me.CmdServerMatchSettingsFileOpen.Size = New System.Drawing.Size(28, 26)
        Me.CmdServerMatchSettingsFileOpen.TabIndex = 136
        '
        'CmdServerLocationSearch
        '
        Me.CmdServerLocationSearch.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdServerLocationSearch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdServerLocationSearch.Location = New System.Drawing.Point(493, 162)
        Me.CmdServerLocationSearch.Name = "CmdServerLocationSearch"
        Me.CmdServerLocationSearch.Size = New System.Drawing.Size(28, 26)
        Me.CmdServerLocationSearch.TabIndex = 134
        '
        'Label50
        '
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label50.Location = New System.Drawing.Point(65, 164)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(101, 20)
        Me.Label50.TabIndex = 138
        Me.Label50.Text = "Server Location :"
        '
        'CmdServerMatchSettingsFileSearch
        '
        Me.CmdServerMatchSettingsFileSearch.Enabled = False
        Me.CmdServerMatchSettingsFileSearch.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdServerMatchSettingsFileSearch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdServerMatchSettingsFileSearch.Location = New System.Drawing.Point(493, 190)
        Me.CmdServerMatchSettingsFileSearch.Name = "CmdServerMatchSettingsFileSearch"
        Me.CmdServerMatchSettingsFileSearch.Size = New System.Drawing.Size(28, 26)
        Me.CmdServerMatchSettingsFileSearch.TabIndex = 135
        '
        'Label51
        '
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label51.Location = New System.Drawing.Point(65, 190)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(101, 20)
        Me.Label51.TabIndex = 137
        Me.Label51.Text = "Match Setting File :"
        '
        'folderDialog
        '
        Me.folderDialog.ShowNewFolderButton = False
        '
        'Label69
        '
        Me.Label69.BackColor = System.Drawing.Color.Transparent
        Me.Label69.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.Location = New System.Drawing.Point(383, 95)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(194, 55)
        Me.Label69.TabIndex = 167
        Me.Label69.Text = "#ServerName# = Server name." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "#Nickname# = Player Nic" & _
            "kname." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "#AppVersion# = ServerMania version." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "#App" & _
            "Url# = ServerMania web site Url."
        '
        'TxtCustomWelcomeMessage
        '
        Me.TxtCustomWelcomeMessage.Enabled = False
        Me.TxtCustomWelcomeMessage.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCustomWelcomeMessage.Location = New System.Drawing.Point(55, 95)
        Me.TxtCustomWelcomeMessage.MaxLength = 100
        Me.TxtCustomWelcomeMessage.Multiline = True
        Me.TxtCustomWelcomeMessage.Name = "TxtCustomWelcomeMessage"
        Me.TxtCustomWelcomeMessage.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtCustomWelcomeMessage.Size = New System.Drawing.Size(322, 55)
        Me.TxtCustomWelcomeMessage.TabIndex = 166
        '
        'CheckUseWelcomeMsg
        '
        Me.CheckUseWelcomeMsg.BackColor = System.Drawing.Color.Transparent
        Me.CheckUseWelcomeMsg.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckUseWelcomeMsg.Location = New System.Drawing.Point(25, 31)
        Me.CheckUseWelcomeMsg.Name = "CheckUseWelcomeMsg"
        Me.CheckUseWelcomeMsg.Size = New System.Drawing.Size(228, 20)
        Me.CheckUseWelcomeMsg.TabIndex = 165
        Me.CheckUseWelcomeMsg.Text = "Display welcom message to new player"
        Me.CheckUseWelcomeMsg.UseVisualStyleBackColor = False
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabGeneral)
        Me.TabControl.Controls.Add(Me.TabAuth)
        Me.TabControl.Controls.Add(Me.TabNetwork)
        Me.TabControl.Controls.Add(Me.TabAdvancedNetwork)
        Me.TabControl.Controls.Add(Me.TabRelay)
        Me.TabControl.Controls.Add(Me.TabOther)
        Me.TabControl.Location = New System.Drawing.Point(12, 12)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(596, 315)
        Me.TabControl.TabIndex = 168
        '
        'TabGeneral
        '
        Me.TabGeneral.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabGeneral.Controls.Add(Me.ComboPackMask)
        Me.TabGeneral.Controls.Add(Me.LabelPackmask)
        Me.TabGeneral.Controls.Add(Me.CmdServerMatchSettingsFileOpen)
        Me.TabGeneral.Controls.Add(Me.Label2)
        Me.TabGeneral.Controls.Add(Me.TxtServerName)
        Me.TabGeneral.Controls.Add(Me.Label51)
        Me.TabGeneral.Controls.Add(Me.CmdServerMatchSettingsFileSearch)
        Me.TabGeneral.Controls.Add(Me.Label50)
        Me.TabGeneral.Controls.Add(Me.CmdServerLocationSearch)
        Me.TabGeneral.Controls.Add(Me.TxtServerLocation)
        Me.TabGeneral.Controls.Add(Me.TxtServerMatchSettingsFile)
        Me.TabGeneral.Location = New System.Drawing.Point(4, 22)
        Me.TabGeneral.Name = "TabGeneral"
        Me.TabGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me.TabGeneral.Size = New System.Drawing.Size(588, 289)
        Me.TabGeneral.TabIndex = 0
        Me.TabGeneral.Text = "General"
        Me.TabGeneral.UseVisualStyleBackColor = True
        '
        'ComboPackMask
        '
        Me.ComboPackMask.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPackMask.FormattingEnabled = True
        Me.ComboPackMask.Items.AddRange(New Object() {"Canyon"})
        Me.ComboPackMask.Location = New System.Drawing.Point(172, 111)
        Me.ComboPackMask.Name = "ComboPackMask"
        Me.ComboPackMask.Size = New System.Drawing.Size(95, 21)
        Me.ComboPackMask.TabIndex = 142
        '
        'LabelPackmask
        '
        Me.LabelPackmask.BackColor = System.Drawing.Color.Transparent
        Me.LabelPackmask.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPackmask.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelPackmask.Location = New System.Drawing.Point(66, 116)
        Me.LabelPackmask.Name = "LabelPackmask"
        Me.LabelPackmask.Size = New System.Drawing.Size(67, 20)
        Me.LabelPackmask.TabIndex = 141
        Me.LabelPackmask.Text = "PackMask :"
        '
        'TabAuth
        '
        Me.TabAuth.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabAuth.Controls.Add(Me.CheckAutoLogin)
        Me.TabAuth.Controls.Add(Me.Label6)
        Me.TabAuth.Controls.Add(Me.Label5)
        Me.TabAuth.Controls.Add(Me.Label4)
        Me.TabAuth.Controls.Add(Me.Label3)
        Me.TabAuth.Controls.Add(Me.TxtUserPassword)
        Me.TabAuth.Controls.Add(Me.TxtAdminPassword)
        Me.TabAuth.Controls.Add(Me.TxtSuperAdminPassword)
        Me.TabAuth.Location = New System.Drawing.Point(4, 22)
        Me.TabAuth.Name = "TabAuth"
        Me.TabAuth.Padding = New System.Windows.Forms.Padding(3)
        Me.TabAuth.Size = New System.Drawing.Size(588, 289)
        Me.TabAuth.TabIndex = 1
        Me.TabAuth.Text = "Authorizations"
        Me.TabAuth.UseVisualStyleBackColor = True
        '
        'CheckAutoLogin
        '
        Me.CheckAutoLogin.BackColor = System.Drawing.Color.Transparent
        Me.CheckAutoLogin.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckAutoLogin.Location = New System.Drawing.Point(73, 213)
        Me.CheckAutoLogin.Name = "CheckAutoLogin"
        Me.CheckAutoLogin.Size = New System.Drawing.Size(151, 20)
        Me.CheckAutoLogin.TabIndex = 166
        Me.CheckAutoLogin.Text = "Auto Log into server"
        Me.CheckAutoLogin.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(70, 51)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(154, 20)
        Me.Label6.TabIndex = 142
        Me.Label6.Text = "Authorization Passwords :"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(149, 175)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 20)
        Me.Label5.TabIndex = 141
        Me.Label5.Text = "User :"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(146, 134)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(78, 20)
        Me.Label4.TabIndex = 140
        Me.Label4.Text = "Admin :"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(143, 94)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(81, 20)
        Me.Label3.TabIndex = 139
        Me.Label3.Text = "SuperAdmin :"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtUserPassword
        '
        Me.TxtUserPassword.Location = New System.Drawing.Point(240, 172)
        Me.TxtUserPassword.MaxLength = 60
        Me.TxtUserPassword.Name = "TxtUserPassword"
        Me.TxtUserPassword.Size = New System.Drawing.Size(185, 20)
        Me.TxtUserPassword.TabIndex = 136
        '
        'TxtAdminPassword
        '
        Me.TxtAdminPassword.Location = New System.Drawing.Point(240, 131)
        Me.TxtAdminPassword.MaxLength = 60
        Me.TxtAdminPassword.Name = "TxtAdminPassword"
        Me.TxtAdminPassword.Size = New System.Drawing.Size(185, 20)
        Me.TxtAdminPassword.TabIndex = 135
        '
        'TxtSuperAdminPassword
        '
        Me.TxtSuperAdminPassword.Location = New System.Drawing.Point(240, 91)
        Me.TxtSuperAdminPassword.MaxLength = 60
        Me.TxtSuperAdminPassword.Name = "TxtSuperAdminPassword"
        Me.TxtSuperAdminPassword.Size = New System.Drawing.Size(185, 20)
        Me.TxtSuperAdminPassword.TabIndex = 134
        '
        'TabNetwork
        '
        Me.TabNetwork.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabNetwork.Controls.Add(Me.GroupBox1)
        Me.TabNetwork.Controls.Add(Me.CheckAllowRemote)
        Me.TabNetwork.Controls.Add(Me.Label53)
        Me.TabNetwork.Controls.Add(Me.TxtServerPort)
        Me.TabNetwork.Controls.Add(Me.Label54)
        Me.TabNetwork.Controls.Add(Me.TxtXmlRpcPort)
        Me.TabNetwork.Controls.Add(Me.TxtP2PPort)
        Me.TabNetwork.Controls.Add(Me.Label61)
        Me.TabNetwork.Controls.Add(Me.Label49)
        Me.TabNetwork.Controls.Add(Me.LabelNations)
        Me.TabNetwork.Controls.Add(Me.Label48)
        Me.TabNetwork.Location = New System.Drawing.Point(4, 22)
        Me.TabNetwork.Name = "TabNetwork"
        Me.TabNetwork.Size = New System.Drawing.Size(588, 289)
        Me.TabNetwork.TabIndex = 2
        Me.TabNetwork.Text = "Network"
        Me.TabNetwork.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.CheckInternet)
        Me.GroupBox1.Controls.Add(Me.TxtServerValidationKey)
        Me.GroupBox1.Controls.Add(Me.TxtServerLogin)
        Me.GroupBox1.Controls.Add(Me.LinkCreateAccount)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.TxtServerPassword)
        Me.GroupBox1.Location = New System.Drawing.Point(24, 57)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(273, 167)
        Me.GroupBox1.TabIndex = 169
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Internet Server Account"
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(16, 108)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(88, 20)
        Me.Label21.TabIndex = 169
        Me.Label21.Text = "Validation Key :"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtServerValidationKey
        '
        Me.TxtServerValidationKey.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtServerValidationKey.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TxtServerValidationKey.Location = New System.Drawing.Point(110, 108)
        Me.TxtServerValidationKey.MaxLength = 5
        Me.TxtServerValidationKey.Name = "TxtServerValidationKey"
        Me.TxtServerValidationKey.Size = New System.Drawing.Size(46, 21)
        Me.TxtServerValidationKey.TabIndex = 168
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(44, 57)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 20)
        Me.Label7.TabIndex = 166
        Me.Label7.Text = "Login :"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(34, 81)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(70, 20)
        Me.Label8.TabIndex = 167
        Me.Label8.Text = "Password :"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CheckAllowRemote
        '
        Me.CheckAllowRemote.BackColor = System.Drawing.Color.Transparent
        Me.CheckAllowRemote.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckAllowRemote.Location = New System.Drawing.Point(338, 184)
        Me.CheckAllowRemote.Name = "CheckAllowRemote"
        Me.CheckAllowRemote.Size = New System.Drawing.Size(150, 18)
        Me.CheckAllowRemote.TabIndex = 163
        Me.CheckAllowRemote.Text = "Allow remote control"
        Me.CheckAllowRemote.UseVisualStyleBackColor = False
        '
        'TabAdvancedNetwork
        '
        Me.TabAdvancedNetwork.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabAdvancedNetwork.Controls.Add(Me.Label23)
        Me.TabAdvancedNetwork.Controls.Add(Me.TxtP2PCachSize)
        Me.TabAdvancedNetwork.Controls.Add(Me.Label22)
        Me.TabAdvancedNetwork.Controls.Add(Me.Label20)
        Me.TabAdvancedNetwork.Controls.Add(Me.TxtBlacklist_Filename)
        Me.TabAdvancedNetwork.Controls.Add(Me.Label19)
        Me.TabAdvancedNetwork.Controls.Add(Me.TxtGuestlist_Filename)
        Me.TabAdvancedNetwork.Controls.Add(Me.Label18)
        Me.TabAdvancedNetwork.Controls.Add(Me.TxtBlacklist_URL)
        Me.TabAdvancedNetwork.Controls.Add(Me.Label16)
        Me.TabAdvancedNetwork.Controls.Add(Me.TxtProxyPassword)
        Me.TabAdvancedNetwork.Controls.Add(Me.Label17)
        Me.TabAdvancedNetwork.Controls.Add(Me.TxtProxyLogin)
        Me.TabAdvancedNetwork.Controls.Add(Me.CheckUseProxy)
        Me.TabAdvancedNetwork.Controls.Add(Me.CheckUseNATUpNp)
        Me.TabAdvancedNetwork.Controls.Add(Me.Label15)
        Me.TabAdvancedNetwork.Controls.Add(Me.TxtBindIP)
        Me.TabAdvancedNetwork.Controls.Add(Me.Label13)
        Me.TabAdvancedNetwork.Controls.Add(Me.Label14)
        Me.TabAdvancedNetwork.Controls.Add(Me.TxtConnection_Downloadrate)
        Me.TabAdvancedNetwork.Controls.Add(Me.Label12)
        Me.TabAdvancedNetwork.Controls.Add(Me.Label11)
        Me.TabAdvancedNetwork.Controls.Add(Me.TxtConnection_Uploadrate)
        Me.TabAdvancedNetwork.Controls.Add(Me.Label10)
        Me.TabAdvancedNetwork.Controls.Add(Me.TxtClientPort)
        Me.TabAdvancedNetwork.Controls.Add(Me.Label1)
        Me.TabAdvancedNetwork.Controls.Add(Me.Label9)
        Me.TabAdvancedNetwork.Controls.Add(Me.TxtForceIP)
        Me.TabAdvancedNetwork.Location = New System.Drawing.Point(4, 22)
        Me.TabAdvancedNetwork.Name = "TabAdvancedNetwork"
        Me.TabAdvancedNetwork.Padding = New System.Windows.Forms.Padding(3)
        Me.TabAdvancedNetwork.Size = New System.Drawing.Size(588, 289)
        Me.TabAdvancedNetwork.TabIndex = 4
        Me.TabAdvancedNetwork.Text = "Advanced Network"
        Me.TabAdvancedNetwork.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(214, 202)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(34, 20)
        Me.Label23.TabIndex = 193
        Me.Label23.Text = "MB"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtP2PCachSize
        '
        Me.TxtP2PCachSize.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtP2PCachSize.Location = New System.Drawing.Point(153, 203)
        Me.TxtP2PCachSize.MaxLength = 5
        Me.TxtP2PCachSize.Name = "TxtP2PCachSize"
        Me.TxtP2PCachSize.Size = New System.Drawing.Size(55, 21)
        Me.TxtP2PCachSize.TabIndex = 192
        Me.TxtP2PCachSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(31, 204)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(116, 20)
        Me.Label22.TabIndex = 191
        Me.Label22.Text = "P2P Cach Size :"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(272, 230)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(104, 20)
        Me.Label20.TabIndex = 190
        Me.Label20.Text = "Blacklist Filename :"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtBlacklist_Filename
        '
        Me.TxtBlacklist_Filename.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtBlacklist_Filename.Location = New System.Drawing.Point(379, 231)
        Me.TxtBlacklist_Filename.MaxLength = 150
        Me.TxtBlacklist_Filename.Name = "TxtBlacklist_Filename"
        Me.TxtBlacklist_Filename.Size = New System.Drawing.Size(196, 21)
        Me.TxtBlacklist_Filename.TabIndex = 189
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(272, 204)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(104, 20)
        Me.Label19.TabIndex = 188
        Me.Label19.Text = "Guestlist Filename :"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtGuestlist_Filename
        '
        Me.TxtGuestlist_Filename.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtGuestlist_Filename.Location = New System.Drawing.Point(379, 205)
        Me.TxtGuestlist_Filename.MaxLength = 150
        Me.TxtGuestlist_Filename.Name = "TxtGuestlist_Filename"
        Me.TxtGuestlist_Filename.Size = New System.Drawing.Size(196, 21)
        Me.TxtGuestlist_Filename.TabIndex = 187
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(283, 177)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(93, 20)
        Me.Label18.TabIndex = 186
        Me.Label18.Text = "Blacklist URL :"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtBlacklist_URL
        '
        Me.TxtBlacklist_URL.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtBlacklist_URL.Location = New System.Drawing.Point(379, 178)
        Me.TxtBlacklist_URL.MaxLength = 150
        Me.TxtBlacklist_URL.Name = "TxtBlacklist_URL"
        Me.TxtBlacklist_URL.Size = New System.Drawing.Size(196, 21)
        Me.TxtBlacklist_URL.TabIndex = 185
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(328, 139)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(70, 20)
        Me.Label16.TabIndex = 184
        Me.Label16.Text = "Password :"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtProxyPassword
        '
        Me.TxtProxyPassword.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtProxyPassword.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TxtProxyPassword.Location = New System.Drawing.Point(404, 140)
        Me.TxtProxyPassword.MaxLength = 50
        Me.TxtProxyPassword.Name = "TxtProxyPassword"
        Me.TxtProxyPassword.Size = New System.Drawing.Size(121, 21)
        Me.TxtProxyPassword.TabIndex = 181
        Me.TxtProxyPassword.UseSystemPasswordChar = True
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(338, 115)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(60, 20)
        Me.Label17.TabIndex = 183
        Me.Label17.Text = "Login :"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtProxyLogin
        '
        Me.TxtProxyLogin.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtProxyLogin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TxtProxyLogin.Location = New System.Drawing.Point(404, 114)
        Me.TxtProxyLogin.MaxLength = 50
        Me.TxtProxyLogin.Name = "TxtProxyLogin"
        Me.TxtProxyLogin.Size = New System.Drawing.Size(121, 21)
        Me.TxtProxyLogin.TabIndex = 180
        '
        'CheckUseProxy
        '
        Me.CheckUseProxy.BackColor = System.Drawing.Color.Transparent
        Me.CheckUseProxy.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckUseProxy.Location = New System.Drawing.Point(323, 95)
        Me.CheckUseProxy.Name = "CheckUseProxy"
        Me.CheckUseProxy.Size = New System.Drawing.Size(99, 18)
        Me.CheckUseProxy.TabIndex = 182
        Me.CheckUseProxy.Text = "Use Proxy :"
        Me.CheckUseProxy.UseVisualStyleBackColor = False
        '
        'CheckUseNATUpNp
        '
        Me.CheckUseNATUpNp.BackColor = System.Drawing.Color.Transparent
        Me.CheckUseNATUpNp.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckUseNATUpNp.Location = New System.Drawing.Point(323, 68)
        Me.CheckUseNATUpNp.Name = "CheckUseNATUpNp"
        Me.CheckUseNATUpNp.Size = New System.Drawing.Size(113, 18)
        Me.CheckUseNATUpNp.TabIndex = 179
        Me.CheckUseNATUpNp.Text = "Use NAT UpNp"
        Me.CheckUseNATUpNp.UseVisualStyleBackColor = False
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(31, 177)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(116, 20)
        Me.Label15.TabIndex = 178
        Me.Label15.Text = "Bind IP Address :"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtBindIP
        '
        Me.TxtBindIP.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtBindIP.Location = New System.Drawing.Point(153, 178)
        Me.TxtBindIP.MaxLength = 20
        Me.TxtBindIP.Name = "TxtBindIP"
        Me.TxtBindIP.Size = New System.Drawing.Size(110, 21)
        Me.TxtBindIP.TabIndex = 177
        Me.TxtBindIP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(236, 95)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(44, 20)
        Me.Label13.TabIndex = 176
        Me.Label13.Text = "KBps"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(5, 95)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(142, 20)
        Me.Label14.TabIndex = 175
        Me.Label14.Text = "Connection Downloadrate :"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtConnection_Downloadrate
        '
        Me.TxtConnection_Downloadrate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtConnection_Downloadrate.Location = New System.Drawing.Point(153, 96)
        Me.TxtConnection_Downloadrate.MaxLength = 20
        Me.TxtConnection_Downloadrate.Name = "TxtConnection_Downloadrate"
        Me.TxtConnection_Downloadrate.Size = New System.Drawing.Size(77, 21)
        Me.TxtConnection_Downloadrate.TabIndex = 174
        Me.TxtConnection_Downloadrate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(236, 68)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(44, 20)
        Me.Label12.TabIndex = 173
        Me.Label12.Text = "KBps"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(6, 68)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(141, 20)
        Me.Label11.TabIndex = 172
        Me.Label11.Text = "Connection Uploadrate :"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtConnection_Uploadrate
        '
        Me.TxtConnection_Uploadrate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtConnection_Uploadrate.Location = New System.Drawing.Point(153, 69)
        Me.TxtConnection_Uploadrate.MaxLength = 20
        Me.TxtConnection_Uploadrate.Name = "TxtConnection_Uploadrate"
        Me.TxtConnection_Uploadrate.Size = New System.Drawing.Size(77, 21)
        Me.TxtConnection_Uploadrate.TabIndex = 171
        Me.TxtConnection_Uploadrate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Navy
        Me.Label10.Location = New System.Drawing.Point(30, 19)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(462, 34)
        Me.Label10.TabIndex = 170
        Me.Label10.Text = "Please do not use these options unless you really know what you do." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Mis" & _
            "using them could result on prevent people from connecting to the server." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'TxtClientPort
        '
        Me.TxtClientPort.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtClientPort.Location = New System.Drawing.Point(153, 124)
        Me.TxtClientPort.MaxLength = 5
        Me.TxtClientPort.Name = "TxtClientPort"
        Me.TxtClientPort.Size = New System.Drawing.Size(55, 21)
        Me.TxtClientPort.TabIndex = 168
        Me.TxtClientPort.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(80, 124)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 20)
        Me.Label1.TabIndex = 169
        Me.Label1.Text = "Client Port :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(28, 150)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(119, 20)
        Me.Label9.TabIndex = 167
        Me.Label9.Text = "Force IP Address :"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtForceIP
        '
        Me.TxtForceIP.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtForceIP.Location = New System.Drawing.Point(153, 151)
        Me.TxtForceIP.MaxLength = 20
        Me.TxtForceIP.Name = "TxtForceIP"
        Me.TxtForceIP.Size = New System.Drawing.Size(110, 21)
        Me.TxtForceIP.TabIndex = 154
        Me.TxtForceIP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TabRelay
        '
        Me.TabRelay.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabRelay.Controls.Add(Me.Label29)
        Me.TabRelay.Controls.Add(Me.TxtRelayPassword)
        Me.TabRelay.Controls.Add(Me.Label30)
        Me.TabRelay.Controls.Add(Me.TxtRelayLogin)
        Me.TabRelay.Controls.Add(Me.Label27)
        Me.TabRelay.Controls.Add(Me.TxtMaxSpectators)
        Me.TabRelay.Controls.Add(Me.Label28)
        Me.TabRelay.Controls.Add(Me.TxtMaxPlayers)
        Me.TabRelay.Controls.Add(Me.Check_AllowSpectatorRelays)
        Me.TabRelay.Controls.Add(Me.RdButton_RelayServer)
        Me.TabRelay.Controls.Add(Me.RdButton_GameServer)
        Me.TabRelay.Location = New System.Drawing.Point(4, 22)
        Me.TabRelay.Name = "TabRelay"
        Me.TabRelay.Padding = New System.Windows.Forms.Padding(3)
        Me.TabRelay.Size = New System.Drawing.Size(588, 289)
        Me.TabRelay.TabIndex = 5
        Me.TabRelay.Text = "Spectator Relay"
        Me.TabRelay.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(58, 157)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(111, 20)
        Me.Label29.TabIndex = 199
        Me.Label29.Text = "Spectator password :"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtRelayPassword
        '
        Me.TxtRelayPassword.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRelayPassword.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TxtRelayPassword.Location = New System.Drawing.Point(175, 159)
        Me.TxtRelayPassword.MaxLength = 50
        Me.TxtRelayPassword.Name = "TxtRelayPassword"
        Me.TxtRelayPassword.Size = New System.Drawing.Size(121, 21)
        Me.TxtRelayPassword.TabIndex = 197
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(109, 132)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(60, 20)
        Me.Label30.TabIndex = 198
        Me.Label30.Text = "Login :"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtRelayLogin
        '
        Me.TxtRelayLogin.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRelayLogin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TxtRelayLogin.Location = New System.Drawing.Point(175, 132)
        Me.TxtRelayLogin.MaxLength = 50
        Me.TxtRelayLogin.Name = "TxtRelayLogin"
        Me.TxtRelayLogin.Size = New System.Drawing.Size(121, 21)
        Me.TxtRelayLogin.TabIndex = 196
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(203, 215)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(88, 13)
        Me.Label27.TabIndex = 195
        Me.Label27.Text = "Max spectators :"
        '
        'TxtMaxSpectators
        '
        Me.TxtMaxSpectators.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtMaxSpectators.Location = New System.Drawing.Point(297, 212)
        Me.TxtMaxSpectators.MaxLength = 6
        Me.TxtMaxSpectators.Name = "TxtMaxSpectators"
        Me.TxtMaxSpectators.Size = New System.Drawing.Size(40, 21)
        Me.TxtMaxSpectators.TabIndex = 194
        Me.TxtMaxSpectators.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(49, 215)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(72, 13)
        Me.Label28.TabIndex = 193
        Me.Label28.Text = "Max players :"
        '
        'TxtMaxPlayers
        '
        Me.TxtMaxPlayers.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtMaxPlayers.Location = New System.Drawing.Point(127, 212)
        Me.TxtMaxPlayers.MaxLength = 2
        Me.TxtMaxPlayers.Name = "TxtMaxPlayers"
        Me.TxtMaxPlayers.Size = New System.Drawing.Size(40, 21)
        Me.TxtMaxPlayers.TabIndex = 192
        Me.TxtMaxPlayers.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Check_AllowSpectatorRelays
        '
        Me.Check_AllowSpectatorRelays.BackColor = System.Drawing.Color.Transparent
        Me.Check_AllowSpectatorRelays.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check_AllowSpectatorRelays.Location = New System.Drawing.Point(71, 73)
        Me.Check_AllowSpectatorRelays.Name = "Check_AllowSpectatorRelays"
        Me.Check_AllowSpectatorRelays.Size = New System.Drawing.Size(150, 18)
        Me.Check_AllowSpectatorRelays.TabIndex = 184
        Me.Check_AllowSpectatorRelays.Text = "Allow spectator relays"
        Me.Check_AllowSpectatorRelays.UseVisualStyleBackColor = False
        '
        'RdButton_RelayServer
        '
        Me.RdButton_RelayServer.AutoSize = True
        Me.RdButton_RelayServer.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdButton_RelayServer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RdButton_RelayServer.Location = New System.Drawing.Point(52, 111)
        Me.RdButton_RelayServer.Name = "RdButton_RelayServer"
        Me.RdButton_RelayServer.Size = New System.Drawing.Size(86, 17)
        Me.RdButton_RelayServer.TabIndex = 183
        Me.RdButton_RelayServer.TabStop = True
        Me.RdButton_RelayServer.Text = "Relay server"
        Me.RdButton_RelayServer.UseVisualStyleBackColor = True
        '
        'RdButton_GameServer
        '
        Me.RdButton_GameServer.AutoSize = True
        Me.RdButton_GameServer.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdButton_GameServer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RdButton_GameServer.Location = New System.Drawing.Point(52, 50)
        Me.RdButton_GameServer.Name = "RdButton_GameServer"
        Me.RdButton_GameServer.Size = New System.Drawing.Size(86, 17)
        Me.RdButton_GameServer.TabIndex = 182
        Me.RdButton_GameServer.TabStop = True
        Me.RdButton_GameServer.Text = "Game server"
        Me.RdButton_GameServer.UseVisualStyleBackColor = True
        '
        'TabOther
        '
        Me.TabOther.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabOther.Controls.Add(Me.LinkLadder)
        Me.TabOther.Controls.Add(Me.Label26)
        Me.TabOther.Controls.Add(Me.TxtLadderServerLimitMax)
        Me.TabOther.Controls.Add(Me.Label25)
        Me.TabOther.Controls.Add(Me.TxtLadderServerLimitMin)
        Me.TabOther.Controls.Add(Me.Label24)
        Me.TabOther.Controls.Add(Me.CmdManiaLinkMsgFileOpen)
        Me.TabOther.Controls.Add(Me.CmdManiaLinkMsgFileSearch)
        Me.TabOther.Controls.Add(Me.LabelManiaLinkMsgFile)
        Me.TabOther.Controls.Add(Me.RdBtn_ManiaLinkMsg)
        Me.TabOther.Controls.Add(Me.RdBtn_CustomMsg)
        Me.TabOther.Controls.Add(Me.RdBtn_DefWelcomeMsg)
        Me.TabOther.Controls.Add(Me.ColorButtonChatMessage2)
        Me.TabOther.Controls.Add(Me.ColorButtonChatMessage)
        Me.TabOther.Controls.Add(Me.TxtCustomWelcomeMessage)
        Me.TabOther.Controls.Add(Me.Label69)
        Me.TabOther.Controls.Add(Me.CheckUseWelcomeMsg)
        Me.TabOther.Controls.Add(Me.Label34)
        Me.TabOther.Controls.Add(Me.Label33)
        Me.TabOther.Location = New System.Drawing.Point(4, 22)
        Me.TabOther.Name = "TabOther"
        Me.TabOther.Size = New System.Drawing.Size(588, 289)
        Me.TabOther.TabIndex = 3
        Me.TabOther.Text = "Others"
        Me.TabOther.UseVisualStyleBackColor = True
        '
        'LinkLadder
        '
        Me.LinkLadder.AutoSize = True
        Me.LinkLadder.BackColor = System.Drawing.Color.Transparent
        Me.LinkLadder.DisabledLinkColor = System.Drawing.Color.Gray
        Me.LinkLadder.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLadder.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LinkLadder.Location = New System.Drawing.Point(321, 258)
        Me.LinkLadder.Name = "LinkLadder"
        Me.LinkLadder.Size = New System.Drawing.Size(141, 13)
        Me.LinkLadder.TabIndex = 192
        Me.LinkLadder.TabStop = True
        Me.LinkLadder.Text = "Manage TMF official servers"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(428, 237)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(34, 13)
        Me.Label26.TabIndex = 191
        Me.Label26.Text = "Max :"
        '
        'TxtLadderServerLimitMax
        '
        Me.TxtLadderServerLimitMax.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtLadderServerLimitMax.Location = New System.Drawing.Point(464, 234)
        Me.TxtLadderServerLimitMax.MaxLength = 6
        Me.TxtLadderServerLimitMax.Name = "TxtLadderServerLimitMax"
        Me.TxtLadderServerLimitMax.Size = New System.Drawing.Size(55, 21)
        Me.TxtLadderServerLimitMax.TabIndex = 190
        Me.TxtLadderServerLimitMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(321, 237)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(30, 13)
        Me.Label25.TabIndex = 189
        Me.Label25.Text = "Min :"
        '
        'TxtLadderServerLimitMin
        '
        Me.TxtLadderServerLimitMin.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtLadderServerLimitMin.Location = New System.Drawing.Point(357, 234)
        Me.TxtLadderServerLimitMin.MaxLength = 6
        Me.TxtLadderServerLimitMin.Name = "TxtLadderServerLimitMin"
        Me.TxtLadderServerLimitMin.Size = New System.Drawing.Size(55, 21)
        Me.TxtLadderServerLimitMin.TabIndex = 188
        Me.TxtLadderServerLimitMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(321, 213)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(106, 13)
        Me.Label24.TabIndex = 187
        Me.Label24.Text = "Ladder Server Limit :"
        Me.ToolTip.SetToolTip(Me.Label24, "Those values will be clamped to the limits authorized on http://official.trackman" & _
                "ia.com/tmf-ladderserver/ (link below)")
        '
        'CmdManiaLinkMsgFileOpen
        '
        Me.CmdManiaLinkMsgFileOpen.Enabled = False
        Me.CmdManiaLinkMsgFileOpen.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdManiaLinkMsgFileOpen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdManiaLinkMsgFileOpen.Location = New System.Drawing.Point(480, 174)
        Me.CmdManiaLinkMsgFileOpen.Name = "CmdManiaLinkMsgFileOpen"
        Me.CmdManiaLinkMsgFileOpen.Size = New System.Drawing.Size(51, 26)
        Me.CmdManiaLinkMsgFileOpen.TabIndex = 185
        Me.CmdManiaLinkMsgFileOpen.Text = "Edit"
        '
        'CmdManiaLinkMsgFileSearch
        '
        Me.CmdManiaLinkMsgFileSearch.Enabled = False
        Me.CmdManiaLinkMsgFileSearch.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdManiaLinkMsgFileSearch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdManiaLinkMsgFileSearch.Location = New System.Drawing.Point(448, 174)
        Me.CmdManiaLinkMsgFileSearch.Name = "CmdManiaLinkMsgFileSearch"
        Me.CmdManiaLinkMsgFileSearch.Size = New System.Drawing.Size(28, 26)
        Me.CmdManiaLinkMsgFileSearch.TabIndex = 184
        '
        'LabelManiaLinkMsgFile
        '
        Me.LabelManiaLinkMsgFile.BackColor = System.Drawing.SystemColors.Window
        Me.LabelManiaLinkMsgFile.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelManiaLinkMsgFile.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LabelManiaLinkMsgFile.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelManiaLinkMsgFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelManiaLinkMsgFile.Location = New System.Drawing.Point(60, 177)
        Me.LabelManiaLinkMsgFile.Name = "LabelManiaLinkMsgFile"
        Me.LabelManiaLinkMsgFile.Size = New System.Drawing.Size(382, 20)
        Me.LabelManiaLinkMsgFile.TabIndex = 186
        Me.LabelManiaLinkMsgFile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RdBtn_ManiaLinkMsg
        '
        Me.RdBtn_ManiaLinkMsg.AutoSize = True
        Me.RdBtn_ManiaLinkMsg.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdBtn_ManiaLinkMsg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RdBtn_ManiaLinkMsg.Location = New System.Drawing.Point(43, 154)
        Me.RdBtn_ManiaLinkMsg.Name = "RdBtn_ManiaLinkMsg"
        Me.RdBtn_ManiaLinkMsg.Size = New System.Drawing.Size(149, 17)
        Me.RdBtn_ManiaLinkMsg.TabIndex = 183
        Me.RdBtn_ManiaLinkMsg.TabStop = True
        Me.RdBtn_ManiaLinkMsg.Text = "Advanced ManiaLink page"
        Me.RdBtn_ManiaLinkMsg.UseVisualStyleBackColor = True
        '
        'RdBtn_CustomMsg
        '
        Me.RdBtn_CustomMsg.AutoSize = True
        Me.RdBtn_CustomMsg.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdBtn_CustomMsg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RdBtn_CustomMsg.Location = New System.Drawing.Point(43, 74)
        Me.RdBtn_CustomMsg.Name = "RdBtn_CustomMsg"
        Me.RdBtn_CustomMsg.Size = New System.Drawing.Size(106, 17)
        Me.RdBtn_CustomMsg.TabIndex = 182
        Me.RdBtn_CustomMsg.TabStop = True
        Me.RdBtn_CustomMsg.Text = "Custom message"
        Me.RdBtn_CustomMsg.UseVisualStyleBackColor = True
        '
        'RdBtn_DefWelcomeMsg
        '
        Me.RdBtn_DefWelcomeMsg.AutoSize = True
        Me.RdBtn_DefWelcomeMsg.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdBtn_DefWelcomeMsg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RdBtn_DefWelcomeMsg.Location = New System.Drawing.Point(43, 52)
        Me.RdBtn_DefWelcomeMsg.Name = "RdBtn_DefWelcomeMsg"
        Me.RdBtn_DefWelcomeMsg.Size = New System.Drawing.Size(105, 17)
        Me.RdBtn_DefWelcomeMsg.TabIndex = 181
        Me.RdBtn_DefWelcomeMsg.TabStop = True
        Me.RdBtn_DefWelcomeMsg.Text = "Default message"
        Me.RdBtn_DefWelcomeMsg.UseVisualStyleBackColor = True
        '
        'ColorButtonChatMessage2
        '
        Me.ColorButtonChatMessage2.CenterColor = System.Drawing.Color.Empty
        Me.ColorButtonChatMessage2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColorButtonChatMessage2.Location = New System.Drawing.Point(145, 234)
        Me.ColorButtonChatMessage2.Name = "ColorButtonChatMessage2"
        Me.ColorButtonChatMessage2.Size = New System.Drawing.Size(70, 24)
        Me.ColorButtonChatMessage2.TabIndex = 171
        Me.ColorButtonChatMessage2.UseVisualStyleBackColor = True
        '
        'ColorButtonChatMessage
        '
        Me.ColorButtonChatMessage.CenterColor = System.Drawing.Color.Empty
        Me.ColorButtonChatMessage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColorButtonChatMessage.Location = New System.Drawing.Point(25, 234)
        Me.ColorButtonChatMessage.Name = "ColorButtonChatMessage"
        Me.ColorButtonChatMessage.Size = New System.Drawing.Size(70, 24)
        Me.ColorButtonChatMessage.TabIndex = 170
        Me.ColorButtonChatMessage.UseVisualStyleBackColor = True
        '
        'ToolTip
        '
        Me.ToolTip.IsBalloon = True
        Me.ToolTip.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Warning
        '
        'FormLocalServer
        '
        Me.AcceptButton = Me.CmdOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CancelButton = Me.CmdCancel
        Me.ClientSize = New System.Drawing.Size(618, 364)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.CmdCancel)
        Me.Controls.Add(Me.CmdOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormLocalServer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Server Configuration"
        Me.TabControl.ResumeLayout(False)
        Me.TabGeneral.ResumeLayout(False)
        Me.TabGeneral.PerformLayout()
        Me.TabAuth.ResumeLayout(False)
        Me.TabAuth.PerformLayout()
        Me.TabNetwork.ResumeLayout(False)
        Me.TabNetwork.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabAdvancedNetwork.ResumeLayout(False)
        Me.TabAdvancedNetwork.PerformLayout()
        Me.TabRelay.ResumeLayout(False)
        Me.TabRelay.PerformLayout()
        Me.TabOther.ResumeLayout(False)
        Me.TabOther.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TxtServerName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CmdCancel As System.Windows.Forms.Button
    Friend WithEvents CmdOk As System.Windows.Forms.Button
    Friend WithEvents CheckInternet As System.Windows.Forms.CheckBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents LabelNations As System.Windows.Forms.Label
    Friend WithEvents LinkCreateAccount As System.Windows.Forms.LinkLabel
    Friend WithEvents TxtServerPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents TxtServerLogin As System.Windows.Forms.TextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents TxtP2PPort As System.Windows.Forms.TextBox
    Friend WithEvents TxtXmlRpcPort As System.Windows.Forms.TextBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents TxtServerPort As System.Windows.Forms.TextBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents TxtServerMatchSettingsFile As System.Windows.Forms.Label
    Friend WithEvents TxtServerLocation As System.Windows.Forms.Label
    Friend WithEvents CmdServerMatchSettingsFileOpen As System.Windows.Forms.Button
    Friend WithEvents CmdServerLocationSearch As System.Windows.Forms.Button
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents CmdServerMatchSettingsFileSearch As System.Windows.Forms.Button
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents folderDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents TxtCustomWelcomeMessage As System.Windows.Forms.TextBox
    Friend WithEvents CheckUseWelcomeMsg As System.Windows.Forms.CheckBox
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabGeneral As System.Windows.Forms.TabPage
    Friend WithEvents TabAuth As System.Windows.Forms.TabPage
    Friend WithEvents TabNetwork As System.Windows.Forms.TabPage
    Friend WithEvents TabOther As System.Windows.Forms.TabPage
    Friend WithEvents CheckAllowRemote As System.Windows.Forms.CheckBox
    Friend WithEvents TxtSuperAdminPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtUserPassword As System.Windows.Forms.TextBox
    Friend WithEvents TxtAdminPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CheckAutoLogin As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ColorButtonChatMessage2 As NETXP.Controls.ColorButton
    Friend WithEvents ColorButtonChatMessage As NETXP.Controls.ColorButton
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents CmdManiaLinkMsgFileOpen As System.Windows.Forms.Button
    Friend WithEvents CmdManiaLinkMsgFileSearch As System.Windows.Forms.Button
    Friend WithEvents LabelManiaLinkMsgFile As System.Windows.Forms.Label
    Friend WithEvents RdBtn_ManiaLinkMsg As System.Windows.Forms.RadioButton
    Friend WithEvents RdBtn_CustomMsg As System.Windows.Forms.RadioButton
    Friend WithEvents RdBtn_DefWelcomeMsg As System.Windows.Forms.RadioButton
    Friend WithEvents TabAdvancedNetwork As System.Windows.Forms.TabPage
    Friend WithEvents TxtClientPort As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtForceIP As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TxtConnection_Uploadrate As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TxtConnection_Downloadrate As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TxtBindIP As System.Windows.Forms.TextBox
    Friend WithEvents CheckUseNATUpNp As System.Windows.Forms.CheckBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TxtProxyPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TxtProxyLogin As System.Windows.Forms.TextBox
    Friend WithEvents CheckUseProxy As System.Windows.Forms.CheckBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TxtBlacklist_URL As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TxtGuestlist_Filename As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TxtBlacklist_Filename As System.Windows.Forms.TextBox
    Friend WithEvents ComboPackMask As System.Windows.Forms.ComboBox
    Friend WithEvents LabelPackmask As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents TxtP2PCachSize As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents TxtServerValidationKey As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents LinkLadder As System.Windows.Forms.LinkLabel
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents TxtLadderServerLimitMax As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents TxtLadderServerLimitMin As System.Windows.Forms.TextBox
    Friend WithEvents TabRelay As System.Windows.Forms.TabPage
    Friend WithEvents RdButton_RelayServer As System.Windows.Forms.RadioButton
    Friend WithEvents RdButton_GameServer As System.Windows.Forms.RadioButton
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents TxtMaxSpectators As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents TxtMaxPlayers As System.Windows.Forms.TextBox
    Friend WithEvents Check_AllowSpectatorRelays As System.Windows.Forms.CheckBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents TxtRelayPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents TxtRelayLogin As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox

End Class
