<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormPlayerList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormPlayerList))
        Me.CmdAdd = New System.Windows.Forms.Button
        Me.PlayerIP = New System.Windows.Forms.ColumnHeader
        Me.CmdClear = New System.Windows.Forms.Button
        Me.CmdClose = New System.Windows.Forms.Button
        Me.PlayerClientName = New System.Windows.Forms.ColumnHeader
        Me.TxtLogin = New System.Windows.Forms.TextBox
        Me.ListViewPlayer = New System.Windows.Forms.ListView
        Me.PlayerLogin = New System.Windows.Forms.ColumnHeader
        Me.Label1 = New System.Windows.Forms.Label
        Me.CmdRemove = New System.Windows.Forms.Button
        Me.PlayerListPictureBox = New System.Windows.Forms.PictureBox
        CType(Me.PlayerListPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CmdAdd
        '
        Me.CmdAdd.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdAdd.Location = New System.Drawing.Point(218, 195)
        Me.CmdAdd.Name = "CmdAdd"
        Me.CmdAdd.Padding = New System.Windows.Forms.Padding(4, 0, 15, 0)
        Me.CmdAdd.Size = New System.Drawing.Size(78, 24)
        Me.CmdAdd.TabIndex = 13
        Me.CmdAdd.Text = "&Add"
        Me.CmdAdd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PlayerIP
        '
        Me.PlayerIP.Text = "IP Adress"
        Me.PlayerIP.Width = 119
        '
        'CmdClear
        '
        Me.CmdClear.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdClear.Image = My.Resources.Resources.clear
        Me.CmdClear.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdClear.Location = New System.Drawing.Point(19, 238)
        Me.CmdClear.Name = "CmdClear"
        Me.CmdClear.Padding = New System.Windows.Forms.Padding(2, 0, 4, 0)
        Me.CmdClear.Size = New System.Drawing.Size(84, 24)
        Me.CmdClear.TabIndex = 12
        Me.CmdClear.Text = "&Clear List"
        Me.CmdClear.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmdClose
        '
        Me.CmdClose.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdClose.Image = My.Resources.Resources.close
        Me.CmdClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdClose.Location = New System.Drawing.Point(379, 238)
        Me.CmdClose.Name = "CmdClose"
        Me.CmdClose.Padding = New System.Windows.Forms.Padding(4, 0, 10, 0)
        Me.CmdClose.Size = New System.Drawing.Size(78, 24)
        Me.CmdClose.TabIndex = 8
        Me.CmdClose.Text = "&Close"
        Me.CmdClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PlayerClientName
        '
        Me.PlayerClientName.Text = "Client Name"
        Me.PlayerClientName.Width = 136
        '
        'TxtLogin
        '
        Me.TxtLogin.Location = New System.Drawing.Point(19, 198)
        Me.TxtLogin.Name = "TxtLogin"
        Me.TxtLogin.Size = New System.Drawing.Size(193, 20)
        Me.TxtLogin.TabIndex = 14
        '
        'ListViewPlayer
        '
        Me.ListViewPlayer.CheckBoxes = True
        Me.ListViewPlayer.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.PlayerLogin, Me.PlayerClientName, Me.PlayerIP})
        Me.ListViewPlayer.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListViewPlayer.Location = New System.Drawing.Point(19, 48)
        Me.ListViewPlayer.Name = "ListViewPlayer"
        Me.ListViewPlayer.Size = New System.Drawing.Size(438, 144)
        Me.ListViewPlayer.TabIndex = 11
        Me.ListViewPlayer.UseCompatibleStateImageBehavior = False
        Me.ListViewPlayer.View = System.Windows.Forms.View.Details
        '
        'PlayerLogin
        '
        Me.PlayerLogin.Text = "Login"
        Me.PlayerLogin.Width = 153
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(57, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(158, 18)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Player List :"
        '
        'CmdRemove
        '
        Me.CmdRemove.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdRemove.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdRemove.Location = New System.Drawing.Point(109, 238)
        Me.CmdRemove.Name = "CmdRemove"
        Me.CmdRemove.Padding = New System.Windows.Forms.Padding(2, 0, 8, 0)
        Me.CmdRemove.Size = New System.Drawing.Size(84, 24)
        Me.CmdRemove.TabIndex = 9
        Me.CmdRemove.Text = "Remove"
        Me.CmdRemove.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PlayerListPictureBox
        '
        Me.PlayerListPictureBox.BackColor = System.Drawing.Color.Transparent
        Me.PlayerListPictureBox.Location = New System.Drawing.Point(19, 11)
        Me.PlayerListPictureBox.Name = "PlayerListPictureBox"
        Me.PlayerListPictureBox.Size = New System.Drawing.Size(32, 32)
        Me.PlayerListPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PlayerListPictureBox.TabIndex = 58
        Me.PlayerListPictureBox.TabStop = False
        '
        'FormPlayerList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(469, 274)
        Me.Controls.Add(Me.PlayerListPictureBox)
        Me.Controls.Add(Me.CmdAdd)
        Me.Controls.Add(Me.CmdClear)
        Me.Controls.Add(Me.CmdClose)
        Me.Controls.Add(Me.TxtLogin)
        Me.Controls.Add(Me.ListViewPlayer)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CmdRemove)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormPlayerList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FormPlayerList"
        CType(Me.PlayerListPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CmdAdd As System.Windows.Forms.Button
    Friend WithEvents PlayerIP As System.Windows.Forms.ColumnHeader
    Friend WithEvents CmdClear As System.Windows.Forms.Button
    Friend WithEvents CmdClose As System.Windows.Forms.Button
    Friend WithEvents PlayerClientName As System.Windows.Forms.ColumnHeader
    Friend WithEvents TxtLogin As System.Windows.Forms.TextBox
    Friend WithEvents ListViewPlayer As System.Windows.Forms.ListView
    Friend WithEvents PlayerLogin As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CmdRemove As System.Windows.Forms.Button
    Friend WithEvents PlayerListPictureBox As System.Windows.Forms.PictureBox
End Class
