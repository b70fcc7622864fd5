Imports System.IO
Imports System.Net
Imports System.XML

''' <summary>
''' Downloads the files listed in a remote XML manifest, installs them over the application folder,
''' then relaunches the main executable. Load checks that the single command-line argument is "main"
''' or "beta", picks the matching version entry, and queues one task per file with a ".tmp"
''' destination. Files download one at a time: each completion event advances nbFile and starts the
''' next entry of downloadTaskList, so StartDownloadTask, client_DownloadFileCompleted and
''' EndDownloadTask share that list and counter. EndDownloadTask then either renames the ".tmp"
''' files over the originals or deletes them, starts the executable and closes the form.
''' </summary>
Public Class frmDownloader

    Private Const UPDATE_URL As String = "http://updates.example/ServerMania/update.xml"
    ''' <summary>
    ''' One queued download: the source URL and a local path ending in ".tmp", which EndDownloadTask
    ''' later renames or deletes.
    ''' </summary>
    Private Structure DownloadTask
        Public fileUrl As String
        Public destinationFilePath As String
    End Structure


    Private APPLICATION_PATH As String = My.Application.Info.DirectoryPath
    Private wClient As New WebClient
    ''' <summary>
    ''' 1-based position of the file now downloading; with 3 tasks it runs 1, 2, 3, and reaching 4
    ''' means every file is done.
    ''' </summary>
    Private nbFile As Int32 = 1
    ''' <summary>
    ''' Holds boxed DownloadTask values in manifest order, read back by index.
    ''' </summary>
    Private downloadTaskList As New ArrayList
    ''' <summary>
    ''' Filled from the chosen version's id element and shown in the title label.
    ''' </summary>
    Private numVersion As String

    Private Sub frmDownloader_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' End stops the whole application at once, so the form is never shown when the argument is
        ' missing or is not "beta" or "main".
        If My.Application.CommandLineArgs.Count <> 1 Then
            MessageBox.Show("Command line must have one argument", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        ElseIf My.Application.CommandLineArgs.Item(0) <> "beta" And My.Application.CommandLineArgs.Item(0) <> "main" Then
            MessageBox.Show("Command line argument [" & My.Application.CommandLineArgs.Item(0) & "] is invalid. It must be [beta] or [main]" & Environment.NewLine & _
                    "Warning : launching this updater manually could force a downgrade to an older ServerMania version than current one.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End If

        Me.BackgroundImage = My.Resources.back
        Me.Icon = My.Resources.TM_logo_blue

        ' DownloadString blocks the UI thread until the whole manifest has arrived.
        Dim downloadedUpdateFile As String = wClient.DownloadString(New Uri(UPDATE_URL))     ' Telecharge le XML depuis le serveur web
        Dim updateFile As New XmlDocument()
        updateFile.LoadXml(downloadedUpdateFile)                                    ' Le place en XMLDocument

        Dim version As XmlNodeList = Nothing
        Dim files As XmlNodeList = Nothing

        ' On verifie si il y a une version beta disponible
        If My.Application.CommandLineArgs.Item(0) = "main" Then
            ' The XPath keeps version elements under the root versions element whose type child
            ' text equals the argument; only the first match is read below.
            version = updateFile.SelectNodes("versions/version[type='main']")
        ElseIf My.Application.CommandLineArgs.Item(0) = "beta" Then
            version = updateFile.SelectNodes("versions/version[type='beta']")
        End If

        If version.Count > 0 Then
            ' Children are matched by element name, so a later id or files element overwrites an
            ' earlier one.
            For Each versionChild As XmlNode In version.Item(0).ChildNodes         ' Pour chaque enfant <version>

                Select Case versionChild.Name
                    Case "id"
                        numVersion = versionChild.InnerText
                    Case "files"
                        files = versionChild.ChildNodes
                End Select

            Next

        End If

        Dim fileUrl As String = ""
        Dim fileName As String = ""

        For Each file As XmlNode In files     ' Pour chaque <file>
            For Each fileChild As XmlNode In file.ChildNodes           ' Pour chaque enfant de <file>

                Select Case fileChild.Name
                    Case "url"
                        fileUrl = fileChild.InnerText
                    Case "name"
                        fileName = fileChild.InnerText
                End Select
            Next
            ' A file named "App.dll" goes to APPLICATION_PATH\App.dll.tmp, so the live file is
            ' untouched until EndDownloadTask.
            AddDownloadTask(fileUrl, APPLICATION_PATH & "\" & fileName & ".tmp")
        Next


        ' Only the first download is started here; the rest are chained from
        ' client_DownloadFileCompleted.
        StartDownloadTask()

    End Sub

    Private Sub StartDownloadTask()

        ' An empty queue shows an error and ends the application; otherwise the file progress bar
        ' gets one step per task and task 0 starts.
        If downloadTaskList.Count > 0 Then

            ProgressBar_FileNumber.Maximum = downloadTaskList.Count
            ProgressBar_FileNumber.Value = 0

            Label_Title.Text = "Updating ServerMania to version " & numVersion
            If My.Application.CommandLineArgs.Item(0) = "beta" Then Label_Title.Text &= " (beta)"

            Dim task As DownloadTask = CType(downloadTaskList.Item(0), DownloadTask)

            If Uri.IsWellFormedUriString(task.fileUrl, UriKind.Absolute) Then

                Label_FileNumber.Text = "Downloading file " & nbFile.ToString & " of " & downloadTaskList.Count.ToString
                DownloadFile(task.fileUrl, task.destinationFilePath)
            End If

        Else
            MessageBox.Show("No files to download", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End

        End If

    End Sub

    ''' <summary>
    ''' While a transfer runs, CancelAsync makes the completion event fire with Cancelled set, which
    ''' then calls EndDownloadTask(False); when idle, the abort happens directly.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click

        If (wClient.IsBusy) Then
            wClient.CancelAsync()
        Else
            EndDownloadTask(False)
        End If

    End Sub

    Public Sub AddDownloadTask(ByVal fileUrl As String, ByVal destinationFilePath As String)

        Dim task As New DownloadTask
        task.fileUrl = fileUrl
        task.destinationFilePath = destinationFilePath
        downloadTaskList.Add(task)

    End Sub

    ''' <summary>
    ''' A fresh WebClient with both handlers is made for each file and stored in wClient, so the
    ''' Cancel button always acts on the current transfer.
    ''' </summary>
    Private Sub DownloadFile(ByVal fileUrl As String, ByVal fileName As String)

        wClient = New WebClient
        AddHandler wClient.DownloadProgressChanged, AddressOf client_DownloadProgressChanged
        AddHandler wClient.DownloadFileCompleted, AddressOf client_DownloadFileCompleted

        Label_FileDownload.Text = fileUrl
        Label_DownloadPercent.Text = "0 %"

        wClient.DownloadFileAsync(New Uri(fileUrl), fileName)

    End Sub

    Private Sub client_DownloadProgressChanged(ByVal sender As Object, ByVal e As DownloadProgressChangedEventArgs)

        ProgressBar_FileDownload.Value = e.ProgressPercentage
        Label_DownloadPercent.Text = ProgressBar_FileDownload.Value.ToString & " %"

    End Sub

    ''' <summary>
    ''' A cancelled transfer aborts the whole update; otherwise the per-file bar resets and the
    ''' counters advance by one.
    ''' </summary>
    Private Sub client_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

        If e.Cancelled Then
            EndDownloadTask(False)
        Else

            ProgressBar_FileDownload.Value = 0
            ProgressBar_FileNumber.Value += 1
            nbFile += 1

            ' Verifie si il reste des telechargements
            If nbFile < downloadTaskList.Count + 1 Then

                ' nbFile is 1-based, so after the first file nbFile is 2 and Item(1) is the next
                ' task; the condition above holds while nbFile is at most Count.
                Dim task As DownloadTask = CType(downloadTaskList.Item(nbFile - 1), DownloadTask)

                If Uri.IsWellFormedUriString(task.fileUrl, UriKind.Absolute) Then

                    Label_FileNumber.Text = "Downloading file " & nbFile.ToString & " of " & downloadTaskList.Count.ToString
                    DownloadFile(task.fileUrl, task.destinationFilePath)

                End If

            Else    ' Aucun telechargement reste
                EndDownloadTask(True)
            End If
        End If


    End Sub


    ''' <summary>
    ''' Success installs the files; failure or cancel deletes every ".tmp". Both paths then start
    ''' the executable and close the form.
    ''' </summary>
    Private Sub EndDownloadTask(ByVal Success As Boolean)

        Dim oProcess As New Process
        oProcess.StartInfo.FileName = "ServerMania.exe"

        If Success Then

            Try
                For Each task As DownloadTask In downloadTaskList
                    Dim destFileInfo As New System.IO.FileInfo(task.destinationFilePath)
                    ' A non-empty download replaces its target by deleting the original and moving
                    ' the ".tmp" onto its name; Updater.exe.tmp is left under its ".tmp" name.
                    If destFileInfo.Length > 0 And (task.destinationFilePath <> APPLICATION_PATH + "\Updater.exe.tmp") Then
                        ' Replace removes every ".tmp" occurrence in the path, not only the
                        ' ending.
                        System.IO.File.Delete(task.destinationFilePath.Replace(".tmp", ""))
                        System.IO.File.Move(task.destinationFilePath, task.destinationFilePath.Replace(".tmp", ""))
                    ElseIf destFileInfo.Length = 0 Then
                        System.IO.File.Delete(task.destinationFilePath)
                    End If
                Next

                oProcess.Start()

            Catch exp As Exception
                MessageBox.Show("Error : " + exp.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                ' Finally closes the form even when a file operation or Process.Start throws.
                Me.Close()
            End Try

        Else

            MessageBox.Show("Update Aborted", "Update cancelled", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            Try
                For Each task As DownloadTask In downloadTaskList
                    ' File.Delete does not throw for a path that does not exist, so downloads that
                    ' never started are skipped without error.
                    System.IO.File.Delete(task.destinationFilePath)
                Next

                oProcess.Start()

            Catch exp As Exception
                MessageBox.Show("Error : " + exp.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Me.Close()
            End Try

        End If

    End Sub


End Class
