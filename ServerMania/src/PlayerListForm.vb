' A Windows Forms dialog that views and edits one of four server-side player lists (ban, black,
' guest, ignore) through an XML-RPC client that the caller supplies. The Mode string picks the
' list, and every handler branches on it. Load sets the caption and column layout, then ShowList
' fetches entries with blocking requests and fills the list view. The Add, Remove and Clear
' buttons send requests that don't wait for the server, add a save-to-file request for the black
' and guest lists, and then call ShowList again. Mode and XmlRpcClient must both be set before the
' form is shown.
Imports TMXmlRpcLib

Public Class PlayerListForm
    ''' <summary>
    ''' Friend access lets code in the same assembly set the mode without the property. Only "Ban",
    ''' "Black", "Guest" and "Ignore" are matched. With any other value, no Select Case branch runs,
    ''' so the list stays empty and the buttons do nothing but refresh.
    ''' </summary>
    Friend _Mode As String

    ''' <summary>
    ''' The form never creates this client. If it is still Nothing when ShowList runs, the fetch
    ''' throws and ShowList's error box reports it.
    ''' </summary>
    Private _XmlRpcClient As XmlRpcClient
    Public Property XmlRpcClient() As XmlRpcClient
        Get
            XmlRpcClient = _XmlRpcClient
        End Get
        Set(ByVal vNewValue As XmlRpcClient)
            _XmlRpcClient = vNewValue
        End Set
    End Property

    Public Property Mode() As String
        Get
            Mode = _Mode
        End Get
        Set(ByVal vNewValue As String)
            _Mode = vNewValue
        End Set
    End Property

   
    Private Sub CmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdClose.Click
        Me.Close()
    End Sub

    Private Sub PlayerListForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackgroundImage = My.Resources.back
        ' Ban mode keeps the designer's column widths because ShowList fills two subitems for
        ' bans. The other modes fill only the login, so column 0 is widened to 400 and columns 1
        ' and 2 are hidden at width 0.
        Select Case (Mode)
            Case "Ban"
                Me.Text = "Ban list"
                Label1.Text = "Banned players :"
            Case "Black"
                Me.Text = "Black list"
                Label1.Text = "Black listed players :"

                Me.ListViewPlayer.Columns(0).Width = 400
                Me.ListViewPlayer.Columns(1).Width = 0
                Me.ListViewPlayer.Columns(2).Width = 0
            Case "Guest"
                Me.Text = "Guest list"
                Label1.Text = "Guest players :"

                Me.ListViewPlayer.Columns(0).Width = 400
                Me.ListViewPlayer.Columns(1).Width = 0
                Me.ListViewPlayer.Columns(2).Width = 0
            Case "Ignore"
                Me.Text = "Ignored List"
                Label1.Text = "Ignored players :"

                Me.ListViewPlayer.Columns(0).Width = 400
                Me.ListViewPlayer.Columns(1).Width = 0
                Me.ListViewPlayer.Columns(2).Width = 0
        End Select
        ShowList()
    End Sub

    ''' <summary>
    ''' Only the black and guest lists get a save request after the clean, so their list files on
    ''' the server follow the change. The Try reports errors raised while sending the requests or
    ''' while refreshing.
    ''' </summary>
    Private Sub CmdClean_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdClear.Click
        Try
            Select Case (Mode)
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
            ShowList()
        Catch ex As Exception
            MessageBox.Show("Clean " & Me.Mode & " List error : " & ex.Message, "Clean List Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Each mode clears the view before fetching, so if the fetch fails the list stays empty behind
    ''' the error box. Every fetch asks for at most 100 entries from index 0, so a longer list shows
    ''' only its first 100. Guest and ignore entries reuse SPlayerInfoBlack because only Login is
    ''' read from them.
    ''' </summary>
    Private Sub ShowList()
        Dim ListItem As ListViewItem

        Try
            Select Case (Mode)
                Case "Ban"
                    Me.ListViewPlayer.Items.Clear()
                    Dim lPlayerList As SPlayerInfoBanned() = GetBanList(100, 0)
                    For Each vPlayerInfo As SPlayerInfoBanned In lPlayerList
                        ' The login goes in the item text, which CmdRemove_Click later sends back
                        ' to the server as the player to remove.
                        ListItem = New System.Windows.Forms.ListViewItem(vPlayerInfo.Login)
                        ListItem.SubItems.Add(vPlayerInfo.ClientName)
                        ListItem.SubItems.Add(vPlayerInfo.IPAddress)
                        ListViewPlayer.Items.Add(ListItem)
                    Next

                Case "Black"
                    Me.ListViewPlayer.Items.Clear()
                    Dim lPlayerList As SPlayerInfoBlack() = GetBlackList(100, 0)
                    For Each vPlayerInfo As SPlayerInfoBlack In lPlayerList
                        ListViewPlayer.Items.Add(vPlayerInfo.Login)
                    Next

                Case "Guest"
                    Me.ListViewPlayer.Items.Clear()
                    Dim lPlayerList As SPlayerInfoBlack() = GetGuestList(100, 0)
                    For Each vPlayerInfo As SPlayerInfoBlack In lPlayerList
                        ListViewPlayer.Items.Add(vPlayerInfo.Login)
                    Next

                Case "Ignore"
                    Me.ListViewPlayer.Items.Clear()
                    Dim lPlayerList As SPlayerInfoBlack() = GetIgnoreList(100, 0)
                    For Each vPlayerInfo As SPlayerInfoBlack In lPlayerList
                        ListViewPlayer.Items.Add(vPlayerInfo.Login)
                    Next

            End Select
        Catch ex As Exception
            MessageBox.Show("Show " & Me.Mode & " List error : " & ex.Message, "Show List Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Each checked row sends one removal request using its item text, which is the login. With
    ''' nothing checked, only a warning is shown and nothing is sent. The black and guest branches
    ''' send their save request once, after the loop.
    ''' </summary>
    Private Sub CmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRemove.Click
        Dim ListItem As ListViewItem

        If ListViewPlayer.CheckedItems.Count > 0 Then
            Select Case (Mode)
                Case "Ban"
                    For Each ListItem In ListViewPlayer.CheckedItems
                        XmlRpcClient.AsyncRequest("UnBan", New Object() {ListItem.Text}, Nothing)
                    Next

                Case "Black"
                    For Each ListItem In ListViewPlayer.CheckedItems
                        XmlRpcClient.AsyncRequest("UnBlackList", New Object() {ListItem.Text}, Nothing)
                    Next
                    XmlRpcClient.AsyncRequest("SaveBlackList", New Object() {"blacklist.txt"}, Nothing)
                Case "Guest"
                    For Each ListItem In ListViewPlayer.CheckedItems
                        XmlRpcClient.AsyncRequest("RemoveGuest", New Object() {ListItem.Text}, Nothing)
                    Next
                    XmlRpcClient.AsyncRequest("SaveGuestList", New Object() {"guestlist.txt"}, Nothing)
                Case "Ignore"
                    For Each ListItem In ListViewPlayer.CheckedItems
                        XmlRpcClient.AsyncRequest("UnIgnore", New Object() {ListItem.Text}, Nothing)
                    Next
            End Select
            ShowList()
        Else
            MessageBox.Show("Please select at least one player in the player list.", "No player selected", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' TxtLogin's text is sent as it is, with no check for an empty or duplicate login. The box is
    ''' then cleared and the list refreshed. This handler has no Try, unlike Clear.
    ''' </summary>
    Private Sub CmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAdd.Click
        Select Case (Mode)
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
        TxtLogin.Text = ""
        ShowList()
    End Sub

    ''' <summary>
    ''' Makes a blocking request and returns the first reply parameter as text.
    ''' </summary>
    Private Function GameDataDirectory() As String

        Dim vGbxCall As GbxCall
        vGbxCall = XmlRpcClient.Request("GameDataDirectory", New Object() {})

        GameDataDirectory = vGbxCall.Params.Item(0).ToString
    End Function

    ''' <summary>
    ''' Request blocks until the server replies. The first reply parameter is read as an ArrayList
    ''' whose entries are looked up by field name. If the reply has another shape, or an entry lacks
    ''' a field, the read throws and the error is rethrown.
    ''' </summary>
    Private Function GetBanList(ByVal MaxCount As Integer, ByVal FirstIndex As Integer) As SPlayerInfoBanned()
        Dim vGbxCall As GbxCall
        Dim colData As ArrayList
        Dim result As SPlayerInfoBanned()
        Dim index As Integer

        Try
            vGbxCall = XmlRpcClient.Request("GetBanList", New Object() {MaxCount, FirstIndex})
            colData = vGbxCall.Params.Item(0)
            ' The upper bound is Count - 1. Three entries give ReDim result(2), filled at indices
            ' 0 to 2. An empty reply gives ReDim result(-1), a zero-length array, so ShowList adds
            ' no rows.
            ReDim result(colData.Count - 1)
            For index = 0 To colData.Count - 1
                result(index).ClientName = colData.Item(index)("ClientName").ToString
                result(index).IPAddress = colData.Item(index)("IPAddress").ToString
                result(index).Login = colData.Item(index)("Login").ToString
            Next
            GetBanList = result
        Catch
            ' Any failure in the request or in reading a field goes on to ShowList's error box.
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Works the same way as GetBanList, but reads only each entry's Login.
    ''' </summary>
    Private Function GetBlackList(ByVal MaxCount As Integer, ByVal FirstIndex As Integer) As SPlayerInfoBlack()
        Dim vGbxCall As GbxCall
        Dim colData As ArrayList
        Dim result As SPlayerInfoBlack()
        Dim index As Integer

        Try
            vGbxCall = XmlRpcClient.Request("GetBlackList", New Object() {MaxCount, FirstIndex})
            colData = vGbxCall.Params.Item(0)
            ' As in GetBanList, an empty reply leaves a zero-length array.
            ReDim result(colData.Count - 1)
            For index = 0 To colData.Count - 1
                result(index).Login = colData.Item(index)("Login").ToString
            Next
            GetBlackList = result
        Catch
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Uses the same reply handling as GetBlackList, with the guest request.
    ''' </summary>
    Private Function GetGuestList(ByVal MaxCount As Integer, ByVal FirstIndex As Integer) As SPlayerInfoBlack()
        Dim vGbxCall As GbxCall
        Dim colData As ArrayList
        Dim result As SPlayerInfoBlack()
        Dim index As Integer

        Try
            vGbxCall = XmlRpcClient.Request("GetGuestList", New Object() {MaxCount, FirstIndex})
            colData = vGbxCall.Params.Item(0)
            ReDim result(colData.Count - 1)
            For index = 0 To colData.Count - 1
                result(index).Login = colData.Item(index)("Login").ToString
            Next
            GetGuestList = result
        Catch
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Uses the same reply handling as GetBlackList, with the ignore request.
    ''' </summary>
    Private Function GetIgnoreList(ByVal MaxCount As Integer, ByVal FirstIndex As Integer) As SPlayerInfoBlack()
        Dim vGbxCall As GbxCall
        Dim colData As ArrayList
        Dim result As SPlayerInfoBlack()
        Dim index As Integer

        Try
            vGbxCall = XmlRpcClient.Request("GetIgnoreList", New Object() {MaxCount, FirstIndex})
            colData = vGbxCall.Params.Item(0)
            ReDim result(colData.Count - 1)
            For index = 0 To colData.Count - 1
                result(index).Login = colData.Item(index)("Login").ToString
            Next
            GetIgnoreList = result
        Catch
            Throw
        End Try

    End Function

    ''' <summary>
    ''' This and the three helpers below each send one request with the login as its only parameter
    ''' and Nothing as the callback, so the form never sees the server's answer.
    ''' </summary>
    Private Sub AddGuest(ByVal Login As String)
        XmlRpcClient.AsyncRequest("AddGuest", New Object() {Login}, Nothing)
    End Sub 'AddGuest


    Private Sub Ban(ByVal Login As String)
        XmlRpcClient.AsyncRequest("Ban", New Object() {Login}, Nothing)
    End Sub 'Ban


    Private Sub BlackList(ByVal Login As String)
        XmlRpcClient.AsyncRequest("BlackList", New Object() {Login}, Nothing)
    End Sub 'BlackList

    Private Sub Ignore(ByVal Login As String)
        XmlRpcClient.AsyncRequest("Ignore", New Object() {Login}, Nothing)
    End Sub 'Ignore


End Class
