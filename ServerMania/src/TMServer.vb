' TMServer holds one server entry's settings and keeps them in an XML server list file, where each
' server is a server element found by its id attribute. The constructor that takes an id and a
' path fills in defaults, then loads that server's values. Load and Save first run CheckStructure,
' which adds any child elements the server's type expects but lacks. Add appends a new server
' element with the next id, and Delete removes one along with its per-server cfg file. Each method
' reopens and rewrites the file itself, and save errors are routed to a dialog that offers to
' reset the file's attributes.
Imports System.IO
Imports System.Xml
Imports System.Xml.XPath
Imports System.Windows.Forms

''' <summary>
''' Every method that touches disk first checks that XmlSource exists and silently does nothing
''' otherwise, so a missing list file leaves the object at its in-memory values.
''' </summary>
Public Class TMServer

    'Variables Usage
    Private _Id, _Name, _Process_Id, _Type As String
    Private _WorkingChallengePath As String
    Private _UseRandomMode As Boolean
    Private _IsInternetServer As Boolean
    Private _Location As String
    ''' <summary>
    ''' Replaced by Load with a TMConfigFile bound to the server's cfg file when one exists,
    ''' otherwise with an empty one.
    ''' </summary>
    Private _CfgFile As TMConfigFile
    Private _MatchSettingsFile As String
    Private _AutoLogin As Boolean
    Private _RemoteUrl As String
    Private _RemotePort As String

    Private _MessageColor As String
    Private _MessageColor2 As String
    Private _UseCustomWelcomeMessage As Boolean
    Private _CustomWelcomeMessage As String

    'Relay Server Specific Parameters
    Private _IsRelayServer As Boolean
    Private _RelayLogin As String
    Private _RelayPassword As String

    'Specific to FAST, should be in a specific class.... ?
    Private _FAST_pid As String

    ''' <summary>
    ''' Path of the XML server list that Load, Save, Add, Delete and CheckStructure all open; it
    ''' must be set before any of them is called.
    ''' </summary>
    Private _XmlSource As String
    ''' <summary>
    ''' Child element names that CheckStructure guarantees for a server whose type is Local; they
    ''' match the cases Load and Save handle and the elements Add writes for Local, so a new field
    ''' must be added in all four places.
    ''' </summary>
    Private Shared localServerNodeList() As String = New String() {"name", "type", "process_id", "working_challenge_path", "use_random_mode", "internet", "location", "matchsettings_file", "auto_login", "message_color", "message_color2", "use_custom_welcome_message", "custom_welcome_message", "fast_pid", "is_relay_server", "relay_login", "relay_password"}
    ''' <summary>
    ''' Used for every type other than Local, including an empty or missing type.
    ''' </summary>
    Private Shared remoteServerNodeList() As String = New String() {"name", "type", "remote_url", "remote_port", "message_color", "message_color2", "use_custom_welcome_message", "custom_welcome_message"}


    ' Properties
    Public Overloads Property Id() As String
        Get
            Return Me._Id
        End Get
        Set(ByVal Value As String)
            Me._Id = Value
        End Set
    End Property

    Public Overloads Property Name() As String
        Get
            Return Me._Name
        End Get
        Set(ByVal Value As String)
            Me._Name = Value
        End Set
    End Property

    Public Overloads Property Process_Id() As String
        Get
            Return Me._Process_Id
        End Get
        Set(ByVal Value As String)
            Me._Process_Id = Value
        End Set
    End Property

    Public Overloads Property Type() As String
        Get
            Return Me._Type
        End Get
        Set(ByVal Value As String)
            Me._Type = Value
        End Set
    End Property
    Public Overloads Property WorkingChallengePath() As String
        Get
            Return Me._WorkingChallengePath
        End Get
        Set(ByVal Value As String)
            Me._WorkingChallengePath = Value
        End Set
    End Property

    Public Overloads Property UseRandomMode() As Boolean
        Get
            Return Me._UseRandomMode
        End Get
        Set(ByVal Value As Boolean)
            Me._UseRandomMode = Value
        End Set
    End Property

    Public Overloads Property Location() As String
        Get
            Return Me._Location
        End Get
        Set(ByVal Value As String)
            Me._Location = Value
        End Set
    End Property

    Public Overloads Property CfgFile() As TMConfigFile
        Get
            Return Me._CfgFile
        End Get
        Set(ByVal Value As TMConfigFile)
            Me._CfgFile = Value
        End Set
    End Property

    Public Overloads Property MatchSettingsFile() As String
        Get
            Return Me._MatchSettingsFile
        End Get
        Set(ByVal Value As String)
            Me._MatchSettingsFile = Value
        End Set
    End Property

    Public Overloads Property IsInternetServer() As Boolean
        Get
            Return Me._IsInternetServer
        End Get
        Set(ByVal Value As Boolean)
            Me._IsInternetServer = Value
        End Set
    End Property

    Public Overloads Property AutoLogin() As Boolean
        Get
            Return Me._AutoLogin
        End Get
        Set(ByVal Value As Boolean)
            Me._AutoLogin = Value
        End Set
    End Property

    Public Overloads Property MessageColor() As String
        Get
            Return Me._MessageColor
        End Get
        Set(ByVal Value As String)
            Me._MessageColor = Value
        End Set
    End Property
    Public Overloads Property MessageColor2() As String
        Get
            Return Me._MessageColor2
        End Get
        Set(ByVal Value As String)
            Me._MessageColor2 = Value
        End Set
    End Property

    Public Overloads Property RemoteUrl() As String
        Get
            Return Me._RemoteUrl
        End Get
        Set(ByVal Value As String)
            Me._RemoteUrl = Value
        End Set
    End Property

    Public Overloads Property RemotePort() As String
        Get
            Return Me._RemotePort
        End Get
        Set(ByVal Value As String)
            Me._RemotePort = Value
        End Set
    End Property

    Public Overloads Property CustomWelcomeMessage() As String
        Get
            Return Me._CustomWelcomeMessage
        End Get
        Set(ByVal Value As String)
            Me._CustomWelcomeMessage = Value
        End Set
    End Property
    Public Overloads Property UseCustomWelcomeMessage() As Boolean
        Get
            Return Me._UseCustomWelcomeMessage
        End Get
        Set(ByVal Value As Boolean)
            Me._UseCustomWelcomeMessage = Value
        End Set
    End Property

    Public Overloads Property IsRelayServer() As Boolean
        Get
            Return Me._IsRelayServer
        End Get
        Set(ByVal Value As Boolean)
            Me._IsRelayServer = Value
        End Set
    End Property

    Public Overloads Property RelayLogin() As String
        Get
            Return Me._RelayLogin
        End Get
        Set(ByVal Value As String)
            Me._RelayLogin = Value
        End Set
    End Property

    Public Overloads Property RelayPassword() As String
        Get
            Return Me._RelayPassword
        End Get
        Set(ByVal Value As String)
            Me._RelayPassword = Value
        End Set
    End Property

    ''' <summary>
    ''' Holds "-1" after init; Load replaces it with the file's text, which may be empty.
    ''' </summary>
    Public Overloads Property FAST_pid() As String
        Get
            Return Me._FAST_pid
        End Get
        Set(ByVal Value As String)
            Me._FAST_pid = Value
        End Set
    End Property

    Public Overloads Property XmlSource() As String
        Get
            Return Me._XmlSource
        End Get
        Set(ByVal Value As String)
            Me._XmlSource = Value
        End Set
    End Property

    'Public Methods

#Region "Public Methods"
    ''' <summary>
    ''' Only applies defaults; no file is read until XmlSource and Id are set and Load is called.
    ''' </summary>
    Public Sub New()
        init()
    End Sub
    ''' <summary>
    ''' Id and XmlSource are set after init, because init clears both, and before Load, which needs
    ''' both to find the server element.
    ''' </summary>
    Public Sub New(ByVal Id As String, ByVal XmlSource As String)
        init()
        Me.Id = Id
        Me.XmlSource = XmlSource
        Load()
    End Sub

    ''' <summary>
    ''' Resets every field, so calling it on a loaded object discards its values, including the
    ''' current CfgFile.
    ''' </summary>
    Public Sub init()
        Me.Id = ""
        Me.Name = My.Computer.Name + " ServerMania Server"
        Me.Process_Id = ""
        Me.Type = ""
        Me.WorkingChallengePath = ""
        Me.UseRandomMode = False
        ' True here matches the fallback Load uses when the internet element holds anything but
        ' True or False.
        Me.IsInternetServer = True
        Me.Location = ""
        Me.CfgFile = New TMConfigFile
        Me.MatchSettingsFile = ""
        Me.AutoLogin = True
        Me.RemoteUrl = ""
        Me.RemotePort = ""
        ' Default colour strings are written as they are into new entries by Add and are only
        ' replaced by Load when the element exists.
        Me.MessageColor = "$F00"
        Me.MessageColor2 = "$FFF"
        Me.UseCustomWelcomeMessage = False
        Me.CustomWelcomeMessage = ""
        Me.IsRelayServer = False
        Me.RelayLogin = ""
        Me.RelayPassword = ""
        ' "-1" is only the in-memory default; a fast_pid element added empty by CheckStructure
        ' loads as an empty string instead.
        Me.FAST_pid = "-1"
        Me.XmlSource = ""
    End Sub
    ''' <summary>
    ''' Brings the stored server element into line with its type's field list so that Load and Save
    ''' find every element they look for.
    ''' </summary>
    Public Sub CheckStructure()
        'Check if structure is ok, add missing nodes based on type
        Dim modifications As Boolean = False
        If File.Exists(XmlSource) Then
            Dim XmlDoc As New XmlDocument
            ' With no resolver, loading the file does not fetch external resources such as DTDs.
            XmlDoc.XmlResolver = Nothing
            XmlDoc.Load(XmlSource)
            Dim XmlNav As XPathNavigator = XmlDoc.CreateNavigator()
            ' Only the first server whose id attribute equals Id is checked; other servers with
            ' the same id are left alone.
            Dim XpathNodeIter As XPathNodeIterator = XmlNav.Select(XmlNav.Compile("//server[@id='" & Id & "']"))
            If XpathNodeIter.Count > 0 Then
                Dim refArray() As String
                XpathNodeIter.MoveNext()
                ' If there is no type child, the navigator stays on the server element and its
                ' Value is the text of the whole element, so such a server gets the remote list
                ' unless that text is exactly Local.
                XpathNodeIter.Current.MoveToChild("type", "")
                If XpathNodeIter.Current.Value = "Local" Then
                    refArray = localServerNodeList
                Else
                    refArray = remoteServerNodeList
                End If
                ' Go back up to the server element if the type element was found, so the loop
                ' below looks up the server's children.
                If XpathNodeIter.Current.Name = "type" Then XpathNodeIter.Current.MoveToParent()
                For Each node As String In refArray
                    ' A successful MoveToChild moves onto the child, so the Else branch steps back
                    ' up before the next name; a failed one leaves the navigator on the server
                    ' element, where the empty element is appended. For example, a Local server
                    ' without fast_pid gains an empty fast_pid element, and Load then sets
                    ' FAST_pid to "" rather than "-1".
                    If Not XpathNodeIter.Current.MoveToChild(node, "") Then
                        XpathNodeIter.Current.AppendChildElement("", node, "", "")
                        modifications = True
                    Else
                        XpathNodeIter.Current.MoveToParent()
                    End If
                Next
                ' The file is rewritten only when at least one element was appended.
                If modifications Then
                    Try
                        XmlDoc.Save(XmlSource)
                    Catch ex As Exception
                        HandleAccessException(ex.Message)
                    End Try
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Copies the matching server's child element texts into the properties, then binds CfgFile to
    ''' the server's cfg file.
    ''' </summary>
    Public Sub Load()
        If File.Exists(XmlSource) Then
            ' CheckStructure runs and may save first, so the document loaded below already holds
            ' any added elements, whose empty text overrides string defaults set by init.
            CheckStructure()
            Dim XmlDoc As New XmlDocument
            XmlDoc.XmlResolver = Nothing
            XmlDoc.Load(XmlSource)
            Dim ServerNodeList As XmlNodeList = XmlDoc.SelectNodes("//server[@id='" & Id & "']")
            ' With no matching server, every property keeps its current value and CfgFile is not
            ' replaced.
            If ServerNodeList.Count > 0 Then
                Dim ServerNode As XmlNode
                ' Children whose names are not listed below are ignored, so extra elements in the
                ' file are kept but never read.
                For Each ServerNode In ServerNodeList(0).ChildNodes
                    Select Case (ServerNode.Name)
                        Case "name"
                            Name = ServerNode.InnerText
                        Case "process_id"
                            Process_Id = ServerNode.InnerText
                        Case "working_challenge_path"
                            WorkingChallengePath = ServerNode.InnerText
                        Case "use_random_mode"
                            ' Any text other than exactly False or True, including the empty text
                            ' of a newly added element, falls back to False, so CBool only ever
                            ' sees those two strings.
                            If ServerNode.InnerText <> "False" And ServerNode.InnerText <> "True" Then
                                UseRandomMode = False
                            Else
                                UseRandomMode = CBool(ServerNode.InnerText)
                            End If
                        Case "type"
                            Type = ServerNode.InnerText
                        Case "internet"
                            ' Unlike the other flags, an unreadable internet value falls back to
                            ' True, matching the default set by init.
                            If ServerNode.InnerText <> "False" And ServerNode.InnerText <> "True" Then
                                IsInternetServer = True
                            Else
                                IsInternetServer = CBool(ServerNode.InnerText)
                            End If
                        Case "location"
                            Location = ServerNode.InnerText
                        Case "matchsettings_file"
                            MatchSettingsFile = ServerNode.InnerText
                        Case "auto_login"
                            ' An unreadable auto_login value also falls back to True.
                            If ServerNode.InnerText <> "False" And ServerNode.InnerText <> "True" Then
                                AutoLogin = True
                            Else
                                AutoLogin = CBool(ServerNode.InnerText)
                            End If
                        Case "remote_url"
                            RemoteUrl = ServerNode.InnerText
                        Case "remote_port"
                            RemotePort = ServerNode.InnerText
                        Case "message_color"
                            MessageColor = ServerNode.InnerText
                        Case "message_color2"
                            MessageColor2 = ServerNode.InnerText
                        Case "use_custom_welcome_message"
                            ' An unreadable value falls back to False, which keeps the custom
                            ' welcome message turned off.
                            If ServerNode.InnerText <> "False" And ServerNode.InnerText <> "True" Then
                                UseCustomWelcomeMessage = False
                            Else
                                UseCustomWelcomeMessage = CBool(ServerNode.InnerText)
                            End If
                        Case "custom_welcome_message"
                            CustomWelcomeMessage = ServerNode.InnerText
                        Case "fast_pid"
                            FAST_pid = ServerNode.InnerText
                        Case "is_relay_server"
                            ' An unreadable value falls back to False, so the entry is not treated
                            ' as a relay server.
                            If ServerNode.InnerText <> "False" And ServerNode.InnerText <> "True" Then
                                IsRelayServer = False
                            Else
                                IsRelayServer = CBool(ServerNode.InnerText)
                            End If
                        Case "relay_login"
                            RelayLogin = ServerNode.InnerText
                        Case "relay_password"
                            RelayPassword = ServerNode.InnerText
                    End Select
                Next
                'Check for cfg file, if file found, update CfgFile Node
                If File.Exists(Location & "\UserData\Config\SM_serv_" & Id & ".cfg") Then
                    CfgFile = New TMConfigFile(Location & "\UserData\Config\SM_serv_" & Id & ".cfg")
                Else
                    CfgFile = New TMConfigFile
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Writes the properties back into the matching server's existing child elements, then saves
    ''' the per-server cfg file and the XML document.
    ''' </summary>
    Public Sub Save()
        If File.Exists(XmlSource) Then
            ' Only elements present after CheckStructure are written, so a field outside the
            ' type's list, such as remote_url on a Local server, is not stored unless its element
            ' is already there.
            CheckStructure()
            Dim XmlDoc As New XmlDocument
            XmlDoc.XmlResolver = Nothing
            XmlDoc.Load(XmlSource)
            Dim ServerNodeList As XmlNodeList = XmlDoc.SelectNodes("//server[@id='" & Id & "']")
            If ServerNodeList.Count > 0 Then
                Dim ServerNode As XmlNode
                For Each ServerNode In ServerNodeList(0).ChildNodes
                    Select Case (ServerNode.Name)
                        Case "name"
                            ServerNode.InnerText = Name
                        Case "process_id"
                            ServerNode.InnerText = Process_Id
                        Case "working_challenge_path"
                            ServerNode.InnerText = WorkingChallengePath
                        Case "use_random_mode"
                            ' CStr on a Boolean gives True or False, the exact strings Load
                            ' accepts.
                            ServerNode.InnerText = CStr(UseRandomMode)
                        Case "type"
                            ServerNode.InnerText = Type
                        Case "internet"
                            ServerNode.InnerText = CStr(IsInternetServer)
                        Case "location"
                            ServerNode.InnerText = Location
                        Case "matchsettings_file"
                            ServerNode.InnerText = MatchSettingsFile
                        Case "auto_login"
                            ServerNode.InnerText = CStr(AutoLogin)
                        Case "remote_url"
                            ServerNode.InnerText = RemoteUrl
                        Case "remote_port"
                            ServerNode.InnerText = RemotePort
                        Case "message_color"
                            ServerNode.InnerText = MessageColor
                        Case "message_color2"
                            ServerNode.InnerText = MessageColor2
                        Case "use_custom_welcome_message"
                            ServerNode.InnerText = CStr(UseCustomWelcomeMessage)
                        Case "custom_welcome_message"
                            ServerNode.InnerText = CustomWelcomeMessage
                        Case "fast_pid"
                            ServerNode.InnerText = FAST_pid
                        Case "is_relay_server"
                            ServerNode.InnerText = CStr(IsRelayServer)
                        Case "relay_login"
                            ServerNode.InnerText = RelayLogin
                        Case "relay_password"
                            ServerNode.InnerText = RelayPassword
                    End Select
                Next
                'Check for cfg file, if file found, update CfgFile Node
                If File.Exists(Location & "\UserData\Config\SM_serv_" & Id & ".cfg") Then
                    CfgFile.FileName = Location & "\UserData\Config\SM_serv_" & Id & ".cfg"
                    CfgFile.Save()
                End If
            End If
            ' The document is saved even when no server matched. Only access-denied errors are
            ' caught here, and any other exception reaches the caller.
            Try
                XmlDoc.Save(XmlSource)
            Catch ex As UnauthorizedAccessException
                HandleAccessException(ex.Message)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Creates a new server element from the current properties and assigns Id itself, overwriting
    ''' any Id the caller set.
    ''' </summary>
    Public Sub Add()
        If File.Exists(XmlSource) Then
            Dim XmlDoc As New XmlDocument
            XmlDoc.XmlResolver = Nothing
            XmlDoc.Load(XmlSource)
            Dim Nav As XPathNavigator = XmlDoc.CreateNavigator()
            'Check if there are already some servers
            Dim myIter As XPathNodeIterator = Nav.Select(Nav.Compile("//server"))
            ' With no servers yet, the new entry gets id 1 and is appended to the first
            ' server_list element, then the navigator moves onto its first child to fill it in.
            If myIter.Count = 0 Then
                Me.Id = "1"
                myIter = Nav.Select(Nav.Compile("//server_list"))
                myIter.MoveNext()
                myIter.Current.AppendChildElement("", "server", "", "")
                myIter.Current.MoveToFirstChild()
            Else
                ' Stepping through all matches leaves the iterator on the last server in document
                ' order. Its id plus one becomes the new id, so if the last id is 4 the new one is
                ' 5, whatever ids appear earlier.
                For i As Integer = 0 To myIter.Count - 1
                    myIter.MoveNext()
                Next
                Me.Id = (CInt(myIter.Current.GetAttribute("id", "")) + 1).ToString
                ' The new server is placed right after the last one, and MoveToNext moves the
                ' navigator onto it before attributes and children are added.
                myIter.Current.InsertElementAfter("", "server", "", "")
                myIter.Current.MoveToNext(XPathNodeType.Element)
            End If
            ' The children are written in the same order and with the same names as the type's
            ' list, so a later CheckStructure finds nothing to add.
            myIter.Current.CreateAttribute("", "id", "", Me.Id)
            myIter.Current.AppendChildElement("", "name", "", Me.Name)
            myIter.Current.AppendChildElement("", "type", "", Me.Type)
            If Type = "Local" Then
                myIter.Current.AppendChildElement("", "process_id", "", Process_Id)
                myIter.Current.AppendChildElement("", "working_challenge_path", "", WorkingChallengePath)
                myIter.Current.AppendChildElement("", "use_random_mode", "", CStr(UseRandomMode))
                myIter.Current.AppendChildElement("", "internet", "", CStr(IsInternetServer))
                myIter.Current.AppendChildElement("", "location", "", Location)
                myIter.Current.AppendChildElement("", "matchsettings_file", "", MatchSettingsFile)
                myIter.Current.AppendChildElement("", "auto_login", "", CStr(AutoLogin))
                myIter.Current.AppendChildElement("", "message_color", "", MessageColor)
                myIter.Current.AppendChildElement("", "message_color2", "", MessageColor2)
                myIter.Current.AppendChildElement("", "use_custom_welcome_message", "", CStr(UseCustomWelcomeMessage))
                myIter.Current.AppendChildElement("", "custom_welcome_message", "", CustomWelcomeMessage)
                myIter.Current.AppendChildElement("", "fast_pid", "", FAST_pid)
                myIter.Current.AppendChildElement("", "is_relay_server", "", CStr(IsRelayServer))
                myIter.Current.AppendChildElement("", "relay_login", "", RelayLogin)
                myIter.Current.AppendChildElement("", "relay_password", "", RelayPassword)
            Else
                ' Types other than Local get only the remote fields plus colours and welcome
                ' message, matching remoteServerNodeList.
                myIter.Current.AppendChildElement("", "remote_url", "", RemoteUrl)
                myIter.Current.AppendChildElement("", "remote_port", "", RemotePort)
                myIter.Current.AppendChildElement("", "message_color", "", MessageColor)
                myIter.Current.AppendChildElement("", "message_color2", "", MessageColor2)
                myIter.Current.AppendChildElement("", "use_custom_welcome_message", "", CStr(UseCustomWelcomeMessage))
                myIter.Current.AppendChildElement("", "custom_welcome_message", "", CustomWelcomeMessage)
            End If
            Try
                XmlDoc.Save(XmlSource)
            Catch ex As Exception
                HandleAccessException(ex.Message)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Removes the first server element whose id matches, and deletes that server's cfg file under
    ''' Location.
    ''' </summary>
    Public Sub Delete()
        If File.Exists(XmlSource) Then
            Dim XmlDoc As New XmlDocument
            XmlDoc.XmlResolver = Nothing
            XmlDoc.Load(XmlSource)
            Dim Nav As XPathNavigator = XmlDoc.CreateNavigator()
            Dim myIter As XPathNodeIterator = Nav.Select(Nav.Compile("//server[@id='" & Id & "']"))
            If myIter.Count > 0 Then
                myIter.MoveNext()
                myIter.Current.DeleteSelf()
                ' The cfg file is deleted before the XML is saved, so if the save fails the file
                ' is already gone while the entry remains.
                If File.Exists(Location & "\UserData\Config\SM_serv_" & Id & ".cfg") Then
                    File.Delete(Location & "\UserData\Config\SM_serv_" & Id & ".cfg")
                End If
                Try
                    XmlDoc.Save(XmlSource)
                Catch ex As Exception
                    HandleAccessException(ex.Message)
                End Try
            End If
        End If
    End Sub
#End Region

#Region "Private Methods"
    ''' <summary>
    ''' Shows the error and, if the user answers Yes, clears the list file's attributes, which
    ''' removes a read-only flag. The failed save is not retried here, so the changes reach the file
    ''' only through a later call.
    ''' </summary>
    Private Sub HandleAccessException(ByVal msg As String)
        Dim resDialog As DialogResult = MessageBox.Show("Error : " & msg & Environment.NewLine & "Would you like to force back file access to normal ?", "Error while saving server list file", MessageBoxButtons.YesNo, MessageBoxIcon.Error)
        If resDialog = DialogResult.Yes Then
            Try
                File.SetAttributes(XmlSource, FileAttributes.Normal)
            Catch ex As Exception
                MessageBox.Show("Error : " & ex.Message, "Error :", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub
#End Region
End Class
