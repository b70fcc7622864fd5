<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormLauncher
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.TabControl = New System.Windows.Forms.TabControl
        Me.TabLauncher = New System.Windows.Forms.TabPage
        Me.Label1 = New System.Windows.Forms.Label
        Me.XPictureBox1 = New NETXP.Controls.XPictureBox
        Me.LabelStatus = New System.Windows.Forms.Label
        Me.ProgressBar = New System.Windows.Forms.ProgressBar
        Me.ComboServerList = New System.Windows.Forms.ComboBox
        Me.CmdStart = New System.Windows.Forms.Button
        Me.TabList = New System.Windows.Forms.TabPage
        Me.ListViewServer = New System.Windows.Forms.ListView
        Me.ServerName = New System.Windows.Forms.ColumnHeader
        Me.ServerType = New System.Windows.Forms.ColumnHeader
        Me.ServerId = New System.Windows.Forms.ColumnHeader
        Me.CmdDelete = New System.Windows.Forms.Button
        Me.CmdModify = New System.Windows.Forms.Button
        Me.CmdAdd = New System.Windows.Forms.Button
        Me.TabSettings = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.CheckBox_UpdateToBeta = New System.Windows.Forms.CheckBox
        Me.CheckBox_CheckForUpdate = New System.Windows.Forms.CheckBox
        Me.folderDialog = New System.Windows.Forms.FolderBrowserDialog
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.Timer_CheckServerReady = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_TestServerConnection = New System.Windows.Forms.Timer(Me.components)
        Me.TabControl.SuspendLayout()
        Me.TabLauncher.SuspendLayout()
        Me.TabList.SuspendLayout()
        Me.TabSettings.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabLauncher)
        Me.TabControl.Controls.Add(Me.TabList)
        Me.TabControl.Controls.Add(Me.TabSettings)
        Me.TabControl.Location = New System.Drawing.Point(7, 5)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(454, 177)
        Me.TabControl.TabIndex = 0
        '
        'TabLauncher
        '
        Me.TabLauncher.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabLauncher.Controls.Add(Me.Label1)
        Me.TabLauncher.Controls.Add(Me.XPictureBox1)
        Me.TabLauncher.Controls.Add(Me.LabelStatus)
        Me.TabLauncher.Controls.Add(Me.ProgressBar)
        Me.TabLauncher.Controls.Add(Me.ComboServerList)
        Me.TabLauncher.Controls.Add(Me.CmdStart)
        Me.TabLauncher.Location = New System.Drawing.Point(4, 22)
        Me.TabLauncher.Name = "TabLauncher"
        Me.TabLauncher.Padding = New System.Windows.Forms.Padding(3)
        Me.TabLauncher.Size = New System.Drawing.Size(446, 151)
        Me.TabLauncher.TabIndex = 0
        Me.TabLauncher.Text = "Start"
        Me.TabLauncher.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(14, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 20)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Server :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'XPictureBox1
        '
        Me.XPictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.XPictureBox1.Image = My.Resources.ServerMania
        Me.XPictureBox1.ImageIndex = 0
        Me.XPictureBox1.ImageList = Nothing
        Me.XPictureBox1.Location = New System.Drawing.Point(351, 34)
        Me.XPictureBox1.Margin = New System.Windows.Forms.Padding(1)
        Me.XPictureBox1.Name = "XPictureBox1"
        Me.XPictureBox1.Size = New System.Drawing.Size(85, 85)
        Me.XPictureBox1.TabIndex = 4
        Me.XPictureBox1.Text = "XPictureBox1"
        '
        'LabelStatus
        '
        Me.LabelStatus.Location = New System.Drawing.Point(14, 70)
        Me.LabelStatus.Name = "LabelStatus"
        Me.LabelStatus.Size = New System.Drawing.Size(336, 20)
        Me.LabelStatus.TabIndex = 3
        Me.LabelStatus.Text = "Status :"
        Me.LabelStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(17, 92)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(268, 19)
        Me.ProgressBar.TabIndex = 2
        '
        'ComboServerList
        '
        Me.ComboServerList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboServerList.FormattingEnabled = True
        Me.ComboServerList.Location = New System.Drawing.Point(17, 39)
        Me.ComboServerList.Name = "ComboServerList"
        Me.ComboServerList.Size = New System.Drawing.Size(215, 21)
        Me.ComboServerList.TabIndex = 1
        '
        'CmdStart
        '
        Me.CmdStart.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.CmdStart.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdStart.Image = My.Resources.connect
        Me.CmdStart.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdStart.Location = New System.Drawing.Point(241, 32)
        Me.CmdStart.Name = "CmdStart"
        Me.CmdStart.Padding = New System.Windows.Forms.Padding(4, 0, 2, 0)
        Me.CmdStart.Size = New System.Drawing.Size(90, 34)
        Me.CmdStart.TabIndex = 0
        Me.CmdStart.Text = "Connect"
        Me.CmdStart.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdStart.UseVisualStyleBackColor = True
        '
        'TabList
        '
        Me.TabList.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabList.Controls.Add(Me.ListViewServer)
        Me.TabList.Controls.Add(Me.CmdDelete)
        Me.TabList.Controls.Add(Me.CmdModify)
        Me.TabList.Controls.Add(Me.CmdAdd)
        Me.TabList.Location = New System.Drawing.Point(4, 22)
        Me.TabList.Name = "TabList"
        Me.TabList.Padding = New System.Windows.Forms.Padding(3)
        Me.TabList.Size = New System.Drawing.Size(446, 151)
        Me.TabList.TabIndex = 1
        Me.TabList.Text = "Server List"
        Me.TabList.UseVisualStyleBackColor = True
        '
        'ListViewServer
        '
        Me.ListViewServer.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ServerName, Me.ServerType, Me.ServerId})
        Me.ListViewServer.FullRowSelect = True
        Me.ListViewServer.Location = New System.Drawing.Point(7, 10)
        Me.ListViewServer.Name = "ListViewServer"
        Me.ListViewServer.Size = New System.Drawing.Size(343, 126)
        Me.ListViewServer.TabIndex = 98
        Me.ListViewServer.UseCompatibleStateImageBehavior = False
        Me.ListViewServer.View = System.Windows.Forms.View.Details
        '
        'ServerName
        '
        Me.ServerName.Text = "Name"
        Me.ServerName.Width = 250
        '
        'ServerType
        '
        Me.ServerType.Text = "Type"
        Me.ServerType.Width = 59
        '
        'ServerId
        '
        Me.ServerId.Text = "Id"
        Me.ServerId.Width = 0
        '
        'CmdDelete
        '
        Me.CmdDelete.Image = My.Resources.remove
        Me.CmdDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdDelete.Location = New System.Drawing.Point(358, 91)
        Me.CmdDelete.Name = "CmdDelete"
        Me.CmdDelete.Padding = New System.Windows.Forms.Padding(4, 0, 6, 0)
        Me.CmdDelete.Size = New System.Drawing.Size(77, 28)
        Me.CmdDelete.TabIndex = 91
        Me.CmdDelete.Text = "Delete"
        Me.CmdDelete.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdDelete.UseVisualStyleBackColor = True
        '
        'CmdModify
        '
        Me.CmdModify.Image = My.Resources.modify
        Me.CmdModify.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdModify.Location = New System.Drawing.Point(358, 57)
        Me.CmdModify.Name = "CmdModify"
        Me.CmdModify.Padding = New System.Windows.Forms.Padding(4, 0, 6, 0)
        Me.CmdModify.Size = New System.Drawing.Size(77, 28)
        Me.CmdModify.TabIndex = 90
        Me.CmdModify.Text = "Modify"
        Me.CmdModify.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdModify.UseVisualStyleBackColor = True
        '
        'CmdAdd
        '
        Me.CmdAdd.Image = My.Resources.add
        Me.CmdAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdAdd.Location = New System.Drawing.Point(358, 23)
        Me.CmdAdd.Name = "CmdAdd"
        Me.CmdAdd.Padding = New System.Windows.Forms.Padding(4, 0, 14, 0)
        Me.CmdAdd.Size = New System.Drawing.Size(77, 28)
        Me.CmdAdd.TabIndex = 89
        Me.CmdAdd.Text = "Add"
        Me.CmdAdd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdAdd.UseVisualStyleBackColor = True
        '
        'TabSettings
        '
        Me.TabSettings.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabSettings.Controls.Add(Me.GroupBox1)
        Me.TabSettings.Location = New System.Drawing.Point(4, 22)
        Me.TabSettings.Name = "TabSettings"
        Me.TabSettings.Size = New System.Drawing.Size(446, 151)
        Me.TabSettings.TabIndex = 2
        Me.TabSettings.Text = "Options"
        Me.TabSettings.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CheckBox_UpdateToBeta)
        Me.GroupBox1.Controls.Add(Me.CheckBox_CheckForUpdate)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 38)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(201, 73)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Update Settings"
        '
        'CheckBox_UpdateToBeta
        '
        Me.CheckBox_UpdateToBeta.AutoSize = True
        Me.CheckBox_UpdateToBeta.Location = New System.Drawing.Point(15, 43)
        Me.CheckBox_UpdateToBeta.Name = "CheckBox_UpdateToBeta"
        Me.CheckBox_UpdateToBeta.Size = New System.Drawing.Size(140, 17)
        Me.CheckBox_UpdateToBeta.TabIndex = 1
        Me.CheckBox_UpdateToBeta.Text = "Download beta versions"
        Me.CheckBox_UpdateToBeta.UseVisualStyleBackColor = True
        '
        'CheckBox_CheckForUpdate
        '
        Me.CheckBox_CheckForUpdate.AutoSize = True
        Me.CheckBox_CheckForUpdate.Location = New System.Drawing.Point(15, 20)
        Me.CheckBox_CheckForUpdate.Name = "CheckBox_CheckForUpdate"
        Me.CheckBox_CheckForUpdate.Size = New System.Drawing.Size(155, 17)
        Me.CheckBox_CheckForUpdate.TabIndex = 0
        Me.CheckBox_CheckForUpdate.Text = "Check for update at startup"
        Me.CheckBox_CheckForUpdate.UseVisualStyleBackColor = True
        '
        'folderDialog
        '
        Me.folderDialog.ShowNewFolderButton = False
        '
        'Timer_CheckServerReady
        '
        Me.Timer_CheckServerReady.Interval = 500
        '
        'Timer_TestServerConnection
        '
        Me.Timer_TestServerConnection.Interval = 500
        '
        'FormLauncher
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(467, 189)
        Me.Controls.Add(Me.TabControl)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FormLauncher"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ServerMania"
        Me.TabControl.ResumeLayout(False)
        Me.TabLauncher.ResumeLayout(False)
        Me.TabList.ResumeLayout(False)
        Me.TabSettings.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabLauncher As System.Windows.Forms.TabPage
    Friend WithEvents TabList As System.Windows.Forms.TabPage
    Friend WithEvents ComboServerList As System.Windows.Forms.ComboBox
    Friend WithEvents CmdStart As System.Windows.Forms.Button
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents LabelStatus As System.Windows.Forms.Label
    Friend WithEvents CmdModify As System.Windows.Forms.Button
    Friend WithEvents CmdAdd As System.Windows.Forms.Button
    Friend WithEvents CmdDelete As System.Windows.Forms.Button
    Friend WithEvents ListViewServer As System.Windows.Forms.ListView
    Friend WithEvents ServerName As System.Windows.Forms.ColumnHeader
    Friend WithEvents ServerType As System.Windows.Forms.ColumnHeader
    Friend WithEvents ServerId As System.Windows.Forms.ColumnHeader
    Friend WithEvents folderDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Timer_CheckServerReady As System.Windows.Forms.Timer
    Friend WithEvents Timer_TestServerConnection As System.Windows.Forms.Timer
    Friend WithEvents XPictureBox1 As NETXP.Controls.XPictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabSettings As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox_UpdateToBeta As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_CheckForUpdate As System.Windows.Forms.CheckBox
End Class
