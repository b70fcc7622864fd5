' Imports map files into a destination folder and can also register them with a server over
' XML-RPC. The user picks one of two sources. Local files are gathered in LocalImportList through
' the add and delete buttons and shown in the list view. A URL names a single file to download. On
' import, each file lands in DestPath, and the destination paths are collected and sent as one
' AddChallengeList request when the server check box is set. The caller supplies DestPath and
' XmlRpcClient through the properties.
#Region " Imports "

Imports System.Collections
Imports System.IO
Imports TMXmlRpcLib

#End Region

Public Class FormImportChallenge

#Region " Global Variables "

    ''' <summary>
    ''' Holds full source paths from the open dialog; nothing stops the same path being added twice.
    ''' </summary>
    Private LocalImportList As New ArrayList
    Private _XmlRpcClient As XmlRpcClient
    Private _DestPath As String

#End Region

#Region "Properties"
    Public Property XmlRpcClient() As XmlRpcClient
        Get
            Return _XmlRpcClient
        End Get

        Set(ByVal Value As XmlRpcClient)
            _XmlRpcClient = Value
        End Set
    End Property

    Public Property DestPath() As String
        Get
            Return _DestPath
        End Get
        Set(ByVal value As String)
            _DestPath = value
        End Set
    End Property
#End Region

#Region " Import from Button "

    Private Sub CmdImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdImport.Click

        ' Collects destination paths rather than source paths, so the server is given the
        ' locations of the copied or downloaded files.
        Dim ImportList As New ArrayList
        If (RadioButton_FromLocal.Checked = True) Then

            ' get file selection from collection

            Try
                ' If a copy throws partway, files copied before it stay in DestPath and no server
                ' request is sent, because AddChallengeList runs only after the loop.
                For Each str As String In LocalImportList
                    Dim MapFileInfo As New FileInfo(str)
                    ' A map already in the folder is not copied again, and is still added to the
                    ' server.
                    If Not File.Exists(DestPath & "\" & MapFileInfo.Name) Then File.Copy(str, DestPath & "\" & MapFileInfo.Name)
                    ImportList.Add(DestPath & "\" & MapFileInfo.Name)
                Next

                ' add maps to server
                If Check_AddToServer.Checked Then
                    AddChallengeList(ImportList)
                End If

            Catch ex As Exception
                MessageBox.Show("Error : " & ex.Message, "Import failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End Try

        ElseIf (RadioButton_FromUrl.Checked = True) Then

            ' get file from location
            Try
                ' The Uri constructor throws on relative or malformed text, and the catch below
                ' reports that as a failed import.
                Dim Mapfilename As New Uri(TxtImportUrl.Text)
                ' Mono's runtime neither shows the progress dialog nor makes the target folder, as .NET's does.
                Directory.CreateDirectory(DestPath)
                ' The map is saved in DestPath under the last part of the URL's path, unescaped.
                My.Computer.Network.DownloadFile(Mapfilename.AbsoluteUri, DestPath & "\" & Path.GetFileName(Mapfilename.LocalPath), "", "", False, 60000, True, FileIO.UICancelOption.ThrowException)

                ' add maps to server
                If Check_AddToServer.Checked Then
                    ' In URL mode the path is added only here, since ImportList has no other use
                    ' in this branch.
                    ImportList.Add(DestPath & "\" & Path.GetFileName(Mapfilename.LocalPath))
                    AddChallengeList(ImportList)
                End If
            Catch ex As Exception
                MessageBox.Show("Error : " & ex.Message, "Import failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End Try

        End If

        ' An error message returns above and leaves the dialog open, so the caller gets OK only
        ' when the import went through.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        ' Close follows setting DialogResult so the form also shuts when it is shown modelessly.
        Me.Close()
    End Sub

#End Region

#Region " Initializing "

    ''' <summary>
    ''' Starts in local mode; when this changes the check state, the local handler disables the URL
    ''' box.
    ''' </summary>
    Private Sub FormImportChallenge_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.BackgroundImage = backgroundPicture
        RadioButton_FromLocal.Checked = True
    End Sub

#End Region

#Region " Count Accept "

    ''' <summary>
    ''' Enables the controls that edit LocalImportList and disables the URL box.
    ''' </summary>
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

#End Region

#Region " Add Maps to List "

    ''' <summary>
    ''' Picked paths are appended to those already chosen, and the list view is rebuilt from the
    ''' whole list afterwards.
    ''' </summary>
    Private Sub CmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAdd.Click
        Try

            OpenFileDialog.Title = "Select Maps to import :"
            OpenFileDialog.Multiselect = True
            OpenFileDialog.Filter = "Gbx Map file|*.map.gbx|All files|*.*"
            If (OpenFileDialog.ShowDialog() = DialogResult.OK) Then
                For Each MapFile As String In OpenFileDialog.FileNames
                    LocalImportList.Add(MapFile)
                Next
                Update_ImportSelection()
            End If

        Catch ex As Exception
            MessageBox.Show("Error : " & ex.Message)
        End Try
    End Sub

#End Region

#Region " Remove Styles from List "

    ''' <summary>
    ''' Matches on item.Text, which Update_ImportSelection sets to the full path; with duplicates,
    ''' Remove drops one occurrence per selected row.
    ''' </summary>
    Private Sub CmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdDelete.Click
        For Each item As Windows.Forms.ListViewItem In ListViewServer_ImportSelection.SelectedItems
            LocalImportList.Remove(item.Text)
        Next
        Update_ImportSelection()
    End Sub

#End Region

#Region " Update Listbox "

    ''' <summary>
    ''' Rebuilds the view from scratch, one row per path in list order, so it mirrors
    ''' LocalImportList after every add or delete.
    ''' </summary>
    Private Sub Update_ImportSelection()
        ListViewServer_ImportSelection.Items.Clear()
        For Each str As String In LocalImportList
            Dim item As New ListViewItem(str)
            ListViewServer_ImportSelection.Items.Add(item)
        Next
    End Sub

#End Region

    ''' <summary>
    ''' Sends all paths as a single array parameter and passes Nothing as the third argument;
    ''' nothing here waits for or reads the reply.
    ''' </summary>
    Private Sub AddChallengeList(ByVal FileNames As ArrayList)
        XmlRpcClient.AsyncRequest("AddChallengeList", New Object() {FileNames}, Nothing)
    End Sub

    ''' <summary>
    ''' Cancel lets the caller tell this apart from an import that went through.
    ''' </summary>
    Private Sub CmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
