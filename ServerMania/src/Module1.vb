Imports System.IO
Imports System.Net
Imports System.Net.NetworkInformation
Imports System.Net.Sockets

''' <summary>
''' Global values and helpers that the forms use unqualified. InitGlobalVars sets the first two
''' and must run before any form reads them.
''' </summary>
Module Module1

    Public applicationReference As ApplicationInfo
    Public userSettings As UserSetting
    Public backgroundPicture As Image
    Public ServerProcess As Process

    ''' <summary>Where the program is, its version and the folder of its settings files.</summary>
    Public Class ApplicationInfo
        Public ReadOnly Property Location() As String = My.Application.Info.DirectoryPath
        Public ReadOnly Property Version() As String = My.Application.Info.Version.ToString
        Public ReadOnly Property UserSettingPath() As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "ServerMania")
    End Class

    Public Sub InitGlobalVars()
        applicationReference = New ApplicationInfo
        Directory.CreateDirectory(applicationReference.UserSettingPath)
        userSettings = New UserSetting
        userSettings.Load(applicationReference.UserSettingPath & "\UserSettings.xml")
    End Sub

    Public Function IsConnected() As Boolean
        Return NetworkInterface.GetIsNetworkAvailable()
    End Function

    Public Function IsIPAddress(ByVal text As String) As Boolean
        Dim address As IPAddress = Nothing
        Return IPAddress.TryParse(text, address)
    End Function

    ''' <summary>The IPv4 addresses of a host name, as strings; none when it can't be resolved.</summary>
    Public Function GetIPaddresses(ByVal host As String) As ArrayList
        Dim list As New ArrayList
        Try
            For Each address As IPAddress In Dns.GetHostAddresses(host)
                If address.AddressFamily = AddressFamily.InterNetwork Then list.Add(address.ToString)
            Next
        Catch ex As SocketException
        End Try
        Return list
    End Function

    ''' <summary>The icon of the program in that folder, shown on the folder search buttons.</summary>
    Public Function GetIcon(ByVal folder As String) As Icon
        Return Icon.ExtractAssociatedIcon(Path.Combine(folder, My.Application.Info.AssemblyName & ".exe"))
    End Function

    ''' <summary>One hex digit for a colour channel: 255 gives "F", 136 gives "8".</summary>
    Public Function Base16(ByVal channel As Integer) As String
        Return Hex(channel \ 16)
    End Function

    ''' <summary>The channel value of one hex digit: "F" gives 255, "8" gives 136.</summary>
    Public Function FromBase16(ByVal digit As String) As Integer
        Return Convert.ToInt32(digit, 16) * 17
    End Function

    Public Declare Function IsWindowVisible Lib "user32" (ByVal hWnd As Integer) As Integer
    Public Declare Function ShowWindow Lib "user32" (ByVal hWnd As Integer, ByVal nCmdShow As Integer) As Integer

End Module
