' Stand-in for the EasyUpdateDll library, which no package registry serves. It reads the same
' update feed as the current launcher and hands the download to Updater.exe.
Imports System.Net
Imports System.Reflection
Imports System.Xml

Public Class EasyUpdate

    Private Function Feed(ByVal name As String) As XmlDocument
        Dim doc As New XmlDocument
        doc.LoadXml(New WebClient().DownloadString("http://updates.example/" & name & "/update_maniaplanet.xml"))
        Return doc
    End Function

    ''' <summary>The id of the newest main version in the feed, such as "1.2.0".</summary>
    Public Function getVersion(ByVal name As String) As String
        Return Feed(name).SelectSingleNode("versions/version[type='main']/id").InnerText
    End Function

    ''' <summary>True when the running program is not older than the feed's main version.</summary>
    Public Function ToDate(ByVal name As String) As Boolean
        Return New Version(getVersion(name)) <= Assembly.GetEntryAssembly().GetName().Version
    End Function

    Public Sub DownloadNewVersion(ByVal name As String)
        Process.Start("Updater.exe", "main")
    End Sub

End Class
