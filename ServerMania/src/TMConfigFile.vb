Imports System.IO
Imports System.Reflection
Imports System.Xml

''' <summary>
''' The game's dedicated-server config file: a dedicated element holding authorization_levels,
''' masterserver_account, server_options and system_config. Load reads the fields from the file at
''' FileName, and Save writes them back into it, keeping every other element as it is.
''' </summary>
Public Class TMConfigFile

    ''' <summary>
    ''' Stays empty until the path constructor or a caller sets it. Load and Save both use it as the
    ''' file path.
    ''' </summary>
    Public FileName As String = ""
    ''' <summary>The password of each authorization level, by level name (SuperAdmin, Admin, User).</summary>
    Public Authorization_Password As New Hashtable

    Public Server_Name, Login, Password, Validation_Key As String
    Public ServerPort, P2Pport, XmlRpcPort, ClientPort, ForceIPAddress, BindIPAddress, P2P_Cache_Size As String
    Public ConnectionUploadRate, ConnectionDownloadRate, ProxyLogin, ProxyPassword As String
    Public BlackListURL, BlackListFileName, GuestListFileName, PackMask As String
    Public Max_Players, Max_Spectators, Ladder_ServerLimit_Min, Ladder_ServerLimit_Max As String
    ''' <summary>
    ''' These four are the only Boolean fields. Load parses them from text, and Save writes them
    ''' back with ToString as True or False.
    ''' </summary>
    Public AllowRemote, UseNATUpNp, UseProxy, Allow_Spectator_Relays As Boolean

    ''' <summary>Each field and the element that holds it, below the dedicated element.</summary>
    Private Shared ReadOnly fieldPaths As String(,) = {
        {"Login", "masterserver_account/login"},
        {"Validation_Key", "masterserver_account/validation_key"},
        {"Password", "masterserver_account/password"},
        {"Server_Name", "server_options/name"},
        {"Max_Players", "server_options/max_players"},
        {"Max_Spectators", "server_options/max_spectators"},
        {"Ladder_ServerLimit_Min", "server_options/ladder_serverlimit_min"},
        {"Ladder_ServerLimit_Max", "server_options/ladder_serverlimit_max"},
        {"ConnectionUploadRate", "system_config/connection_uploadrate"},
        {"ConnectionDownloadRate", "system_config/connection_downloadrate"},
        {"Allow_Spectator_Relays", "system_config/allow_spectator_relays"},
        {"P2P_Cache_Size", "system_config/p2p_cache_size"},
        {"ForceIPAddress", "system_config/force_ip_address"},
        {"ServerPort", "system_config/server_port"},
        {"P2Pport", "system_config/server_p2p_port"},
        {"ClientPort", "system_config/client_port"},
        {"BindIPAddress", "system_config/bind_ip_address"},
        {"UseNATUpNp", "system_config/use_nat_upnp"},
        {"XmlRpcPort", "system_config/xmlrpc_port"},
        {"AllowRemote", "system_config/xmlrpc_allowremote"},
        {"BlackListURL", "system_config/blacklist_url"},
        {"GuestListFileName", "system_config/guestlist_filename"},
        {"BlackListFileName", "system_config/blacklist_filename"},
        {"PackMask", "system_config/packmask"},
        {"UseProxy", "system_config/use_proxy"},
        {"ProxyLogin", "system_config/proxy_login"},
        {"ProxyPassword", "system_config/proxy_password"}}

    ''' <summary>
    ''' Leaves every field at its default. A caller sets FileName and then calls Load, or fills the
    ''' fields and calls Save.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Reads the file at once, so a missing or malformed file throws from the constructor.
    ''' </summary>
    Public Sub New(ByVal path As String)
        FileName = path
        Load()
    End Sub

    ''' <summary>Reads the file at FileName; a field whose element is missing keeps its value.</summary>
    Public Sub Load()
        Dim doc As New XmlDocument
        ' With no resolver, external DTDs and entities referenced by the file are not fetched.
        doc.XmlResolver = Nothing
        doc.Load(FileName)
        For i As Integer = 0 To fieldPaths.GetLength(0) - 1
            ' The path is built from the table, for example /dedicated/system_config/xmlrpc_port.
            Dim node As XmlNode = doc.SelectSingleNode("/dedicated/" & fieldPaths(i, 1))
            ' A missing element leaves the field unchanged, so calling Load again does not reset
            ' values the file lacks.
            If node Is Nothing Then Continue For
            ' GetField looks the field up by name, so each name in the table's first column must
            ' match a public field of this class exactly.
            Dim field As FieldInfo = GetType(TMConfigFile).GetField(fieldPaths(i, 0))
            If field.FieldType Is GetType(Boolean) Then
                ' 1, true and TRUE, with any surrounding spaces, give True. Anything else, such as
                ' 0, yes or an empty element, gives False. Because of this, Save's True and False
                ' read back the same.
                field.SetValue(Me, node.InnerText.Trim = "1" OrElse node.InnerText.Trim.ToLower = "true")
            Else
                ' Text values are kept untrimmed, exactly as they appear in the element.
                field.SetValue(Me, node.InnerText)
            End If
        Next
        ' Passwords are rebuilt from scratch. Levels lacking a name or password child are skipped,
        ' and with duplicate names the last one wins.
        Authorization_Password.Clear()
        For Each level As XmlNode In doc.SelectNodes("/dedicated/authorization_levels/level")
            If level("name") IsNot Nothing AndAlso level("password") IsNot Nothing Then
                Authorization_Password(level("name").InnerText) = level("password").InnerText
            End If
        Next
    End Sub

    ''' <summary>Writes the fields into the file at FileName, adding any element it lacks.</summary>
    Public Sub Save()
        Dim doc As New XmlDocument
        doc.XmlResolver = Nothing
        ' Loading an existing file first is what keeps every element this class doesn't map.
        ' Without a file, the document starts as a bare dedicated element.
        If File.Exists(FileName) Then
            doc.Load(FileName)
        Else
            doc.AppendChild(doc.CreateElement("dedicated"))
        End If
        For i As Integer = 0 To fieldPaths.GetLength(0) - 1
            Dim value As Object = GetType(TMConfigFile).GetField(fieldPaths(i, 0)).GetValue(Me)
            ' A field that is Nothing writes an empty element. GetElement creates any missing
            ' parent, such as server_options.
            GetElement(doc.DocumentElement, fieldPaths(i, 1)).InnerText = If(value Is Nothing, "", value.ToString)
        Next
        Dim levels As XmlElement = GetElement(doc.DocumentElement, "authorization_levels")
        For Each levelName As String In Authorization_Password.Keys
            ' Finds a level by the text of its name child, for example level[name='Admin']. Levels
            ' that are not in the Hashtable stay in the file untouched.
            Dim level As XmlNode = levels.SelectSingleNode("level[name='" & levelName & "']")
            If level Is Nothing Then
                ' A new level gets its name child first and its password child after it.
                level = levels.AppendChild(doc.CreateElement("level"))
                GetElement(level, "name").InnerText = levelName
            End If
            GetElement(level, "password").InnerText = CStr(Authorization_Password(levelName))
        Next
        ' Overwrites the file at FileName, creating it if it doesn't exist.
        doc.Save(FileName)
    End Sub

    ''' <summary>The element at a path of child names below parent, made where missing.</summary>
    Private Shared Function GetElement(ByVal parent As XmlNode, ByVal path As String) As XmlElement
        ' For example, system_config/xmlrpc_port takes the first system_config child, then its
        ' first xmlrpc_port child, creating each one that is missing.
        For Each name As String In path.Split("/"c)
            Dim child As XmlNode = parent(name)
            If child Is Nothing Then child = parent.AppendChild(parent.OwnerDocument.CreateElement(name))
            parent = child
        Next
        Return CType(parent, XmlElement)
    End Function

End Class
