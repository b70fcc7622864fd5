' Keeps SChallengeInfo values in a table keyed by file name. Save writes the whole object to disk,
' and Load swaps in the table read back from that file.
Imports System.IO
Imports System.Runtime.Serialization

''' <summary>
''' Map infos is a simple class than contain one liste of map, nothing else ^^
''' </summary>
<Serializable()> _
Public Class ChallengeInfosCache

    ''' <summary>
    ''' Contain the list of challenge
    ''' </summary>
    Private challengeList As Hashtable

    ''' <summary>
    ''' Build the hashmap
    ''' </summary>
    Public Sub New()
        challengeList = New Hashtable
    End Sub

    Public Function getChallengeList() As Hashtable
        ' Returns the live table, so changes made through it alter the cache itself.
        Return challengeList
    End Function

    Public Sub addChallenge(ByVal fileName As String, ByVal challenge As SChallengeInfo)
        ' Hashtable.Add throws when the name is already present, so test isChallengeCached first.
        challengeList.Add(fileName, challenge)
    End Sub

    Public Function getChallengeInfos(ByVal fileName As String) As SChallengeInfo
        ' The table yields Nothing for an absent name, before the conversion.
        Return CType(challengeList.Item(fileName), SChallengeInfo)
    End Function

    Public Function isChallengeCached(ByVal fileName As String) As Boolean
        Return challengeList.Contains(fileName)
    End Function

    ''' <summary>
    ''' Clear the list
    ''' </summary>
    Public Sub clearList()
        challengeList.Clear()
    End Sub

    Public Sub Save(ByVal filePath As String)
        Dim Str As Stream = File.Create(filePath)
        ' SChallengeInfo is given as a known type because the Hashtable holds its values as
        ' Object.
        Dim serializer As New DataContractSerializer(GetType(ChallengeInfosCache), New Type() {GetType(SChallengeInfo)})
        serializer.WriteObject(Str, Me)
        Str.Close()
    End Sub

    Public Sub Load(ByVal filePath As String)
        If Not File.Exists(filePath) Then
            Return
        End If

        Dim s As Stream = File.OpenRead(filePath)
        Dim deserializer As New DataContractSerializer(GetType(ChallengeInfosCache), New Type() {GetType(SChallengeInfo)})

        Dim param As ChallengeInfosCache = Nothing
        Try
            param = CType(deserializer.ReadObject(s), ChallengeInfosCache)
        Catch ex As SerializationException
            ' A file that cannot be deserialized leaves the current entries untouched.
            Return
        Finally
            s.Close()
        End Try

        ' Reached only after a successful read, this replaces the whole table rather than merging
        ' entries.
        challengeList = param.challengeList
    End Sub

End Class
