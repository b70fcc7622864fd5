<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormImportChallenge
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormImportChallenge))
        Me.CmdImport = New System.Windows.Forms.Button
        Me.RadioButton_FromLocal = New System.Windows.Forms.RadioButton
        Me.RadioButton_FromUrl = New System.Windows.Forms.RadioButton
        Me.Check_AddToServer = New System.Windows.Forms.CheckBox
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.TxtImportUrl = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.CmdAdd = New System.Windows.Forms.Button
        Me.ListViewServer_ImportSelection = New System.Windows.Forms.ListView
        Me.Challenges = New System.Windows.Forms.ColumnHeader
        Me.CmdDelete = New System.Windows.Forms.Button
        Me.CmdCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'CmdImport
        '
        Me.CmdImport.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdImport.Image = Global.ServerMania.My.Resources.Resources.import
        Me.CmdImport.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdImport.Location = New System.Drawing.Point(308, 313)
        Me.CmdImport.Name = "CmdImport"
        Me.CmdImport.Padding = New System.Windows.Forms.Padding(2, 0, 6, 0)
        Me.CmdImport.Size = New System.Drawing.Size(78, 24)
        Me.CmdImport.TabIndex = 1
        Me.CmdImport.Text = "&Import"
        Me.CmdImport.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'RadioButton_FromLocal
        '
        Me.RadioButton_FromLocal.AutoSize = True
        Me.RadioButton_FromLocal.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton_FromLocal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton_FromLocal.ForeColor = System.Drawing.Color.Navy
        Me.RadioButton_FromLocal.Location = New System.Drawing.Point(23, 34)
        Me.RadioButton_FromLocal.Name = "RadioButton_FromLocal"
        Me.RadioButton_FromLocal.Size = New System.Drawing.Size(230, 17)
        Me.RadioButton_FromLocal.TabIndex = 2
        Me.RadioButton_FromLocal.TabStop = True
        Me.RadioButton_FromLocal.Text = "Import local challenges to collection"
        Me.RadioButton_FromLocal.UseVisualStyleBackColor = False
        '
        'RadioButton_FromUrl
        '
        Me.RadioButton_FromUrl.AutoSize = True
        Me.RadioButton_FromUrl.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton_FromUrl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton_FromUrl.ForeColor = System.Drawing.Color.Navy
        Me.RadioButton_FromUrl.Location = New System.Drawing.Point(23, 203)
        Me.RadioButton_FromUrl.Name = "RadioButton_FromUrl"
        Me.RadioButton_FromUrl.Size = New System.Drawing.Size(256, 17)
        Me.RadioButton_FromUrl.TabIndex = 3
        Me.RadioButton_FromUrl.TabStop = True
        Me.RadioButton_FromUrl.Text = "Import challenges from URL to collection"
        Me.RadioButton_FromUrl.UseVisualStyleBackColor = False
        '
        'Check_AddToServer
        '
        Me.Check_AddToServer.AutoSize = True
        Me.Check_AddToServer.BackColor = System.Drawing.Color.Transparent
        Me.Check_AddToServer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check_AddToServer.ForeColor = System.Drawing.Color.Navy
        Me.Check_AddToServer.Location = New System.Drawing.Point(23, 285)
        Me.Check_AddToServer.Name = "Check_AddToServer"
        Me.Check_AddToServer.Size = New System.Drawing.Size(157, 17)
        Me.Check_AddToServer.TabIndex = 4
        Me.Check_AddToServer.Text = "Add selection to server"
        Me.Check_AddToServer.UseVisualStyleBackColor = False
        '
        'TxtImportUrl
        '
        Me.TxtImportUrl.Location = New System.Drawing.Point(86, 232)
        Me.TxtImportUrl.Name = "TxtImportUrl"
        Me.TxtImportUrl.Size = New System.Drawing.Size(365, 21)
        Me.TxtImportUrl.TabIndex = 5
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Navy
        Me.Label23.Location = New System.Drawing.Point(37, 231)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(43, 20)
        Me.Label23.TabIndex = 120
        Me.Label23.Text = "Url :"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmdAdd
        '
        Me.CmdAdd.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdAdd.Image = Global.ServerMania.My.Resources.Resources.add
        Me.CmdAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdAdd.Location = New System.Drawing.Point(373, 60)
        Me.CmdAdd.Name = "CmdAdd"
        Me.CmdAdd.Padding = New System.Windows.Forms.Padding(4, 0, 12, 0)
        Me.CmdAdd.Size = New System.Drawing.Size(78, 24)
        Me.CmdAdd.TabIndex = 121
        Me.CmdAdd.Text = "&Add"
        Me.CmdAdd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ListViewServer_ImportSelection
        '
        Me.ListViewServer_ImportSelection.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Challenges})
        Me.ListViewServer_ImportSelection.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListViewServer_ImportSelection.Location = New System.Drawing.Point(40, 60)
        Me.ListViewServer_ImportSelection.Name = "ListViewServer_ImportSelection"
        Me.ListViewServer_ImportSelection.Size = New System.Drawing.Size(327, 125)
        Me.ListViewServer_ImportSelection.TabIndex = 122
        Me.ListViewServer_ImportSelection.UseCompatibleStateImageBehavior = False
        Me.ListViewServer_ImportSelection.View = System.Windows.Forms.View.Details
        '
        'Challenges
        '
        Me.Challenges.Text = "Challenges"
        Me.Challenges.Width = 396
        '
        'CmdDelete
        '
        Me.CmdDelete.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdDelete.Image = Global.ServerMania.My.Resources.Resources.remove
        Me.CmdDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdDelete.Location = New System.Drawing.Point(373, 90)
        Me.CmdDelete.Name = "CmdDelete"
        Me.CmdDelete.Padding = New System.Windows.Forms.Padding(4, 0, 6, 0)
        Me.CmdDelete.Size = New System.Drawing.Size(78, 24)
        Me.CmdDelete.TabIndex = 123
        Me.CmdDelete.Text = "&Delete"
        Me.CmdDelete.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmdCancel
        '
        Me.CmdCancel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdCancel.Image = Global.ServerMania.My.Resources.Resources.close
        Me.CmdCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdCancel.Location = New System.Drawing.Point(392, 313)
        Me.CmdCancel.Name = "CmdCancel"
        Me.CmdCancel.Padding = New System.Windows.Forms.Padding(2, 0, 6, 0)
        Me.CmdCancel.Size = New System.Drawing.Size(78, 24)
        Me.CmdCancel.TabIndex = 124
        Me.CmdCancel.Text = "&Cancel"
        Me.CmdCancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmImportChallenge
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(482, 349)
        Me.Controls.Add(Me.CmdCancel)
        Me.Controls.Add(Me.CmdDelete)
        Me.Controls.Add(Me.ListViewServer_ImportSelection)
        Me.Controls.Add(Me.CmdAdd)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.TxtImportUrl)
        Me.Controls.Add(Me.Check_AddToServer)
        Me.Controls.Add(Me.RadioButton_FromUrl)
        Me.Controls.Add(Me.RadioButton_FromLocal)
        Me.Controls.Add(Me.CmdImport)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImportChallenge"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Import Challenges"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CmdImport As System.Windows.Forms.Button
    Friend WithEvents RadioButton_FromLocal As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_FromUrl As System.Windows.Forms.RadioButton
    Friend WithEvents Check_AddToServer As System.Windows.Forms.CheckBox
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TxtImportUrl As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents CmdAdd As System.Windows.Forms.Button
    Friend WithEvents ListViewServer_ImportSelection As System.Windows.Forms.ListView
    Friend WithEvents Challenges As System.Windows.Forms.ColumnHeader
    Friend WithEvents CmdDelete As System.Windows.Forms.Button
    Friend WithEvents CmdCancel As System.Windows.Forms.Button
End Class
