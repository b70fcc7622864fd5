Imports System.IO
Imports System.Net

''' <summary>
''' Downloads the queued tasks one at a time, in the order they were added. The next file starts
''' only after the previous one completes, and the form closes after the last file, after a
''' cancel or after a failed download.
''' </summary>
Public Class FormDownloader

    Private wClient As New WebClient
    ''' <summary>
    ''' One-based number of the file now downloading. Its task is downloadTaskList.Item(nbFile - 1).
    ''' </summary>
    Private nbFile As Integer = 1
    Private Structure DownloadTask
        Dim fileUrl As String
        Dim destinationFilePath As String
    End Structure

    ''' <summary>
    ''' To add file to the download List
    ''' </summary>
    ''' <remarks></remarks>
    Private downloadTaskList As New ArrayList

    ''' <summary>
    ''' Start the download to avoid freeze
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FormDownloader_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.BackgroundImage = My.Resources.back
        Me.Icon = My.Resources.TM_logo_red
        ' With an empty list nothing starts, and the form stays open until Cancel closes it.
        If downloadTaskList.Count > 0 Then
            ProgressBar_FileNumber.Maximum = downloadTaskList.Count
            ProgressBar_FileNumber.Value = 0
            Dim dt As DownloadTask = downloadTaskList.Item(0)
            If Uri.IsWellFormedUriString(dt.fileUrl, UriKind.Absolute) Then
                Label_FileNumber.Text = "Downloading file " & nbFile.ToString & " of " & downloadTaskList.Count.ToString
                DownloadFile(dt.fileUrl, dt.destinationFilePath)
            Else
                ' A malformed address is passed over, so the next task starts.
                client_DownloadFileCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(Nothing, False, Nothing))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cancel the download
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' While a transfer runs, Cancel only asks it to stop. The form is closed later by
        ' client_DownloadFileCompleted, once it sees e.Cancelled.
        If wClient.IsBusy Then
            wClient.CancelAsync()
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Add a downloadTask
    ''' </summary>
    ''' <param name="fileUrl"></param>
    ''' <param name="destinationFilePath"></param>
    ''' <remarks></remarks>
    Public Sub AddDownloadTask(ByVal fileUrl As String, ByVal destinationFilePath As String)
        Dim dT As New DownloadTask
        dT.fileUrl = fileUrl
        dT.destinationFilePath = destinationFilePath
        downloadTaskList.Add(dT)
    End Sub

    ''' <summary>
    ''' Download a file fileUrl to fileName 
    ''' </summary>
    ''' <param name="fileUrl"></param>
    ''' <param name="fileName"></param>
    ''' <remarks></remarks>
    Private Sub DownloadFile(ByVal fileUrl As String, ByVal fileName As String)
        ' Each file gets a fresh WebClient with its own handlers, and Cancel always acts on the
        ' one in wClient.
        wClient = New WebClient()
        AddHandler wClient.DownloadProgressChanged, AddressOf client_DownloadProgressChanged
        AddHandler wClient.DownloadFileCompleted, AddressOf client_DownloadFileCompleted

        Label_FileDownload.Text = fileUrl
        Label_DownloadPercent.Text = "0 %"
        ' Returns at once. The progress and completion events are raised on the UI thread that
        ' started the call, so the handlers can update controls directly.
        wClient.DownloadFileAsync(New Uri(fileUrl), fileName)
    End Sub

    ''' <summary>
    ''' update the progression of the DownloadProgress
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub client_DownloadProgressChanged(ByVal sender As Object, ByVal e As DownloadProgressChangedEventArgs)
        ' ProgressPercentage runs from 0 to 100, which matches this bar's default Maximum of 100.
        ProgressBar_FileDownload.Value = e.ProgressPercentage
        Label_DownloadPercent.Text = ProgressBar_FileDownload.Value.ToString & " %"
    End Sub

    ''' <summary>
    ''' Manage the end of a downloading task
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub client_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
        If e.Cancelled = True Or e.Error IsNot Nothing Then
            Try
                ' The cancelled or failed file is the current one, so its partial file is deleted.
                ' Close sits in Finally, so the form closes even if the delete fails.
                If e.Error IsNot Nothing Then MessageBox.Show("Dowload failed - " & e.Error.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Dim dT As DownloadTask = downloadTaskList.Item(nbFile - 1)
                File.Delete(dT.destinationFilePath)
            Catch ex As Exception
                MessageBox.Show("Error :" & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Me.Close()
            End Try
        Else
            ProgressBar_FileDownload.Value = 0
            ' Maximum equals the task count, so with 3 tasks this bar reads 1, 2 and then 3 after
            ' the last file.
            ProgressBar_FileNumber.Value += 1
            nbFile += 1
            ' nbFile now holds the next file's number. Once it passes Count, every task has
            ' finished.
            If nbFile <= downloadTaskList.Count Then
                Dim dT As DownloadTask = downloadTaskList.Item(nbFile - 1)
                If Uri.IsWellFormedUriString(dT.fileUrl, UriKind.Absolute) Then
                    Label_FileNumber.Text = "Downloading file " & nbFile.ToString & " of " & downloadTaskList.Count.ToString
                    DownloadFile(dT.fileUrl, dT.destinationFilePath)
                Else
                    client_DownloadFileCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(Nothing, False, Nothing))
                End If
            Else
                Me.Close()
            End If
        End If
    End Sub

End Class
