' UserSetting holds ten user preferences, gives them defaults in the constructor, and reads or
' writes them as child elements of the first user_settings element in an XML file. Load and Save
' both call CheckStructure first, so any missing setting element is added to the file before it is
' read or written. Both do nothing when the file does not exist; in that case the properties keep
' their current values and no file is created. Elements not named in the code are left untouched.
Imports System.Xml
Imports System.IO
Imports System.Xml.XPath

Public Class UserSetting
    Public Property HideServerWindow() As Boolean
    Public Property UseBasicSkin() As Boolean
    Public Property KillServerOnClosing() As Boolean
    Public Property AnnounceTrack() As Boolean
    Public Property ExportRaceResult() As Boolean
    Public Property RaceResultDirectory() As String
    Public Property HideFASTWindow() As Boolean
    Public Property AutoStartFAST() As Boolean
    Public Property UpdateToBeta() As Boolean
    Public Property CheckForUpdate() As Boolean
    ''' <summary>
    ''' Element names that CheckStructure makes sure exist, appended in this order when missing.
    ''' They must match the Case labels in Load and Save, or a setting is added but never read or
    ''' written.
    ''' </summary>
    Dim settingList() As String = New String() {"HideServerWindow", _
                                                "UseBasicSkin", _
                                                "KillServerOnClosing", _
                                                "AnnounceTrack", _
                                                "ExportRaceResult", _
                                                "RaceResultDirectory", _
                                                "HideFASTWindow", _
                                                "AutoStartFAST", _
                                                "UpdateToBeta", _
                                                "CheckForUpdate"}
    ''' <summary>
    ''' Defaults set by the constructor. Load reuses them as fallbacks: False for most settings,
    ''' True for AnnounceTrack and CheckForUpdate.
    ''' </summary>
    Private Sub init()
        HideServerWindow = False
        UseBasicSkin = False
        KillServerOnClosing = False
        AnnounceTrack = True
        ExportRaceResult = False
        RaceResultDirectory = ""
        HideFASTWindow = False
        AutoStartFAST = False
        UpdateToBeta = False
        CheckForUpdate = True
    End Sub
    Public Sub New()
        init()
    End Sub
    ''' <summary>
    ''' Adds an empty element for each name in settingList that the first user_settings element
    ''' lacks, and writes the file only if something was added. For example, a file holding only
    ''' HideServerWindow and UseBasicSkin gets eight empty elements appended.
    ''' </summary>
    Private Sub CheckStructure(ByVal UserSettingFilePath As String)
        If File.Exists(UserSettingFilePath) Then

            Dim aDoc As New XmlDocument
            Dim nav As XPathNavigator
            Dim ni As XPathNodeIterator
            Dim aNodeAppended As Boolean = False

            ' External references in the document are not resolved during loading.
            aDoc.XmlResolver = Nothing
            aDoc.Load(UserSettingFilePath)
            nav = aDoc.CreateNavigator()
            ' The path matches user_settings at any depth, but only the first match is used after
            ' MoveNext. If there is no match, the file is left as it is.
            ni = nav.Select(nav.Compile("//user_settings"))

            If ni.Count > 0 Then
                ni.MoveNext()
                For Each Setting As String In settingList
                    ' A successful MoveToChild moves the navigator onto the child, so MoveToParent
                    ' below returns it to user_settings before the next name is checked. A failed
                    ' move leaves it in place, so the append lands under user_settings.
                    If Not ni.Current.MoveToChild(Setting, String.Empty) Then
                        ' The new element has empty text. Load treats that as invalid and uses the
                        ' default.
                        ni.Current.AppendChildElement(String.Empty, Setting, String.Empty, String.Empty)
                        aNodeAppended = True
                    Else
                        ni.Current.MoveToParent()
                    End If
                Next
                ' Saving only on change leaves a complete file unwritten.
                If aNodeAppended Then
                    aDoc.Save(UserSettingFilePath)
                End If
            End If
        End If
    End Sub
    Public Sub Load(ByVal UserSettingFilePath As String)

        If File.Exists(UserSettingFilePath) Then
            ' CheckStructure may rewrite the file, so the document is loaded only after it
            ' returns.
            CheckStructure(UserSettingFilePath)

            Dim aDoc As New XmlDocument
            Dim nl As XmlNodeList

            aDoc.XmlResolver = Nothing
            aDoc.Load(UserSettingFilePath)
            nl = aDoc.SelectNodes("//user_settings")

            If nl.Count > 0 Then
                ' Only the first user_settings element's children are read. If a name occurs
                ' twice, the later element's value wins.
                For Each n As XmlNode In nl.Item(0).ChildNodes
                    Select Case n.Name
                        Case "HideServerWindow"
                            ' Only the texts True and False are accepted. Anything else, including
                            ' the empty text from CheckStructure, gives the fallback.
                            If Not ((n.InnerText = "False") Or (n.InnerText = "True")) Then
                                HideServerWindow = False
                            Else
                                ' The accepted text is converted implicitly to a Boolean.
                                HideServerWindow = n.InnerText
                            End If
                        Case "UseBasicSkin"
                            If Not ((n.InnerText = "False") Or (n.InnerText = "True")) Then
                                UseBasicSkin = False
                            Else
                                UseBasicSkin = n.InnerText
                            End If
                        Case "KillServerOnClosing"
                            If Not ((n.InnerText = "False") Or (n.InnerText = "True")) Then
                                KillServerOnClosing = False
                            Else
                                KillServerOnClosing = n.InnerText
                            End If
                        Case "AnnounceTrack"
                            If Not ((n.InnerText = "False") Or (n.InnerText = "True")) Then
                                ' Like CheckForUpdate, this one falls back to its default, True.
                                AnnounceTrack = True
                            Else
                                AnnounceTrack = n.InnerText
                            End If
                        Case "ExportRaceResult"
                            If Not ((n.InnerText = "False") Or (n.InnerText = "True")) Then
                                ExportRaceResult = False
                            Else
                                ExportRaceResult = n.InnerText
                            End If
                        Case "RaceResultDirectory"
                            ' The directory is taken as written, with no check that it exists.
                            ' Empty text gives an empty path.
                            RaceResultDirectory = n.InnerText
                        Case "HideFASTWindow"
                            If Not ((n.InnerText = "False") Or (n.InnerText = "True")) Then
                                HideFASTWindow = False
                            Else
                                HideFASTWindow = n.InnerText
                            End If
                        Case "AutoStartFAST"
                            If Not ((n.InnerText = "False") Or (n.InnerText = "True")) Then
                                AutoStartFAST = False
                            Else
                                AutoStartFAST = n.InnerText
                            End If
                        Case "UpdateToBeta"
                            If Not ((n.InnerText = "False") Or (n.InnerText = "True")) Then
                                UpdateToBeta = False
                            Else
                                UpdateToBeta = n.InnerText
                            End If
                        Case "CheckForUpdate"
                            If Not ((n.InnerText = "False") Or (n.InnerText = "True")) Then
                                ' Like AnnounceTrack, this one falls back to its default, True.
                                CheckForUpdate = True
                            Else
                                CheckForUpdate = n.InnerText
                            End If
                    End Select
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Writes every property into its matching element, keeping the rest of the file, but only when
    ''' the file already exists.
    ''' </summary>
    Public Sub Save(ByVal UserSettingFilePath As String)
        If File.Exists(UserSettingFilePath) Then

            ' After this call each setting has an element, so the loop writes all ten whenever a
            ' user_settings element exists.
            CheckStructure(UserSettingFilePath)
            Dim aDoc As New XmlDocument
            Dim nl As XmlNodeList

            aDoc.XmlResolver = Nothing
            aDoc.Load(UserSettingFilePath)
            nl = aDoc.SelectNodes("//user_settings")

            If nl.Count > 0 Then
                For Each n As XmlNode In nl.Item(0).ChildNodes
                    Select Case n.Name
                        Case "HideServerWindow"
                            ' The Boolean becomes the text True or False, which are the only
                            ' values Load accepts.
                            n.InnerText = HideServerWindow
                        Case "UseBasicSkin"
                            n.InnerText = UseBasicSkin
                        Case "KillServerOnClosing"
                            n.InnerText = KillServerOnClosing
                        Case "AnnounceTrack"
                            n.InnerText = AnnounceTrack
                        Case "ExportRaceResult"
                            n.InnerText = ExportRaceResult
                        Case "RaceResultDirectory"
                            n.InnerText = RaceResultDirectory
                        Case "HideFASTWindow"
                            n.InnerText = HideFASTWindow
                        Case "AutoStartFAST"
                            n.InnerText = AutoStartFAST
                        Case "UpdateToBeta"
                            n.InnerText = UpdateToBeta
                        Case "CheckForUpdate"
                            n.InnerText = CheckForUpdate
                    End Select
                Next
            End If
            ' The document is saved even when no user_settings element was found. In that case its
            ' content is unchanged.
            aDoc.Save(UserSettingFilePath)
        End If
    End Sub
End Class
