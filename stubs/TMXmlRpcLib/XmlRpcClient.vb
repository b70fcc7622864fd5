' Part of the stand-in for the TMXmlRpcLib library (see GbxRemote.vb): the client of the game server's XML-RPC port.
Imports System.IO
Imports System.Net.Sockets
Imports System.Threading

Public Delegate Sub GbxCallCallbackHandler(ByVal res As GbxCall)

''' <summary>
''' A connection to a game server's XML-RPC port. Requests are sent in order on one socket, and a
''' reader thread hands each answer to whoever waits for its handle.
''' </summary>
Public Class XmlRpcClient
    Implements IDisposable

    Private ReadOnly tcp As TcpClient
    Private ReadOnly stream As NetworkStream
    Private ReadOnly pending As New Dictionary(Of Integer, GbxCallCallbackHandler)
    Private nextHandle As Integer = Integer.MinValue

    Public Property Timeout() As Integer = 10000

    ''' <summary>Connects and checks the server's greeting; throws when either fails.</summary>
    Public Sub New(ByVal ip As String, ByVal port As Integer)
        tcp = New TcpClient()
        tcp.Connect(ip, port)
        stream = tcp.GetStream()
        stream.ReadTimeout = Timeout
        Try
            If ReadHeader(stream) <> Header Then Throw New IOException("Not a GBXRemote 2 server")
        Catch
            tcp.Close()
            Throw
        End Try
        stream.ReadTimeout = System.Threading.Timeout.Infinite
        Dim reader As New Thread(AddressOf ReadAnswers) With {.IsBackground = True}
        reader.Start()
    End Sub

    ''' <summary>Sends the call and waits for its answer; a fault answer throws with its message.</summary>
    Public Function Request(ByVal method As String, ByVal params As Object()) As GbxCall
        Dim answered As New ManualResetEvent(False)
        Dim answer As GbxCall = Nothing
        AsyncRequest(method, params, Sub(res)
                                         answer = res
                                         answered.Set()
                                     End Sub)
        If Not answered.WaitOne(Timeout) Then Throw New TimeoutException(method & " got no answer")
        If answer Is Nothing Then Throw New IOException("Connection closed")
        If answer.HasError Then Throw New Exception(answer.ErrorString)
        Return answer
    End Function

    ''' <summary>Sends the call and returns its handle; the answer goes to the callback, if any.</summary>
    Public Function AsyncRequest(ByVal method As String, ByVal params As Object(), ByVal callback As GbxCallCallbackHandler) As Integer
        SyncLock pending
            Dim handle As Integer = nextHandle
            nextHandle = If(nextHandle = Integer.MaxValue, Integer.MinValue, nextHandle + 1)
            If callback IsNot Nothing Then pending(handle) = callback
            WriteMessage(stream, handle, BuildCall(method, params))
            Return handle
        End SyncLock
    End Function

    Private Sub ReadAnswers()
        Try
            Do
                Dim answer As GbxCall = ReadMessage(stream)
                Dim callback As GbxCallCallbackHandler = Nothing
                SyncLock pending
                    If pending.TryGetValue(answer.Handle, callback) Then pending.Remove(answer.Handle)
                End SyncLock
                If callback IsNot Nothing Then callback(answer)
            Loop
        Catch
            ' The connection closed: whoever still waits gets no answer.
            Dim waiting As List(Of GbxCallCallbackHandler)
            SyncLock pending
                waiting = pending.Values.ToList()
                pending.Clear()
            End SyncLock
            For Each callback As GbxCallCallbackHandler In waiting
                callback(Nothing)
            Next
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        tcp.Close()
    End Sub

End Class
