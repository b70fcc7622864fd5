<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormServerType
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
        Me.CmdOk = New System.Windows.Forms.Button()
        Me.CmdCancel = New System.Windows.Forms.Button()
        Me.RdCmdRemoteServer = New System.Windows.Forms.RadioButton()
        Me.RdCmdLocalServer = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'CmdOk
        '
        Me.CmdOk.Location = New System.Drawing.Point(252, 137)
        Me.CmdOk.Name = "CmdOk"
        Me.CmdOk.Size = New System.Drawing.Size(67, 24)
        Me.CmdOk.TabIndex = 0
        Me.CmdOk.Text = "Ok"
        Me.CmdOk.UseVisualStyleBackColor = True
        '
        'CmdCancel
        '
        Me.CmdCancel.Location = New System.Drawing.Point(325, 137)
        Me.CmdCancel.Name = "CmdCancel"
        Me.CmdCancel.Size = New System.Drawing.Size(67, 24)
        Me.CmdCancel.TabIndex = 1
        Me.CmdCancel.Text = "Cancel"
        Me.CmdCancel.UseVisualStyleBackColor = True
        '
        'RdCmdRemoteServer
        '
        Me.RdCmdRemoteServer.AutoSize = True
        Me.RdCmdRemoteServer.BackColor = System.Drawing.Color.Transparent
        Me.RdCmdRemoteServer.Location = New System.Drawing.Point(58, 98)
        Me.RdCmdRemoteServer.Name = "RdCmdRemoteServer"
        Me.RdCmdRemoteServer.Size = New System.Drawing.Size(62, 17)
        Me.RdCmdRemoteServer.TabIndex = 121
        Me.RdCmdRemoteServer.TabStop = True
        Me.RdCmdRemoteServer.Text = "Remote"
        Me.RdCmdRemoteServer.UseVisualStyleBackColor = False
        '
        'RdCmdLocalServer
        '
        Me.RdCmdLocalServer.AutoSize = True
        Me.RdCmdLocalServer.BackColor = System.Drawing.Color.Transparent
        Me.RdCmdLocalServer.Location = New System.Drawing.Point(58, 63)
        Me.RdCmdLocalServer.Name = "RdCmdLocalServer"
        Me.RdCmdLocalServer.Size = New System.Drawing.Size(49, 17)
        Me.RdCmdLocalServer.TabIndex = 120
        Me.RdCmdLocalServer.TabStop = True
        Me.RdCmdLocalServer.Text = "Local"
        Me.RdCmdLocalServer.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(55, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(177, 20)
        Me.Label2.TabIndex = 122
        Me.Label2.Text = "Choose the server type to add :"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(126, 65)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(266, 30)
        Me.Label1.TabIndex = 123
        Me.Label1.Text = "(Default) Allow to launch and/or control a server on this machine"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(126, 100)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(266, 30)
        Me.Label3.TabIndex = 124
        Me.Label3.Text = "Allow to conect to a remotly launched server"
        '
        'FormServerType
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.back
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(404, 173)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.RdCmdRemoteServer)
        Me.Controls.Add(Me.RdCmdLocalServer)
        Me.Controls.Add(Me.CmdCancel)
        Me.Controls.Add(Me.CmdOk)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmServerType"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Choose server type"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CmdOk As System.Windows.Forms.Button
    Friend WithEvents CmdCancel As System.Windows.Forms.Button
    Friend WithEvents RdCmdRemoteServer As System.Windows.Forms.RadioButton
    Friend WithEvents RdCmdLocalServer As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
