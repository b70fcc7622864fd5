<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormDownloader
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
        Me.Label_FileNumber = New System.Windows.Forms.Label
        Me.ProgressBar_FileNumber = New System.Windows.Forms.ProgressBar
        Me.Label_FileDownload = New System.Windows.Forms.Label
        Me.ProgressBar_FileDownload = New System.Windows.Forms.ProgressBar
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.Label_DownloadPercent = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label_FileNumber
        '
        Me.Label_FileNumber.AutoSize = True
        Me.Label_FileNumber.BackColor = System.Drawing.Color.Transparent
        Me.Label_FileNumber.Location = New System.Drawing.Point(22, 30)
        Me.Label_FileNumber.Name = "Label_FileNumber"
        Me.Label_FileNumber.Size = New System.Drawing.Size(67, 13)
        Me.Label_FileNumber.TabIndex = 5
        Me.Label_FileNumber.Text = "Download of"
        Me.Label_FileNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ProgressBar_FileNumber
        '
        Me.ProgressBar_FileNumber.Location = New System.Drawing.Point(25, 53)
        Me.ProgressBar_FileNumber.Name = "ProgressBar_FileNumber"
        Me.ProgressBar_FileNumber.Size = New System.Drawing.Size(445, 19)
        Me.ProgressBar_FileNumber.TabIndex = 4
        '
        'Label_FileDownload
        '
        Me.Label_FileDownload.AutoSize = True
        Me.Label_FileDownload.BackColor = System.Drawing.Color.Transparent
        Me.Label_FileDownload.Location = New System.Drawing.Point(22, 104)
        Me.Label_FileDownload.Name = "Label_FileDownload"
        Me.Label_FileDownload.Size = New System.Drawing.Size(85, 13)
        Me.Label_FileDownload.TabIndex = 7
        Me.Label_FileDownload.Text = "Downloading file"
        Me.Label_FileDownload.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ProgressBar_FileDownload
        '
        Me.ProgressBar_FileDownload.Location = New System.Drawing.Point(25, 126)
        Me.ProgressBar_FileDownload.Name = "ProgressBar_FileDownload"
        Me.ProgressBar_FileDownload.Size = New System.Drawing.Size(445, 19)
        Me.ProgressBar_FileDownload.TabIndex = 6
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.Location = New System.Drawing.Point(417, 162)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 8
        Me.Cancel_Button.Text = "Cancel"
        '
        'Label_DownloadPercent
        '
        Me.Label_DownloadPercent.BackColor = System.Drawing.Color.Transparent
        Me.Label_DownloadPercent.Location = New System.Drawing.Point(431, 104)
        Me.Label_DownloadPercent.Name = "Label_DownloadPercent"
        Me.Label_DownloadPercent.Size = New System.Drawing.Size(39, 13)
        Me.Label_DownloadPercent.TabIndex = 9
        Me.Label_DownloadPercent.Text = "000 %"
        Me.Label_DownloadPercent.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(22, 85)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Downloading :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmDownloader
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(496, 197)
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
        Me.Text = "Downloading missing files :"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_FileNumber As System.Windows.Forms.Label
    Friend WithEvents ProgressBar_FileNumber As System.Windows.Forms.ProgressBar
    Friend WithEvents Label_FileDownload As System.Windows.Forms.Label
    Friend WithEvents ProgressBar_FileDownload As System.Windows.Forms.ProgressBar
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label_DownloadPercent As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
