' Imports challenge files into a destination folder, either by copying files picked from disk or
' by downloading one from a URL, and can then ask the server to add them. CmdAdd and CmdDelete
' edit LocalImportList, and Update_ImportSelection mirrors it into the list view. CmdImport_Click
' walks that list to build destination paths and hands them to AddChallengeList, which sends one
' asynchronous request over XmlRpcClient. XmlRpcClient and DestPath must be set before Import is
' clicked. An exception shows a message and leaves the dialog open; otherwise it closes with OK.
Imports System.IO
Imports TMXmlRpcLib

Public Class frmImportChallenge

    ''' <summary>
    ''' Full paths from the file dialog, in pick order; Add does not check for duplicates.
    ''' </summary>
    Private LocalImportList As New ArrayList

    Public Property XmlRpcClient As XmlRpcClient

    ''' <summary>
    ''' Expected without a trailing separator; both import branches append the separator and the
    ''' file name themselves.
    ''' </summary>
    Public Property DestPath As String

    Private Sub CmdImport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdImport.Click
        Dim FileNames As New ArrayList
        If RadioButton_FromLocal.Checked Then
            Try
                ' If one copy throws, files copied before it stay in the folder and no server
                ' request is sent, since AddChallengeList runs only after the loop.
                For Each Filename As String In LocalImportList
                    Dim SourceFiles As New FileInfo(Filename)
                    ' A map already in the folder is not copied again, and is still added to the
                    ' server.
                    If Not File.Exists(DestPath + "\" + SourceFiles.Name) Then File.Copy(Filename, DestPath + "\" + SourceFiles.Name)
                    ' The server gets the destination path, not the source, e.g.
                    ' DestPath\A.Challenge.Gbx.
                    FileNames.Add(DestPath + "\" + SourceFiles.Name)
                Next
                If Check_AddToServer.Checked Then
                    AddChallengeList(FileNames)
                End If
            Catch ex As Exception
                MessageBox.Show("Error : " & ex.Message, "Import failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End Try
            
        ElseIf RadioButton_FromUrl.Checked Then
            Try
                Dim ImportUri As New Uri(TxtImportUrl.Text)

                My.Computer.Network.DownloadFile(ImportUri.AbsoluteUri, DestPath + "\" + Path.GetFileName(ImportUri.LocalPath), "", "", True, 60000, True, FileIO.UICancelOption.ThrowException)
                If Check_AddToServer.Checked Then
                    ' Unlike the local branch, the path is only collected when it will be sent.
                    FileNames.Add(DestPath + "\" + Path.GetFileName(ImportUri.LocalPath))
                    AddChallengeList(FileNames)
                End If
            Catch ex As Exception
                MessageBox.Show("Error : " & ex.Message, "Import failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End Try
        End If
        ' Reached only when the import went through; an error returns above.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub frmImportChallenge_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackgroundImage = My.Resources.back_2
        ' Local files is the default mode when the dialog opens.
        RadioButton_FromLocal.Checked = True
    End Sub

    Private Sub RadioButton_FromLocal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_FromLocal.CheckedChanged
        TxtImportUrl.Enabled = False
        ListViewServer_ImportSelection.Enabled = True
        CmdAdd.Enabled = True
        CmdDelete.Enabled = True
    End Sub

    Private Sub RadioButton_FromUrl_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_FromUrl.CheckedChanged
        ListViewServer_ImportSelection.Enabled = False
        CmdAdd.Enabled = False
        CmdDelete.Enabled = False
        TxtImportUrl.Enabled = True
    End Sub

    Private Sub CmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAdd.Click
        Try
            OpenFileDialog.Title = "Select challenges to import :"
            OpenFileDialog.Multiselect = True
            OpenFileDialog.Filter = "Gbx Challenge file|*.challenge.gbx|All files|*.*"
            If OpenFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                For Each FileName As String In OpenFileDialog.FileNames
                    LocalImportList.Add(FileName)
                Next
                Update_ImportSelection()
            End If
        Catch ex As Exception
            MessageBox.Show("Error : " & ex.Message)
        End Try
    End Sub

    Private Sub CmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdDelete.Click
        For Each lvi As ListViewItem In ListViewServer_ImportSelection.SelectedItems
            ' Remove deletes only the first matching entry, so a duplicated path loses one copy
            ' per selected item.
            LocalImportList.Remove(lvi.Text)
        Next
        Update_ImportSelection()
    End Sub

    ''' <summary>
    ''' Rebuilds the view from LocalImportList so each item's text is a path that CmdDelete can
    ''' match.
    ''' </summary>
    Private Sub Update_ImportSelection()
        ListViewServer_ImportSelection.Items.Clear()
        For Each FileName As String In LocalImportList
            Dim lvwItem As New ListViewItem(FileName)
            ListViewServer_ImportSelection.Items.Add(lvwItem)
        Next
    End Sub

    Private Sub AddChallengeList(ByVal FileNames As ArrayList)
        ' The whole list goes as a single array parameter; with no callback, a server-side failure
        ' is not seen by the Catch in CmdImport_Click.
        XmlRpcClient.AsyncRequest("AddChallengeList", New Object() {FileNames}, Nothing)
    End Sub

    Private Sub CmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
