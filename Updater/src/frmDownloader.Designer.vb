<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDownloader
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label_DownloadPercent = New System.Windows.Forms.Label
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.Label_FileDownload = New System.Windows.Forms.Label
        Me.ProgressBar_FileDownload = New System.Windows.Forms.ProgressBar
        Me.Label_FileNumber = New System.Windows.Forms.Label
        Me.ProgressBar_FileNumber = New System.Windows.Forms.ProgressBar
        Me.Label_Title = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(22, 150)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 13)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Downloading :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_DownloadPercent
        '
        Me.Label_DownloadPercent.BackColor = System.Drawing.Color.Transparent
        Me.Label_DownloadPercent.Location = New System.Drawing.Point(431, 169)
        Me.Label_DownloadPercent.Name = "Label_DownloadPercent"
        Me.Label_DownloadPercent.Size = New System.Drawing.Size(39, 13)
        Me.Label_DownloadPercent.TabIndex = 16
        Me.Label_DownloadPercent.Text = "000 %"
        Me.Label_DownloadPercent.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.Location = New System.Drawing.Point(417, 239)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 15
        Me.Cancel_Button.Text = "Cancel"
        '
        'Label_FileDownload
        '
        Me.Label_FileDownload.AutoSize = True
        Me.Label_FileDownload.BackColor = System.Drawing.Color.Transparent
        Me.Label_FileDownload.Location = New System.Drawing.Point(22, 170)
        Me.Label_FileDownload.Name = "Label_FileDownload"
        Me.Label_FileDownload.Size = New System.Drawing.Size(85, 13)
        Me.Label_FileDownload.TabIndex = 14
        Me.Label_FileDownload.Text = "Downloading file"
        Me.Label_FileDownload.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ProgressBar_FileDownload
        '
        Me.ProgressBar_FileDownload.Location = New System.Drawing.Point(25, 191)
        Me.ProgressBar_FileDownload.Name = "ProgressBar_FileDownload"
        Me.ProgressBar_FileDownload.Size = New System.Drawing.Size(445, 19)
        Me.ProgressBar_FileDownload.TabIndex = 13
        '
        'Label_FileNumber
        '
        Me.Label_FileNumber.AutoSize = True
        Me.Label_FileNumber.BackColor = System.Drawing.Color.Transparent
        Me.Label_FileNumber.Location = New System.Drawing.Point(22, 98)
        Me.Label_FileNumber.Name = "Label_FileNumber"
        Me.Label_FileNumber.Size = New System.Drawing.Size(67, 13)
        Me.Label_FileNumber.TabIndex = 12
        Me.Label_FileNumber.Text = "Download of"
        Me.Label_FileNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ProgressBar_FileNumber
        '
        Me.ProgressBar_FileNumber.Location = New System.Drawing.Point(25, 118)
        Me.ProgressBar_FileNumber.Name = "ProgressBar_FileNumber"
        Me.ProgressBar_FileNumber.Size = New System.Drawing.Size(445, 19)
        Me.ProgressBar_FileNumber.TabIndex = 11
        '
        'Label_Title
        '
        Me.Label_Title.BackColor = System.Drawing.Color.Transparent
        Me.Label_Title.Font = New System.Drawing.Font("DejaVu Sans Condensed", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Title.ForeColor = System.Drawing.Color.Navy
        Me.Label_Title.Location = New System.Drawing.Point(82, 39)
        Me.Label_Title.Name = "Label_Title"
        Me.Label_Title.Size = New System.Drawing.Size(388, 25)
        Me.Label_Title.TabIndex = 18
        Me.Label_Title.Text = "Title"
        Me.Label_Title.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = Global.Updater.My.Resources.Resources.network
        Me.PictureBox1.Location = New System.Drawing.Point(12, 22)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(64, 64)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 19
        Me.PictureBox1.TabStop = False
        '
        'frmDownloader
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(496, 274)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label_Title)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label_DownloadPercent)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.Label_FileDownload)
        Me.Controls.Add(Me.ProgressBar_FileDownload)
        Me.Controls.Add(Me.Label_FileNumber)
        Me.Controls.Add(Me.ProgressBar_FileNumber)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDownloader"
        Me.Text = "ServerMania updater"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label_DownloadPercent As System.Windows.Forms.Label
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label_FileDownload As System.Windows.Forms.Label
    Friend WithEvents ProgressBar_FileDownload As System.Windows.Forms.ProgressBar
    Friend WithEvents Label_FileNumber As System.Windows.Forms.Label
    Friend WithEvents ProgressBar_FileNumber As System.Windows.Forms.ProgressBar
    Friend WithEvents Label_Title As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox

End Class
