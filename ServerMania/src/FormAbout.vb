Imports System.Xml, System.Net
Imports System.Reflection, System.Diagnostics.FileVersionInfo


Public Class FormAbout

    Private Sub FormAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackgroundImage = backgroundPicture

        ' Resetting the text first makes the block below append to one leading blank line instead
        ' of to any earlier label text.
        LbInfos1.Text = Environment.NewLine

        With LbInfos1
            .Text = .Text + Application.ProductName + " v " + applicationReference.Version + Environment.NewLine + GetVersionInfo(Assembly.GetExecutingAssembly.Location()).LegalCopyright
            .Text = .Text + Environment.NewLine + Environment.NewLine + "Thanks to :"
            .Text = .Text + Environment.NewLine + "Remi for XmlRpc Interface"
            .Text = .Text + Environment.NewLine + "Nadeo for Dedicated Server"
            .Text = .Text + Environment.NewLine
        End With

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click

        Me.Close()

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' A mailto URI is handed to the shell, which opens the default mail client with the
        ' subject prefilled.
        System.Diagnostics.Process.Start("mailto:author@servertool.example?subject=ServerMania")
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        System.Diagnostics.Process.Start("http://www.servertool.example/ServerMania")
    End Sub

    Private Sub CmdViewReadMe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdViewReadMe.Click

        ' Existence is checked first so a missing readme gives a clear message rather than a start
        ' failure.
        If System.IO.File.Exists(applicationReference.Location & "\ReadMe.txt") = True Then
            Try
                Dim objProcess As New Process()
                ' The shell opens a text file with its associated program.
                objProcess.StartInfo.FileName = applicationReference.Location & "\ReadMe.txt"
                objProcess.Start()
                ' Close only releases this Process object; the viewer that was opened keeps
                ' running.
                objProcess.Close()
            Catch objException As Exception
                MessageBox.Show("Error : " & objException.Message)
            End Try
        Else
            MessageBox.Show("File not found", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub CmdCheckUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCheckUpdate.Click
        Try
            ' Without a connection, no download is attempted and an error box is shown instead.
            If IsConnected() = True Then
                Dim versionBeta, versionLocal, versionMain As Version

                Dim updaterProgram As New Process()

                ' This is a relative name, unlike the readme path, which is built from
                ' applicationReference.Location.
                updaterProgram.StartInfo.FileName = "Updater.exe"

                versionLocal = My.Application.Info.Version


                ' Get xml file 
                Dim xml_info_update As String
                Dim versionWebClient As New WebClient()
                xml_info_update = versionWebClient.DownloadString(New Uri("http://www.servertool.example/ServerMania/update_maniaplanet.xml"))
                Dim xmldoc As New XmlDocument
                ' With no resolver, the parser will not fetch external DTDs or entities named in
                ' the downloaded feed.
                xmldoc.XmlResolver = Nothing
                xmldoc.LoadXml(xml_info_update)
                ' Each id must parse as a Version of two to four numeric parts, such as "2.1.0". A
                ' missing node or malformed text throws and lands in the outer catch.
                versionBeta = New Version(xmldoc.SelectSingleNode("versions/version[type='beta']/id").InnerText)
                versionMain = New Version(xmldoc.SelectSingleNode("versions/version[type='main']/id").InnerText)


                ' Versions compare part by part, so 1.10 is newer than 1.9. Beta is considered
                ' only when main is not newer than the local version.
                If versionMain > versionLocal Then
                    ' Main version
                    If MessageBox.Show("New version " & xmldoc.SelectSingleNode("versions/version[type='main']/id").InnerText & " is available !" & Environment.NewLine & Environment.NewLine & "Dowload new version now ?", "Update available", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                        updaterProgram.StartInfo.Arguments = "main"
                        ' If Updater.exe cannot be found, Start throws and the outer catch reports
                        ' it. On success, End terminates this application at once.
                        updaterProgram.Start()
                        End
                    End If
                Else
                    ' Beta updates are opt-in, so users who have not opted in are told they are up
                    ' to date even if a newer beta exists.
                    If userSettings.UpdateToBeta = True Then
                        ' Beta version
                        If versionBeta > versionLocal Then
                            If MessageBox.Show("New version " & xmldoc.SelectSingleNode("versions/version[type='beta']/id").InnerText & " (beta) is available !" & Environment.NewLine & Environment.NewLine & "Dowload new version now ?", "Update available", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                                updaterProgram.StartInfo.Arguments = "beta"
                                updaterProgram.Start()
                                End
                            End If

                        Else
                            MessageBox.Show("Version is up to date", "", MessageBoxButtons.OK, MessageBoxIcon.Information)

                        End If
                    Else
                        MessageBox.Show("Version is up to date", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If
            Else
                MessageBox.Show("Could not check. Not connected !", "Not Connected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            ' Network, XML, version parsing and updater launch failures all end up here.
            MessageBox.Show("Error while checking for new version : " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub PictureBox_PayPalDonation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_PayPalDonation.Click
        Try
            ' The donation URL is opened in the default browser. Failures such as having no
            ' registered handler are shown instead of thrown.
            Process.Start("https://www.paypal.com/xclick/business=author%40servertool.example&item_name=ServerMania Donation&tax=0&no_shipping=1&no_note=0&cs=0&currency_code=EUR&handling=0&quantity=1&shipping=0&shipping2=0&undefined_quantity=1")
        Catch expt As Exception
            MessageBox.Show("Error : " & expt.Message, "Error :", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
