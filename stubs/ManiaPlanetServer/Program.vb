' Stand-in for the game's dedicated server, which can't be had here. Started in a server folder
' as the launcher starts it (/dedicated_cfg=<file in UserData\Config> ...), it reads the config
' for the XML-RPC port and the level passwords, listens on 127.0.0.1 at that port and answers,
' over GBXRemote 2, the methods the server manager calls, from lists it keeps in memory.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports System.Xml

Module Program

    Private ReadOnly passwords As New Dictionary(Of String, String)
    Private ReadOnly lists As New Dictionary(Of String, List(Of String)) From {
        {"Ban", New List(Of String)}, {"Black", New List(Of String)}, {"Guest", New List(Of String)}, {"Ignore", New List(Of String)}}
    Private ReadOnly maps As New List(Of String)
    Private mapsDirectory As String

    Sub Main(ByVal args As String())
        Dim configName As String = "dedicated_cfg.txt"
        For Each arg As String In args
            If arg.StartsWith("/dedicated_cfg=") Then configName = arg.Substring("/dedicated_cfg=".Length)
        Next
        mapsDirectory = Path.Combine(Directory.GetCurrentDirectory(), "UserData", "Maps")
        Dim config As New XmlDocument
        config.Load(Path.Combine(Directory.GetCurrentDirectory(), "UserData", "Config", configName))
        For Each level As XmlNode In config.SelectNodes("/dedicated/authorization_levels/level")
            passwords(level("name").InnerText) = level("password").InnerText
        Next
        Dim port As Integer = CInt(config.SelectSingleNode("/dedicated/system_config/xmlrpc_port").InnerText)
        ' Binds only to loopback whatever xmlrpc_allowremote says, unlike the game's server, which
        ' accepts remote XML-RPC connections when that option is on.
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("Listening for XML-RPC on 127.0.0.1:" & port)
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Dim worker As New Thread(Sub() Serve(client)) With {.IsBackground = True}
            worker.Start()
        Loop
    End Sub

    Private Sub Serve(ByVal client As TcpClient)
        Using client
            Dim stream As NetworkStream = client.GetStream()
            Dim authenticated As Boolean = False
            Try
                WriteHeader(stream)
                Do
                    Dim request As GbxCall = ReadMessage(stream)
                    Dim answer As String
                    Try
                        If request.MethodName <> "Authenticate" AndAlso Not authenticated Then Throw New ArgumentException("Permission denied.")
                        SyncLock lists
                            answer = BuildResponse(Respond(request.MethodName, request.Params))
                        End SyncLock
                        If request.MethodName = "Authenticate" Then authenticated = True
                    Catch ex As Exception
                        answer = BuildFault(-1000, ex.Message)
                    End Try
                    WriteMessage(stream, request.Handle, answer)
                Loop
            Catch ex As IOException
            End Try
        End Using
    End Sub

    ''' <summary>The answer to one call; an exception becomes a fault with its message.</summary>
    Private Function Respond(ByVal method As String, ByVal params As ArrayList) As Object
        Select Case method
            Case "Authenticate"
                If Not passwords.ContainsKey(CStr(params(0))) OrElse passwords(CStr(params(0))) <> CStr(params(1)) Then Throw New ArgumentException("Password incorrect.")
                Return True
            Case "GetBanList", "GetBlackList", "GetGuestList", "GetIgnoreList"
                Dim kind As String = method.Substring(3, method.Length - 7)
                Dim entries As New ArrayList
                For Each login As String In lists(kind).Skip(CInt(params(1))).Take(CInt(params(0)))
                    Dim entry As New Hashtable From {{"Login", login}}
                    If kind = "Ban" Then entry("ClientName") = login : entry("IPAddress") = ""
                    entries.Add(entry)
                Next
                Return entries
            Case "Ban", "BlackList", "AddGuest", "Ignore"
                Dim list As List(Of String) = lists(ListOf(method))
                If Not list.Contains(CStr(params(0))) Then list.Add(CStr(params(0)))
                Return True
            Case "UnBan", "UnBlackList", "RemoveGuest", "UnIgnore"
                If Not lists(ListOf(method)).Remove(CStr(params(0))) Then Throw New ArgumentException("Login unknown.")
                Return True
            Case "CleanBanList", "CleanBlackList", "CleanGuestList", "CleanIgnoreList"
                lists(method.Substring(5, method.Length - 9)).Clear()
                Return True
            Case "SaveBlackList", "SaveGuestList"
                Dim file As String = Path.Combine(Directory.GetCurrentDirectory(), "UserData", "Config", CStr(params(0)))
                Dim lines As IEnumerable(Of String) = lists(method.Substring(4, method.Length - 8)).Select(Function(login) "  <player><login>" & Global.System.Security.SecurityElement.Escape(login) & "</login></player>")
                IO.File.WriteAllLines(file, {"<?xml version=""1.0"" encoding=""utf-8"" ?>", "<" & method.Substring(4).ToLower & ">"}.Concat(lines).Concat({"</" & method.Substring(4).ToLower & ">"}))
                Return True
            Case "AddChallengeList"
                Dim added As Integer = 0
                For Each name As String In CType(params(0), ArrayList)
                    Dim file As String = MapPath(name)
                    If file.StartsWith(mapsDirectory) AndAlso IO.File.Exists(file) AndAlso Not maps.Contains(file) Then maps.Add(file) : added += 1
                Next
                Return added
            Case "GetChallengeList"
                Return New ArrayList(maps.Skip(CInt(params(1))).Take(CInt(params(0))).Select(Function(file) Info(file)).ToList())
            Case "GetChallengeInfo"
                Dim file As String = MapPath(CStr(params(0)))
                If Not maps.Contains(file) Then Throw New ArgumentException("Challenge not found.")
                Return Info(file)
            Case "GetMapsDirectory"
                Return mapsDirectory & Path.DirectorySeparatorChar
            Case "GameDataDirectory"
                Return Path.Combine(Directory.GetCurrentDirectory(), "UserData") & Path.DirectorySeparatorChar
            Case Else
                Throw New ArgumentException("Method not found: " & method)
        End Select
    End Function

    ''' <summary>The list a player method works on: Ban, Black, Guest or Ignore.</summary>
    Private Function ListOf(ByVal method As String) As String
        Return lists.Keys.First(Function(kind) method.Contains(kind))
    End Function

    ''' <summary>A map file named as a full path or relative to the maps folder, with either separator.</summary>
    Private Function MapPath(ByVal name As String) As String
        name = name.Replace("\"c, Path.DirectorySeparatorChar)
        Return Path.GetFullPath(If(Path.IsPathRooted(name), name, Path.Combine(mapsDirectory, name)))
    End Function

    ''' <summary>What can be known of a map file without reading it: its name and file name.</summary>
    Private Function Info(ByVal file As String) As Hashtable
        Dim name As String = Path.GetFileName(file)
        If name.EndsWith(".Map.Gbx", StringComparison.OrdinalIgnoreCase) Then name = name.Substring(0, name.Length - 8)
        ' UId, Author, Environnement, Mood, the times, CopperPrice and LapRace are fixed empty,
        ' zero or False here, and Name is the file name. The game's server takes all of these from
        ' the map file.
        Return New Hashtable From {
            {"Name", name}, {"UId", ""}, {"FileName", file.Substring(mapsDirectory.Length + 1)}, {"Author", ""},
            {"Environnement", ""}, {"Mood", ""}, {"BronzeTime", 0}, {"SilverTime", 0}, {"GoldTime", 0},
            {"AuthorTime", 0}, {"CopperPrice", 0}, {"LapRace", False}}
    End Function

End Module
