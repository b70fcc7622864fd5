' Stand-in for the update and download sites that the programs name (updates.example,
' downloads.example, www.servertool.example), which no machine here reaches. It serves the files
' of a folder by the request's path, whatever host the request names, on 127.0.0.1; the programs
' reach it as their HTTP proxy (http_proxy=http://127.0.0.1:PORT).
' Usage: UpdateSite.exe <folder> <port>
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Module Program

    Private root As String

    Sub Main(ByVal args As String())
        root = Path.GetFullPath(args(0))
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(1)))
        listener.Start()
        Console.WriteLine("Serving " & root & " on 127.0.0.1:" & args(1))
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Dim worker As New Thread(Sub() Serve(client)) With {.IsBackground = True}
            worker.Start()
        Loop
    End Sub

    Private Sub Serve(ByVal client As TcpClient)
        Using client
            Dim stream As NetworkStream = client.GetStream()
            Dim reader As New StreamReader(stream, Encoding.ASCII)
            Dim requestLine As String = reader.ReadLine()
            Do
                Dim header As String = reader.ReadLine()
                If String.IsNullOrEmpty(header) Then Exit Do
            Loop
            If requestLine Is Nothing Then Return
            ' "GET http://host/path HTTP/1.1" from a proxy client, or "GET /path HTTP/1.1".
            Dim target As String = requestLine.Split(" "c)(1)
            Dim urlPath As String = If(target.StartsWith("/"), target, New Uri(target).AbsolutePath)
            Dim file As String = Path.GetFullPath(Path.Combine(root, Uri.UnescapeDataString(urlPath).TrimStart("/"c)))
            Dim status As String = "200 OK"
            Dim body As Byte()
            If file.StartsWith(root) AndAlso IO.File.Exists(file) Then
                body = IO.File.ReadAllBytes(file)
            Else
                status = "404 Not Found"
                body = Encoding.ASCII.GetBytes("Not found: " & urlPath)
            End If
            Console.WriteLine(requestLine & " -> " & status)
            Dim head As Byte() = Encoding.ASCII.GetBytes("HTTP/1.1 " & status & vbCrLf & "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
            stream.Write(head, 0, head.Length)
            If requestLine.StartsWith("GET") Then stream.Write(body, 0, body.Length)
        End Using
    End Sub

End Module
