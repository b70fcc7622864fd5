Imports System.IO
Imports System.Math
Public Class AboutForm

    Private Sub AboutForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.BackgroundImage = My.Resources.back_2
        ' Assigning instead of appending replaces any designer text, so the block below always
        ' starts after one blank line.
        Me.LbInfos1.Text = System.Environment.NewLine

        With Me.LbInfos1

            .Text &= Application.ProductName & " v " & applicationReference.Version & " (United Edition)" & Environment.NewLine & _
            FileVersionInfo.GetVersionInfo(Reflection.Assembly.GetExecutingAssembly.Location).LegalCopyright

            .Text &= Environment.NewLine & Environment.NewLine & "Thanks to :"
            .Text &= Environment.NewLine & "J.Doe for Easy Update system"
            .Text &= Environment.NewLine & "Max for XmlRpc Interface"
            .Text &= Environment.NewLine & "Nadeo for Dedicated Server"
            .Text &= Environment.NewLine

        End With
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("mailto:author@servermania.example?subject=ServerMania")
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        System.Diagnostics.Process.Start("http://www.servermania.example/ServerMania")
    End Sub

    Private Sub CmdViewReadMe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdViewReadMe.Click

        ' The existence check turns a missing file into a warning, and the Catch below handles any
        ' other failure to start the viewer.
        If File.Exists(applicationReference.Location & "\ReadMe.txt") Then

            Try

                Dim myProcess As New System.Diagnostics.Process

                ' Only a document path is given, so the shell opens it with whatever program is
                ' associated with .txt files.
                myProcess.StartInfo.FileName = applicationReference.Location & "\ReadMe.txt"
                myProcess.Start()
                ' Close releases only this Process object; the opened viewer keeps running.
                myProcess.Close()

            Catch ex As Exception

                MessageBox.Show("Error : " & ex.Message)

            End Try

        Else

            MessageBox.Show("File not found", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End If
    End Sub

    Private Sub CmdCheckUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCheckUpdate.Click

        If IsConnected() = True Then

            Dim EasyUpdate As New EasyUpdateDll.EasyUpdate()

            ' And evaluates both sides, so getVersion runs even when ToDate is true. The versions
            ' are compared part by part, as numbers.
            If Not EasyUpdate.ToDate("ServerMania") And New Version(EasyUpdate.getVersion("ServerMania")) > New Version(applicationReference.Version) Then

                If MessageBox.Show("New version " & EasyUpdate.getVersion("ServerMania").ToString & " is available !" & Environment.NewLine & Environment.NewLine & "Dowload new version now ?", "Update available", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then

                    Dim windowHandle As Integer

                    ' MainWindowHandle throws when ServerProcess has not started or has exited,
                    ' and the empty Catch lets the download go ahead anyway.
                    Try
                        windowHandle = CInt(ServerProcess.MainWindowHandle)
                        If IsWindowVisible(windowHandle) <> 1 Then
                            ShowWindow(windowHandle, 9)
                        End If
                    Catch
                    End Try

                    EasyUpdate.DownloadNewVersion("ServerMania")

                End If
            Else
                ' This branch also runs for an older remote version. For remote 1.9 and local
                ' 1.10, the minor parts compare as 9 < 10, so no update is offered.
                MessageBox.Show("Version is up to date", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Else
            MessageBox.Show("Could not check. Not connected !", "Not Connected", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub
End Class
