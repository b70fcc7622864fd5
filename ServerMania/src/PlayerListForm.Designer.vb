<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PlayerListForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PlayerListForm))
        Me.CmdClose = New System.Windows.Forms.Button
        Me.CmdRemove = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.ListViewPlayer = New System.Windows.Forms.ListView
        Me.PlayerLogin = New System.Windows.Forms.ColumnHeader
        Me.PlayerClientName = New System.Windows.Forms.ColumnHeader
        Me.PlayerIP = New System.Windows.Forms.ColumnHeader
        Me.CmdClear = New System.Windows.Forms.Button
        Me.CmdAdd = New System.Windows.Forms.Button
        Me.TxtLogin = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'CmdClose
        '
        Me.CmdClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CmdClose.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdClose.Location = New System.Drawing.Point(378, 226)
        Me.CmdClose.Name = "CmdClose"
        Me.CmdClose.Size = New System.Drawing.Size(78, 24)
        Me.CmdClose.TabIndex = 0
        Me.CmdClose.Text = "&Close"
        '
        'CmdRemove
        '
        Me.CmdRemove.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CmdRemove.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdRemove.Location = New System.Drawing.Point(114, 226)
        Me.CmdRemove.Name = "CmdRemove"
        Me.CmdRemove.Size = New System.Drawing.Size(84, 24)
        Me.CmdRemove.TabIndex = 1
        Me.CmdRemove.Text = "Remove"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(24, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(158, 18)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Player List :"
        '
        'ListViewPlayer
        '
        Me.ListViewPlayer.CheckBoxes = True
        Me.ListViewPlayer.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.PlayerLogin, Me.PlayerClientName, Me.PlayerIP})
        Me.ListViewPlayer.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListViewPlayer.Location = New System.Drawing.Point(24, 36)
        Me.ListViewPlayer.Name = "ListViewPlayer"
        Me.ListViewPlayer.Size = New System.Drawing.Size(420, 144)
        Me.ListViewPlayer.TabIndex = 4
        Me.ListViewPlayer.UseCompatibleStateImageBehavior = False
        Me.ListViewPlayer.View = System.Windows.Forms.View.Details
        '
        'PlayerLogin
        '
        Me.PlayerLogin.Text = "Login"
        Me.PlayerLogin.Width = 153
        '
        'PlayerClientName
        '
        Me.PlayerClientName.Text = "Client Name"
        Me.PlayerClientName.Width = 136
        '
        'PlayerIP
        '
        Me.PlayerIP.Text = "IP Adress"
        Me.PlayerIP.Width = 110
        '
        'CmdClear
        '
        Me.CmdClear.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CmdClear.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdClear.Location = New System.Drawing.Point(24, 226)
        Me.CmdClear.Name = "CmdClear"
        Me.CmdClear.Size = New System.Drawing.Size(84, 24)
        Me.CmdClear.TabIndex = 5
        Me.CmdClear.Text = "&Clear List"
        '
        'CmdAdd
        '
        Me.CmdAdd.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CmdAdd.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdAdd.Location = New System.Drawing.Point(198, 184)
        Me.CmdAdd.Name = "CmdAdd"
        Me.CmdAdd.Size = New System.Drawing.Size(78, 24)
        Me.CmdAdd.TabIndex = 6
        Me.CmdAdd.Text = "&Add"
        '
        'TxtLogin
        '
        Me.TxtLogin.Location = New System.Drawing.Point(24, 186)
        Me.TxtLogin.Name = "TxtLogin"
        Me.TxtLogin.Size = New System.Drawing.Size(168, 22)
        Me.TxtLogin.TabIndex = 7
        '
        'PlayerListForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(468, 262)
        Me.Controls.Add(Me.TxtLogin)
        Me.Controls.Add(Me.CmdAdd)
        Me.Controls.Add(Me.CmdClear)
        Me.Controls.Add(Me.ListViewPlayer)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CmdRemove)
        Me.Controls.Add(Me.CmdClose)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PlayerListForm"
        Me.Text = "UnBan Form"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CmdClose As System.Windows.Forms.Button
    Friend WithEvents CmdRemove As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ListViewPlayer As System.Windows.Forms.ListView
    Friend WithEvents PlayerClientName As System.Windows.Forms.ColumnHeader
    Friend WithEvents PlayerIP As System.Windows.Forms.ColumnHeader
    Friend WithEvents PlayerLogin As System.Windows.Forms.ColumnHeader
    Friend WithEvents CmdAdd As System.Windows.Forms.Button
    Friend WithEvents TxtLogin As System.Windows.Forms.TextBox
    Friend WithEvents CmdClear As System.Windows.Forms.Button
End Class
