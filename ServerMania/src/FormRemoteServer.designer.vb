<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormRemoteServer
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CmdCancel = New System.Windows.Forms.Button
        Me.CmdOk = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.TxtRemoteUrl = New System.Windows.Forms.TextBox
        Me.TxtRemotePort = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TxtServerName = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TabControl = New System.Windows.Forms.TabControl
        Me.TabGeneral = New System.Windows.Forms.TabPage
        Me.TabOther = New System.Windows.Forms.TabPage
        Me.CmdManiaLinkMsgFileOpen = New System.Windows.Forms.Button
        Me.CmdManiaLinkMsgFileSearch = New System.Windows.Forms.Button
        Me.LabelManiaLinkMsgFile = New System.Windows.Forms.Label
        Me.RdBtn_ManiaLinkMsg = New System.Windows.Forms.RadioButton
        Me.RdBtn_CustomMsg = New System.Windows.Forms.RadioButton
        Me.RdBtn_DefWelcomeMsg = New System.Windows.Forms.RadioButton
        Me.TxtCustomWelcomeMessage = New System.Windows.Forms.TextBox
        Me.Label69 = New System.Windows.Forms.Label
        Me.CheckUseWelcomeMsg = New System.Windows.Forms.CheckBox
        Me.ColorButtonChatMessage2 = New NETXP.Controls.ColorButton
        Me.ColorButtonChatMessage = New NETXP.Controls.ColorButton
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.TabControl.SuspendLayout()
        Me.TabGeneral.SuspendLayout()
        Me.TabOther.SuspendLayout()
        Me.SuspendLayout()
        '
        'CmdCancel
        '
        Me.CmdCancel.Location = New System.Drawing.Point(525, 323)
        Me.CmdCancel.Name = "CmdCancel"
        Me.CmdCancel.Size = New System.Drawing.Size(67, 24)
        Me.CmdCancel.TabIndex = 3
        Me.CmdCancel.Text = "Cancel"
        Me.CmdCancel.UseVisualStyleBackColor = True
        '
        'CmdOk
        '
        Me.CmdOk.Location = New System.Drawing.Point(452, 323)
        Me.CmdOk.Name = "CmdOk"
        Me.CmdOk.Size = New System.Drawing.Size(67, 24)
        Me.CmdOk.TabIndex = 2
        Me.CmdOk.Text = "Ok"
        Me.CmdOk.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(80, 135)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(83, 20)
        Me.Label1.TabIndex = 127
        Me.Label1.Text = "Remote Url :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtRemoteUrl
        '
        Me.TxtRemoteUrl.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRemoteUrl.Location = New System.Drawing.Point(169, 135)
        Me.TxtRemoteUrl.MaxLength = 80
        Me.TxtRemoteUrl.Name = "TxtRemoteUrl"
        Me.TxtRemoteUrl.Size = New System.Drawing.Size(200, 21)
        Me.TxtRemoteUrl.TabIndex = 126
        Me.TxtRemoteUrl.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtRemotePort
        '
        Me.TxtRemotePort.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRemotePort.Location = New System.Drawing.Point(169, 162)
        Me.TxtRemotePort.MaxLength = 5
        Me.TxtRemotePort.Name = "TxtRemotePort"
        Me.TxtRemotePort.Size = New System.Drawing.Size(55, 21)
        Me.TxtRemotePort.TabIndex = 125
        Me.TxtRemotePort.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(83, 161)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 20)
        Me.Label3.TabIndex = 124
        Me.Label3.Text = "Remote Port :"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtServerName
        '
        Me.TxtServerName.Location = New System.Drawing.Point(169, 92)
        Me.TxtServerName.MaxLength = 60
        Me.TxtServerName.Name = "TxtServerName"
        Me.TxtServerName.Size = New System.Drawing.Size(291, 20)
        Me.TxtServerName.TabIndex = 129
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(112, 92)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(51, 20)
        Me.Label2.TabIndex = 128
        Me.Label2.Text = "Name :"
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabGeneral)
        Me.TabControl.Controls.Add(Me.TabOther)
        Me.TabControl.Location = New System.Drawing.Point(12, 12)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(580, 306)
        Me.TabControl.TabIndex = 169
        '
        'TabGeneral
        '
        Me.TabGeneral.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabGeneral.Controls.Add(Me.TxtRemoteUrl)
        Me.TabGeneral.Controls.Add(Me.TxtServerName)
        Me.TabGeneral.Controls.Add(Me.Label3)
        Me.TabGeneral.Controls.Add(Me.Label2)
        Me.TabGeneral.Controls.Add(Me.TxtRemotePort)
        Me.TabGeneral.Controls.Add(Me.Label1)
        Me.TabGeneral.Location = New System.Drawing.Point(4, 22)
        Me.TabGeneral.Name = "TabGeneral"
        Me.TabGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me.TabGeneral.Size = New System.Drawing.Size(572, 280)
        Me.TabGeneral.TabIndex = 0
        Me.TabGeneral.Text = "General"
        Me.TabGeneral.UseVisualStyleBackColor = True
        '
        'TabOther
        '
        Me.TabOther.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabOther.Controls.Add(Me.CmdManiaLinkMsgFileOpen)
        Me.TabOther.Controls.Add(Me.CmdManiaLinkMsgFileSearch)
        Me.TabOther.Controls.Add(Me.LabelManiaLinkMsgFile)
        Me.TabOther.Controls.Add(Me.RdBtn_ManiaLinkMsg)
        Me.TabOther.Controls.Add(Me.RdBtn_CustomMsg)
        Me.TabOther.Controls.Add(Me.RdBtn_DefWelcomeMsg)
        Me.TabOther.Controls.Add(Me.TxtCustomWelcomeMessage)
        Me.TabOther.Controls.Add(Me.Label69)
        Me.TabOther.Controls.Add(Me.CheckUseWelcomeMsg)
        Me.TabOther.Controls.Add(Me.ColorButtonChatMessage2)
        Me.TabOther.Controls.Add(Me.ColorButtonChatMessage)
        Me.TabOther.Controls.Add(Me.Label34)
        Me.TabOther.Controls.Add(Me.Label33)
        Me.TabOther.Location = New System.Drawing.Point(4, 22)
        Me.TabOther.Name = "TabOther"
        Me.TabOther.Size = New System.Drawing.Size(572, 280)
        Me.TabOther.TabIndex = 3
        Me.TabOther.Text = "Others"
        Me.TabOther.UseVisualStyleBackColor = True
        '
        'CmdManiaLinkMsgFileOpen
        '
        Me.CmdManiaLinkMsgFileOpen.Enabled = False
        Me.CmdManiaLinkMsgFileOpen.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdManiaLinkMsgFileOpen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdManiaLinkMsgFileOpen.Location = New System.Drawing.Point(471, 162)
        Me.CmdManiaLinkMsgFileOpen.Name = "CmdManiaLinkMsgFileOpen"
        Me.CmdManiaLinkMsgFileOpen.Size = New System.Drawing.Size(51, 26)
        Me.CmdManiaLinkMsgFileOpen.TabIndex = 194
        Me.CmdManiaLinkMsgFileOpen.Text = "Edit"
        '
        'CmdManiaLinkMsgFileSearch
        '
        Me.CmdManiaLinkMsgFileSearch.Enabled = False
        Me.CmdManiaLinkMsgFileSearch.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdManiaLinkMsgFileSearch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdManiaLinkMsgFileSearch.Location = New System.Drawing.Point(439, 162)
        Me.CmdManiaLinkMsgFileSearch.Name = "CmdManiaLinkMsgFileSearch"
        Me.CmdManiaLinkMsgFileSearch.Size = New System.Drawing.Size(28, 26)
        Me.CmdManiaLinkMsgFileSearch.TabIndex = 193
        '
        'LabelManiaLinkMsgFile
        '
        Me.LabelManiaLinkMsgFile.BackColor = System.Drawing.SystemColors.Window
        Me.LabelManiaLinkMsgFile.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelManiaLinkMsgFile.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LabelManiaLinkMsgFile.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelManiaLinkMsgFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelManiaLinkMsgFile.Location = New System.Drawing.Point(51, 165)
        Me.LabelManiaLinkMsgFile.Name = "LabelManiaLinkMsgFile"
        Me.LabelManiaLinkMsgFile.Size = New System.Drawing.Size(382, 20)
        Me.LabelManiaLinkMsgFile.TabIndex = 195
        Me.LabelManiaLinkMsgFile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RdBtn_ManiaLinkMsg
        '
        Me.RdBtn_ManiaLinkMsg.AutoSize = True
        Me.RdBtn_ManiaLinkMsg.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdBtn_ManiaLinkMsg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RdBtn_ManiaLinkMsg.Location = New System.Drawing.Point(34, 142)
        Me.RdBtn_ManiaLinkMsg.Name = "RdBtn_ManiaLinkMsg"
        Me.RdBtn_ManiaLinkMsg.Size = New System.Drawing.Size(149, 17)
        Me.RdBtn_ManiaLinkMsg.TabIndex = 192
        Me.RdBtn_ManiaLinkMsg.TabStop = True
        Me.RdBtn_ManiaLinkMsg.Text = "Advanced ManiaLink page"
        Me.RdBtn_ManiaLinkMsg.UseVisualStyleBackColor = True
        '
        'RdBtn_CustomMsg
        '
        Me.RdBtn_CustomMsg.AutoSize = True
        Me.RdBtn_CustomMsg.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdBtn_CustomMsg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RdBtn_CustomMsg.Location = New System.Drawing.Point(34, 62)
        Me.RdBtn_CustomMsg.Name = "RdBtn_CustomMsg"
        Me.RdBtn_CustomMsg.Size = New System.Drawing.Size(106, 17)
        Me.RdBtn_CustomMsg.TabIndex = 191
        Me.RdBtn_CustomMsg.TabStop = True
        Me.RdBtn_CustomMsg.Text = "Custom message"
        Me.RdBtn_CustomMsg.UseVisualStyleBackColor = True
        '
        'RdBtn_DefWelcomeMsg
        '
        Me.RdBtn_DefWelcomeMsg.AutoSize = True
        Me.RdBtn_DefWelcomeMsg.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdBtn_DefWelcomeMsg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RdBtn_DefWelcomeMsg.Location = New System.Drawing.Point(34, 40)
        Me.RdBtn_DefWelcomeMsg.Name = "RdBtn_DefWelcomeMsg"
        Me.RdBtn_DefWelcomeMsg.Size = New System.Drawing.Size(105, 17)
        Me.RdBtn_DefWelcomeMsg.TabIndex = 190
        Me.RdBtn_DefWelcomeMsg.TabStop = True
        Me.RdBtn_DefWelcomeMsg.Text = "Default message"
        Me.RdBtn_DefWelcomeMsg.UseVisualStyleBackColor = True
        '
        'TxtCustomWelcomeMessage
        '
        Me.TxtCustomWelcomeMessage.Enabled = False
        Me.TxtCustomWelcomeMessage.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCustomWelcomeMessage.Location = New System.Drawing.Point(46, 83)
        Me.TxtCustomWelcomeMessage.MaxLength = 100
        Me.TxtCustomWelcomeMessage.Multiline = True
        Me.TxtCustomWelcomeMessage.Name = "TxtCustomWelcomeMessage"
        Me.TxtCustomWelcomeMessage.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtCustomWelcomeMessage.Size = New System.Drawing.Size(322, 55)
        Me.TxtCustomWelcomeMessage.TabIndex = 188
        '
        'Label69
        '
        Me.Label69.BackColor = System.Drawing.Color.Transparent
        Me.Label69.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.Location = New System.Drawing.Point(374, 83)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(194, 55)
        Me.Label69.TabIndex = 189
        Me.Label69.Text = "#ServerName# = Server name." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "#Nickname# = Pl" & _
            "ayer Nickname." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "#AppVersion = ServerMania ve" & _
            "rsion." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "#AppUrl# = ServerMania web site Url."
        '
        'CheckUseWelcomeMsg
        '
        Me.CheckUseWelcomeMsg.BackColor = System.Drawing.Color.Transparent
        Me.CheckUseWelcomeMsg.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckUseWelcomeMsg.Location = New System.Drawing.Point(16, 19)
        Me.CheckUseWelcomeMsg.Name = "CheckUseWelcomeMsg"
        Me.CheckUseWelcomeMsg.Size = New System.Drawing.Size(225, 20)
        Me.CheckUseWelcomeMsg.TabIndex = 187
        Me.CheckUseWelcomeMsg.Text = "Display welcom message to new player"
        Me.CheckUseWelcomeMsg.UseVisualStyleBackColor = False
        '
        'ColorButtonChatMessage2
        '
        Me.ColorButtonChatMessage2.CenterColor = System.Drawing.Color.Empty
        Me.ColorButtonChatMessage2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColorButtonChatMessage2.Location = New System.Drawing.Point(136, 234)
        Me.ColorButtonChatMessage2.Name = "ColorButtonChatMessage2"
        Me.ColorButtonChatMessage2.Size = New System.Drawing.Size(70, 24)
        Me.ColorButtonChatMessage2.TabIndex = 169
        Me.ColorButtonChatMessage2.UseVisualStyleBackColor = True
        '
        'ColorButtonChatMessage
        '
        Me.ColorButtonChatMessage.CenterColor = System.Drawing.Color.Empty
        Me.ColorButtonChatMessage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColorButtonChatMessage.Location = New System.Drawing.Point(16, 234)
        Me.ColorButtonChatMessage.Name = "ColorButtonChatMessage"
        Me.ColorButtonChatMessage.Size = New System.Drawing.Size(70, 24)
        Me.ColorButtonChatMessage.TabIndex = 168
        Me.ColorButtonChatMessage.UseVisualStyleBackColor = True
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(133, 211)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(121, 20)
        Me.Label34.TabIndex = 159
        Me.Label34.Text = "Chat Message Color 2 :"
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(13, 211)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(115, 20)
        Me.Label33.TabIndex = 158
        Me.Label33.Text = "Chat Message Color :"
        '
        'OpenFileDialog
        '
        '
        'FormRemoteServer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(604, 354)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.CmdCancel)
        Me.Controls.Add(Me.CmdOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRemoteServer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Server Settings"
        Me.TabControl.ResumeLayout(False)
        Me.TabGeneral.ResumeLayout(False)
        Me.TabGeneral.PerformLayout()
        Me.TabOther.ResumeLayout(False)
        Me.TabOther.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CmdCancel As System.Windows.Forms.Button
    Friend WithEvents CmdOk As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtRemoteUrl As System.Windows.Forms.TextBox
    Friend WithEvents TxtRemotePort As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtServerName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabGeneral As System.Windows.Forms.TabPage
    Friend WithEvents TabOther As System.Windows.Forms.TabPage
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents ColorButtonChatMessage As NETXP.Controls.ColorButton
    Friend WithEvents ColorButtonChatMessage2 As NETXP.Controls.ColorButton
    Friend WithEvents CmdManiaLinkMsgFileOpen As System.Windows.Forms.Button
    Friend WithEvents CmdManiaLinkMsgFileSearch As System.Windows.Forms.Button
    Friend WithEvents LabelManiaLinkMsgFile As System.Windows.Forms.Label
    Friend WithEvents RdBtn_ManiaLinkMsg As System.Windows.Forms.RadioButton
    Friend WithEvents RdBtn_CustomMsg As System.Windows.Forms.RadioButton
    Friend WithEvents RdBtn_DefWelcomeMsg As System.Windows.Forms.RadioButton
    Friend WithEvents TxtCustomWelcomeMessage As System.Windows.Forms.TextBox
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents CheckUseWelcomeMsg As System.Windows.Forms.CheckBox
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
End Class
