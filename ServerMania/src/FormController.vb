Imports System.Threading
Imports TMXmlRpcLib

''' <summary>
''' The window that controls one server: it connects to CurrentServer's XML-RPC port, logs in,
''' shows the server's maps and opens the player lists and the map import.
''' </summary>
Public Class FormController

    ''' <summary>
    ''' Must be set before the form is shown, because Load reads its Name, Type and connection
    ''' details before doing anything else.
    ''' </summary>
    Public Property CurrentServer() As TMServer
    Private client As XmlRpcClient
    ''' <summary>Set only once logged in, so a window that never connected saves no cache.</summary>
    Private challengeCache As ChallengeInfosCache

    Private ReadOnly Property CacheFile() As String
        Get
            ' This needs InitGlobalVars to have run first, since applicationReference is Nothing
            ' until then. The cache is kept in the settings folder, next to UserSettings.xml.
            Return applicationReference.UserSettingPath & "\ChallengeInfosCache.xml"
        End Get
    End Property

    Private Sub FormController_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackgroundImage = My.Resources.back_united
        Me.Icon = My.Resources.TM_logo_red
        For Each page As TabPage In Me.TabControl.TabPages
            page.BackgroundImage = My.Resources.back
        Next
        Me.Text = Application.ProductName & " - " & CurrentServer.Name

        ' The order matters: Login uses the client that Connect stores, and ShowChallengeList
        ' needs both the authenticated client and challengeCache.
        If Not Connect() Then
            MessageBox.Show("Could not connect to server", "Connection error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Closing from Load still raises FormClosed, which handles a client or challengeCache
            ' that is still Nothing. Return stops the remaining steps from running.
            Me.Close()
            Return
        End If
        If Not Login() Then
            Me.Close()
            Return
        End If
        challengeCache = New ChallengeInfosCache
        challengeCache.Load(CacheFile)
        ShowChallengeList()
    End Sub

    ''' <summary>
    ''' Connects as the launcher's test does, trying again for a few seconds while a server that was
    ''' just started comes up.
    ''' </summary>
    Private Function Connect() As Boolean
        Dim ip As String
        Dim port As Int32
        ' A local server is reached on loopback at its config's XML-RPC port, and a remote one at
        ' its stored address and port.
        If CurrentServer.Type = "Local" Then
            ip = "127.0.0.1"
            port = CInt(CurrentServer.CfgFile.XmlRpcPort)
        Else
            ' A host name is resolved to its first IPv4 address. A name that resolves to none
            ' leaves ip as Nothing.
            ip = If(IsIPAddress(CurrentServer.RemoteUrl), CurrentServer.RemoteUrl, GetIPaddresses(CurrentServer.RemoteUrl).Cast(Of String).FirstOrDefault())
            port = CInt(CurrentServer.RemotePort)
        End If
        ' Each failed attempt waits 500 ms, so about 20 attempts fit before the 10-second
        ' deadline. Success is judged only by the constructor not throwing.
        Dim deadline As DateTime = DateTime.Now.AddSeconds(10)
        Do
            Try
                client = New XmlRpcClient(ip, port)
                Return True
            Catch
                Thread.Sleep(500)
            End Try
        Loop While DateTime.Now < deadline
        Return False
    End Function

    ''' <summary>
    ''' A local server with auto login logs in as SuperAdmin with its config's password; otherwise
    ''' FormLogin asks for the level and password.
    ''' </summary>
    Private Function Login() As Boolean
        Dim level, password As String
        ' Auto login applies only to local servers, whose config file is at hand to read the
        ' SuperAdmin password from.
        If CurrentServer.Type = "Local" AndAlso CurrentServer.AutoLogin Then
            level = "SuperAdmin"
            password = CStr(CurrentServer.CfgFile.Authorization_Password("SuperAdmin"))
        Else
            Using loginForm As New FormLogin
                If loginForm.ShowDialog() <> DialogResult.OK Then
                    MessageBox.Show("Login cancelled", "Not logged in", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
                level = loginForm.Level
                password = loginForm.Password
            End Using
        End If
        Try
            ' A refused level or password surfaces as an exception from Request. It is turned into
            ' False, which makes Load close the form.
            client.Request("Authenticate", New Object() {level, password})
            Return True
        Catch ex As Exception
            MessageBox.Show("Login refused : " & ex.Message, "Not logged in", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    ''' <summary>Reads the server's map list; details of a map not cached yet are asked once.</summary>
    Private Sub ShowChallengeList()
        Try
            ListViewChallenges.Items.Clear()
            ' Asks for at most 1000 maps starting at index 0. Each entry is a Hashtable whose
            ' FileName serves as the cache key.
            For Each challenge As Hashtable In client.Request("GetChallengeList", New Object() {1000, 0}).Params(0)
                Dim fileName As String = challenge("FileName")
                ' Only maps missing from the cache cost a GetChallengeInfo call. The cache is
                ' loaded from and saved to CacheFile, so a map stays cached across sessions.
                If Not challengeCache.isChallengeCached(fileName) Then
                    Dim info As Hashtable = client.Request("GetChallengeInfo", New Object() {fileName}).Params(0)
                    challengeCache.addChallenge(fileName, New SChallengeInfo With {
                        .name = info("Name"), .uId = info("UId"), .fileName = info("FileName"), .author = info("Author"),
                        .environnement = info("Environnement"), .mood = info("Mood"), .bronzeTime = info("BronzeTime"),
                        .silverTime = info("SilverTime"), .goldTime = info("GoldTime"), .authorTime = info("AuthorTime"),
                        .copperPrice = info("CopperPrice"), .lapRace = info("LapRace")})
                End If
                Dim map As SChallengeInfo = challengeCache.getChallengeInfos(fileName)
                Dim item As New ListViewItem(map.name)
                item.SubItems.Add(map.author)
                item.SubItems.Add(map.environnement)
                ' GoldTime is in milliseconds, so 65430 is shown as 1:05.43.
                item.SubItems.Add(TimeSpan.FromMilliseconds(map.goldTime).ToString("m\:ss\.ff"))
                ListViewChallenges.Items.Add(item)
            Next
        Catch ex As Exception
            ' Any failure stops the loop, and the rows added before it stay in the list.
            MessageBox.Show("Map list error : " & ex.Message, "Map List Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub ShowPlayerList(ByVal mode As String)
        Using playerList As New FormPlayerList
            playerList.Mode = mode
            ' The dialog gets this form's already authenticated client. Only the dialog is
            ' disposed here; the client stays open until this form closes.
            playerList.XmlRpcClient = client
            playerList.ShowDialog()
        End Using
    End Sub

    Private Sub CmdBanList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdBanList.Click
        ShowPlayerList("Ban")
    End Sub

    Private Sub CmdBlackList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdBlackList.Click
        ShowPlayerList("Black")
    End Sub

    Private Sub CmdGuestList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdGuestList.Click
        ShowPlayerList("Guest")
    End Sub

    Private Sub CmdIgnoreList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdIgnoreList.Click
        ShowPlayerList("Ignore")
    End Sub

    Private Sub CmdImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdImport.Click
        Try
            backgroundPicture = My.Resources.back_united
            Using import As New FormImportChallenge
                import.XmlRpcClient = client
                ' The server's maps folder with any trailing separator removed, so
                ' C:\Server\UserData\Maps\ becomes C:\Server\UserData\Maps.
                import.DestPath = client.Request("GetMapsDirectory", New Object() {}).Params(0).ToString.TrimEnd("\"c, "/"c)
                import.ShowDialog()
            End Using
        Catch ex As Exception
            MessageBox.Show("Import error : " & ex.Message, "Import Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Runs once the import dialog closes, even after an error, so newly added maps appear and
        ' their details are fetched and cached.
        ShowChallengeList()
    End Sub

    Private Sub FormController_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' This also runs when Load closed the form early. In that case challengeCache, and after a
        ' failed connect also client, are still Nothing.
        If challengeCache IsNot Nothing Then challengeCache.Save(CacheFile)
        If client IsNot Nothing Then client.Dispose()
    End Sub

End Class
