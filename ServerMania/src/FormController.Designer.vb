<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormController
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabControl = New System.Windows.Forms.TabControl
        Me.TabMaps = New System.Windows.Forms.TabPage
        Me.ListViewChallenges = New System.Windows.Forms.ListView
        Me.ChallengeName = New System.Windows.Forms.ColumnHeader
        Me.ChallengeAuthor = New System.Windows.Forms.ColumnHeader
        Me.ChallengeEnvironment = New System.Windows.Forms.ColumnHeader
        Me.ChallengeGoldTime = New System.Windows.Forms.ColumnHeader
        Me.CmdImport = New System.Windows.Forms.Button
        Me.TabPlayers = New System.Windows.Forms.TabPage
        Me.CmdBanList = New System.Windows.Forms.Button
        Me.CmdBlackList = New System.Windows.Forms.Button
        Me.CmdGuestList = New System.Windows.Forms.Button
        Me.CmdIgnoreList = New System.Windows.Forms.Button
        Me.TabControl.SuspendLayout()
        Me.TabMaps.SuspendLayout()
        Me.TabPlayers.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabMaps)
        Me.TabControl.Controls.Add(Me.TabPlayers)
        Me.TabControl.Location = New System.Drawing.Point(7, 5)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(540, 300)
        Me.TabControl.TabIndex = 0
        '
        'TabMaps
        '
        Me.TabMaps.Controls.Add(Me.ListViewChallenges)
        Me.TabMaps.Controls.Add(Me.CmdImport)
        Me.TabMaps.Location = New System.Drawing.Point(4, 22)
        Me.TabMaps.Name = "TabMaps"
        Me.TabMaps.Size = New System.Drawing.Size(532, 274)
        Me.TabMaps.TabIndex = 0
        Me.TabMaps.Text = "Maps"
        '
        'ListViewChallenges
        '
        Me.ListViewChallenges.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ChallengeName, Me.ChallengeAuthor, Me.ChallengeEnvironment, Me.ChallengeGoldTime})
        Me.ListViewChallenges.FullRowSelect = True
        Me.ListViewChallenges.Location = New System.Drawing.Point(10, 10)
        Me.ListViewChallenges.Name = "ListViewChallenges"
        Me.ListViewChallenges.Size = New System.Drawing.Size(512, 220)
        Me.ListViewChallenges.TabIndex = 0
        Me.ListViewChallenges.UseCompatibleStateImageBehavior = False
        Me.ListViewChallenges.View = System.Windows.Forms.View.Details
        '
        'ChallengeName
        '
        Me.ChallengeName.Text = "Name"
        Me.ChallengeName.Width = 220
        '
        'ChallengeAuthor
        '
        Me.ChallengeAuthor.Text = "Author"
        Me.ChallengeAuthor.Width = 110
        '
        'ChallengeEnvironment
        '
        Me.ChallengeEnvironment.Text = "Environment"
        Me.ChallengeEnvironment.Width = 90
        '
        'ChallengeGoldTime
        '
        Me.ChallengeGoldTime.Text = "Gold Time"
        Me.ChallengeGoldTime.Width = 80
        '
        'CmdImport
        '
        Me.CmdImport.Image = My.Resources.Resources.import
        Me.CmdImport.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdImport.Location = New System.Drawing.Point(402, 238)
        Me.CmdImport.Name = "CmdImport"
        Me.CmdImport.Size = New System.Drawing.Size(120, 28)
        Me.CmdImport.TabIndex = 1
        Me.CmdImport.Text = "Import Maps"
        Me.CmdImport.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdImport.UseVisualStyleBackColor = True
        '
        'TabPlayers
        '
        Me.TabPlayers.Controls.Add(Me.CmdBanList)
        Me.TabPlayers.Controls.Add(Me.CmdBlackList)
        Me.TabPlayers.Controls.Add(Me.CmdGuestList)
        Me.TabPlayers.Controls.Add(Me.CmdIgnoreList)
        Me.TabPlayers.Location = New System.Drawing.Point(4, 22)
        Me.TabPlayers.Name = "TabPlayers"
        Me.TabPlayers.Size = New System.Drawing.Size(532, 274)
        Me.TabPlayers.TabIndex = 1
        Me.TabPlayers.Text = "Players"
        '
        'CmdBanList
        '
        Me.CmdBanList.Image = My.Resources.Resources.banlist
        Me.CmdBanList.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdBanList.Location = New System.Drawing.Point(20, 20)
        Me.CmdBanList.Name = "CmdBanList"
        Me.CmdBanList.Size = New System.Drawing.Size(150, 32)
        Me.CmdBanList.TabIndex = 0
        Me.CmdBanList.Text = "Ban list"
        Me.CmdBanList.UseVisualStyleBackColor = True
        '
        'CmdBlackList
        '
        Me.CmdBlackList.Image = My.Resources.Resources.blacklist
        Me.CmdBlackList.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdBlackList.Location = New System.Drawing.Point(20, 60)
        Me.CmdBlackList.Name = "CmdBlackList"
        Me.CmdBlackList.Size = New System.Drawing.Size(150, 32)
        Me.CmdBlackList.TabIndex = 1
        Me.CmdBlackList.Text = "Black list"
        Me.CmdBlackList.UseVisualStyleBackColor = True
        '
        'CmdGuestList
        '
        Me.CmdGuestList.Image = My.Resources.Resources.guestlist
        Me.CmdGuestList.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdGuestList.Location = New System.Drawing.Point(20, 100)
        Me.CmdGuestList.Name = "CmdGuestList"
        Me.CmdGuestList.Size = New System.Drawing.Size(150, 32)
        Me.CmdGuestList.TabIndex = 2
        Me.CmdGuestList.Text = "Guest list"
        Me.CmdGuestList.UseVisualStyleBackColor = True
        '
        'CmdIgnoreList
        '
        Me.CmdIgnoreList.Image = My.Resources.Resources.ignorelist
        Me.CmdIgnoreList.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdIgnoreList.Location = New System.Drawing.Point(20, 140)
        Me.CmdIgnoreList.Name = "CmdIgnoreList"
        Me.CmdIgnoreList.Size = New System.Drawing.Size(150, 32)
        Me.CmdIgnoreList.TabIndex = 3
        Me.CmdIgnoreList.Text = "Ignore list"
        Me.CmdIgnoreList.UseVisualStyleBackColor = True
        '
        'FormController
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(554, 312)
        Me.Controls.Add(Me.TabControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "FormController"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FormController"
        Me.TabControl.ResumeLayout(False)
        Me.TabMaps.ResumeLayout(False)
        Me.TabPlayers.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabMaps As System.Windows.Forms.TabPage
    Friend WithEvents ListViewChallenges As System.Windows.Forms.ListView
    Friend WithEvents ChallengeName As System.Windows.Forms.ColumnHeader
    Friend WithEvents ChallengeAuthor As System.Windows.Forms.ColumnHeader
    Friend WithEvents ChallengeEnvironment As System.Windows.Forms.ColumnHeader
    Friend WithEvents ChallengeGoldTime As System.Windows.Forms.ColumnHeader
    Friend WithEvents CmdImport As System.Windows.Forms.Button
    Friend WithEvents TabPlayers As System.Windows.Forms.TabPage
    Friend WithEvents CmdBanList As System.Windows.Forms.Button
    Friend WithEvents CmdBlackList As System.Windows.Forms.Button
    Friend WithEvents CmdGuestList As System.Windows.Forms.Button
    Friend WithEvents CmdIgnoreList As System.Windows.Forms.Button
End Class
