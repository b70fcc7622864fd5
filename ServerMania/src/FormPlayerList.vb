' Shows and edits one of four server-side player lists (ban, black, guest or ignore) through an
' XML-RPC client. Mode picks the list and must be set before the form loads, along with
' XmlRpcClient, because every handler goes through both. Load adapts the captions, images and
' columns to the mode, and ShowList fetches the entries with synchronous requests and fills the
' list view. Add, Remove and Clear send asynchronous requests, plus a save request naming a file
' for the black and guest lists, then call ShowList again to rebuild the view from the server.
Option Explicit On
Imports TMXmlRpcLib
Public Class FormPlayerList
    ''' <summary>
    ''' Matched in every Select Case against "Ban", "Black", "Guest" and "Ignore"; any other value,
    ''' Nothing included, matches no case, so the form keeps its designer look, lists nothing and
    ''' the buttons send no requests.
    ''' </summary>
    Friend _Mode As String
    Private _XmlRpcClient As XmlRpcClient
    ''' <summary>
    ''' Request is used for reads and waits for a GbxCall reply; AsyncRequest is used for changes
    ''' and is given no callback, so their replies are not read here.
    ''' </summary>
    Public Property XmlRpcClient() As XmlRpcClient
        Get
            Return _XmlRpcClient
        End Get
        Set(ByVal value As XmlRpcClient)
            _XmlRpcClient = value
        End Set
    End Property
    Public Property Mode() As String
        Get
            Return _Mode
        End Get
        Set(ByVal value As String)
            _Mode = value
        End Set
    End Property

#Region "Form Procedure"

    'Close The Form
    Private Sub CmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdClose.Click
        Me.Close()
    End Sub

    'Load The Form
    Private Sub FormPlayerList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The Ban case keeps the designer column widths because ban entries fill all three
        ' columns.
        Me.BackgroundImage = My.Resources.back
        Select Case Mode
            Case "Ban"
                Me.Text = "Ban list"
                Label1.Text = "Banned players :"
                PlayerListPictureBox.Image = My.Resources.banlist
                CmdAdd.Image = My.Resources.ban_add
                CmdRemove.Image = My.Resources.ban_remove
            Case "Black"
                Me.Text = "Black list"
                Label1.Text = "Black listed players :"
                PlayerListPictureBox.Image = My.Resources.blacklist
                CmdAdd.Image = My.Resources.black_add
                CmdRemove.Image = My.Resources.black_remove
                ' Black, guest and ignore entries carry only a login, so column 0 takes the full
                ' width and the client name and IP address columns are hidden by a width of 0.
                ListViewPlayer.Columns(0).Width = 400
                ListViewPlayer.Columns(1).Width = 0
                ListViewPlayer.Columns(2).Width = 0
            Case "Guest"
                Me.Text = "Guest list"
                Label1.Text = "Guest players :"
                PlayerListPictureBox.Image = My.Resources.guestlist
                CmdAdd.Image = My.Resources.guest_add
                CmdRemove.Image = My.Resources.guest_remove
                ListViewPlayer.Columns(0).Width = 400
                ListViewPlayer.Columns(1).Width = 0
                ListViewPlayer.Columns(2).Width = 0
            Case "Ignore"
                Me.Text = "Ignored List"
                Label1.Text = "Ignored players :"
                PlayerListPictureBox.Image = My.Resources.ignorelist
                CmdAdd.Image = My.Resources.ignore_add
                CmdRemove.Image = My.Resources.ignore_remove
                ListViewPlayer.Columns(0).Width = 400
                ListViewPlayer.Columns(1).Width = 0
                ListViewPlayer.Columns(2).Width = 0
        End Select


        ' Runs after the mode-specific setup so the first fill uses the columns chosen above.
        ShowList()
    End Sub

    'Delete All Entries in the List
    Private Sub CmdClean_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdClear.Click
        ' Only the black and guest lists are followed by a save request with a file name, so the
        ' emptied list is also written out; ban and ignore are cleaned without one.
        Try
            Select Case Mode
                Case "Ban"
                    XmlRpcClient.AsyncRequest("CleanBanList", New Object() {}, Nothing)
                Case "Black"
                    XmlRpcClient.AsyncRequest("CleanBlackList", New Object() {}, Nothing)
                    XmlRpcClient.AsyncRequest("SaveBlackList", New Object() {"blacklist.txt"}, Nothing)
                Case "Guest"
                    XmlRpcClient.AsyncRequest("CleanGuestList", New Object() {}, Nothing)
                    XmlRpcClient.AsyncRequest("SaveGuestList", New Object() {"guestlist.txt"}, Nothing)
                Case "Ignore"
                    XmlRpcClient.AsyncRequest("CleanIgnoreList", New Object() {}, Nothing)
            End Select
            ' ShowList catches and shows its own errors, so this Catch mostly reports failures
            ' from the clean and save requests.
            ShowList()
        Catch ex As Exception
            MessageBox.Show("Clean " & Mode & " List error : " & ex.Message, "Clean List Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region
#Region "List Procedure"

    'Show the list of the current mode
    Private Sub ShowList()
        ' Each case clears the view before fetching, so a fetch that throws leaves the view empty,
        ' with the error shown in a message box.
        Try
            Select Case Mode
                Case "Ban"
                    ListViewPlayer.Items.Clear()
                    ' Asks for at most 100 entries starting at index 0; entries past the hundredth
                    ' are not shown.
                    Dim listSPlayerInfoBanned As SPlayerInfoBanned() = GetBanList(100, 0)
                    Dim oSPlayerInfoBanned As SPlayerInfoBanned
                    For Each oSPlayerInfoBanned In listSPlayerInfoBanned
                        ' A ban entry with login "a", client name "b" and IP "c" becomes one row:
                        ' "a" in column 0, then "b" and "c" as sub-items.
                        Dim PlayerBanned As New ListViewItem(oSPlayerInfoBanned.Login)
                        PlayerBanned.SubItems.Add(oSPlayerInfoBanned.ClientName)
                        PlayerBanned.SubItems.Add(oSPlayerInfoBanned.IPAddress)
                        ListViewPlayer.Items.Add(PlayerBanned)
                    Next
                Case "Black"
                    ListViewPlayer.Items.Clear()
                    Dim listSPlayerInfoBlack As SPlayerInfoBlack() = GetBlackList(100, 0)
                    Dim oSPlayerInfoBlack As SPlayerInfoBlack
                    For Each oSPlayerInfoBlack In listSPlayerInfoBlack
                        ' Adding a string makes a one-column item, so the two hidden columns stay
                        ' empty.
                        ListViewPlayer.Items.Add(oSPlayerInfoBlack.Login)
                    Next
                Case "Guest"
                    ListViewPlayer.Items.Clear()
                    ' Guest and ignore entries reuse SPlayerInfoBlack because only Login is read
                    ' from them.
                    Dim listSPlayerInfoBlack As SPlayerInfoBlack() = GetGuestList(100, 0)
                    Dim oSPlayerInfoBlack As SPlayerInfoBlack
                    For Each oSPlayerInfoBlack In listSPlayerInfoBlack
                        ListViewPlayer.Items.Add(oSPlayerInfoBlack.Login)
                    Next
                Case "Ignore"
                    ListViewPlayer.Items.Clear()
                    Dim listSPlayerInfoBlack As SPlayerInfoBlack() = GetIgnoreList(100, 0)
                    Dim oSPlayerInfoBlack As SPlayerInfoBlack
                    For Each oSPlayerInfoBlack In listSPlayerInfoBlack
                        ListViewPlayer.Items.Add(oSPlayerInfoBlack.Login)
                    Next
            End Select
        Catch exp As Exception
            MessageBox.Show("Show " & Mode & " List error : " & exp.Message, "Show List Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    'Remove selected entries of the list
    Private Sub CmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRemove.Click
        ' Works on checked items, not the selection, and takes each item's Text, which holds the
        ' login from column 0.
        If ListViewPlayer.CheckedItems.Count > 0 Then
            Select Case Mode
                Case "Ban"
                    For Each current As ListViewItem In ListViewPlayer.CheckedItems
                        XmlRpcClient.AsyncRequest("UnBan", New Object() {current.Text}, Nothing)
                    Next
                Case "Black"
                    For Each current As ListViewItem In ListViewPlayer.CheckedItems
                        XmlRpcClient.AsyncRequest("UnBlackList", New Object() {current.Text}, Nothing)
                    Next
                    ' The save is sent once, after all the removals for the checked players.
                    XmlRpcClient.AsyncRequest("SaveBlackList", New Object() {"blacklist.txt"}, Nothing)
                Case "Guest"
                    For Each current As ListViewItem In ListViewPlayer.CheckedItems
                        XmlRpcClient.AsyncRequest("RemoveGuest", New Object() {current.Text}, Nothing)
                    Next
                    XmlRpcClient.AsyncRequest("SaveGuestList", New Object() {"guestlist.txt"}, Nothing)
                Case "Ignore"
                    For Each current As ListViewItem In ListViewPlayer.CheckedItems
                        XmlRpcClient.AsyncRequest("UnIgnore", New Object() {current.Text}, Nothing)
                    Next
            End Select
            ' Rebuilds the view from the server instead of removing the checked rows locally.
            ShowList()
        Else
            MessageBox.Show("Please select at least one player in the player list.", "No player selected", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    'Add  a player to the list
    Private Sub CmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAdd.Click
        ' The login box text is passed on unchanged, whatever it holds; unlike Clear, no Try wraps
        ' these calls, so an exception from a request leaves this handler.
        Select Case Mode
            Case "Ban"
                Ban(TxtLogin.Text)
            Case "Black"
                BlackList(TxtLogin.Text)
                XmlRpcClient.AsyncRequest("SaveBlackList", New Object() {"blacklist.txt"}, Nothing)
            Case "Guest"
                AddGuest(TxtLogin.Text)
                XmlRpcClient.AsyncRequest("SaveGuestList", New Object() {"guestlist.txt"}, Nothing)
            Case "Ignore"
                Ignore(TxtLogin.Text)
        End Select
        ' The box is emptied before the refresh, ready for the next login.
        TxtLogin.Text = ""
        ShowList()
    End Sub
#End Region
#Region "Methods Procedure"

    'GameDataDirectory
    Private Function GameDataDirectory() As String
        ' Waits for the reply and returns its first parameter as a string.
        Dim cGame As GbxCall = XmlRpcClient.Request("GameDataDirectory", New Object() {})
        Return cGame.Params.Item(0).ToString
    End Function

    'GetBanList
    Private Function GetBanList(ByVal MaxCount As Int32, ByVal FirstIndex As Int32) As SPlayerInfoBanned()
        Try
            ' The first reply parameter is expected to be an ArrayList of entries, each indexed
            ' below by member name; a failed cast throws and is passed on.
            Dim gco As GbxCall = XmlRpcClient.Request("GetBanList", New Object() {MaxCount, FirstIndex})
            Dim playerListBanned As ArrayList = CType(gco.Params.Item(0), ArrayList)
            ' The array is sized from the last index: 3 entries give info(2), holding indices 0 to
            ' 2, and an empty list gives info(-1), a zero-length array, so the loop is skipped and
            ' no rows are added.
            Dim info(playerListBanned.Count - 1) As SPlayerInfoBanned
            For i As Integer = 0 To playerListBanned.Count - 1
                ' Each entry is looked up late-bound by member name. A missing member or wrong
                ' type throws and is passed on below, so one bad entry fails the whole list.
                info(i).ClientName = playerListBanned(i)("ClientName").ToString
                info(i).IPAddress = playerListBanned(i)("IPAddress").ToString
                info(i).Login = playerListBanned(i)("Login").ToString
            Next
            Return info
        Catch
            ' Any failure, including a missing client or a network error, goes on to ShowList,
            ' which shows it.
            Throw
        End Try
    End Function

    'GetBlackList
    Private Function GetBlackList(ByVal MaxCount As Int32, ByVal FirstIndex As Int32) As SPlayerInfoBlack()
        Try
            ' Same pattern as GetBanList, but only Login is read from each entry.
            Dim gco As GbxCall = XmlRpcClient.Request("GetBlackList", New Object() {MaxCount, FirstIndex})
            Dim playerListBlack As ArrayList = CType(gco.Params.Item(0), ArrayList)
            Dim info(playerListBlack.Count - 1) As SPlayerInfoBlack
            For i As Integer = 0 To playerListBlack.Count - 1
                info(i).Login = playerListBlack(i)("Login").ToString
            Next
            Return info
        Catch
            ' A bare Throw rethrows the original exception unchanged, so ShowList reports the
            ' first failure.
            Throw
        End Try
    End Function

    'GetGuestList
    Private Function GetGuestList(ByVal MaxCount As Int32, ByVal FirstIndex As Int32) As SPlayerInfoBlack()
        Try
            ' Differs from GetBlackList only in the remote method name.
            Dim gco As GbxCall = XmlRpcClient.Request("GetGuestList", New Object() {MaxCount, FirstIndex})
            Dim playerListBlack As ArrayList = CType(gco.Params.Item(0), ArrayList)
            Dim info(playerListBlack.Count - 1) As SPlayerInfoBlack
            For i As Integer = 0 To playerListBlack.Count - 1
                info(i).Login = playerListBlack(i)("Login").ToString
            Next
            Return info
        Catch
            Throw
        End Try
    End Function

    'GetIgnoreList
    Private Function GetIgnoreList(ByVal MaxCount As Int32, ByVal FirstIndex As Int32) As SPlayerInfoBlack()
        Try
            ' Differs from GetBlackList only in the remote method name.
            Dim gco As GbxCall = XmlRpcClient.Request("GetIgnoreList", New Object() {MaxCount, FirstIndex})
            Dim playerListBlack As ArrayList = CType(gco.Params.Item(0), ArrayList)
            Dim info(playerListBlack.Count - 1) As SPlayerInfoBlack
            For i As Integer = 0 To playerListBlack.Count - 1
                info(i).Login = playerListBlack(i)("Login").ToString
            Next
            Return info
        Catch
            Throw
        End Try
    End Function

    'AddGuest
    Private Sub AddGuest(ByVal Login As String)
        ' Sends one login and returns without waiting; CmdAdd_Click sends the save for the guest
        ' list after this.
        XmlRpcClient.AsyncRequest("AddGuest", New Object() {Login}, Nothing)
    End Sub

    'Ban
    Private Sub Ban(ByVal Login As String)
        ' Sends one login without waiting; the ban list gets no save request.
        XmlRpcClient.AsyncRequest("Ban", New Object() {Login}, Nothing)
    End Sub

    'BlackList
    Private Sub BlackList(ByVal Login As String)
        ' Sends one login without waiting; CmdAdd_Click sends the save for the black list after
        ' this.
        XmlRpcClient.AsyncRequest("BlackList", New Object() {Login}, Nothing)
    End Sub

    'Ignore
    Private Sub Ignore(ByVal Login As String)
        ' Sends one login without waiting; the ignore list gets no save request.
        XmlRpcClient.AsyncRequest("Ignore", New Object() {Login}, Nothing)
    End Sub

#End Region
End Class
