' Stand-in for the TMXmlRpcLib library, which no package registry serves: the game server's
' XML-RPC interface, "GBXRemote 2" over TCP. Each message is a 4-byte little-endian length, a
' 4-byte handle and an XML-RPC methodCall or methodResponse. This module holds the message code
' that the client here and the game server's stand-in share.
Imports System.Globalization
Imports System.IO
Imports System.Security
Imports System.Text
Imports System.Xml

''' <summary>One message: a call (MethodName and Params) or an answer (Params, or a fault).</summary>
Public Class GbxCall
    Public Property Handle() As Integer
    Public Property MethodName() As String
    Public Property Params() As New ArrayList
    Public Property HasError() As Boolean
    Public Property ErrorCode() As Integer
    Public Property ErrorString() As String
End Class

Public Module GbxMessage

    Public Const Header As String = "GBXRemote 2"

    Public Function ReadBlock(ByVal stream As Stream, ByVal count As Integer) As Byte()
        Dim buffer(count - 1) As Byte
        Dim done As Integer = 0
        While done < count
            Dim n As Integer = stream.Read(buffer, done, count - done)
            If n <= 0 Then Throw New IOException("Connection closed")
            done += n
        End While
        Return buffer
    End Function

    Public Function ReadInt(ByVal stream As Stream) As Integer
        Return BitConverter.ToInt32(ReadBlock(stream, 4), 0)
    End Function

    ''' <summary>Writes the length-prefixed header that a server sends first.</summary>
    Public Sub WriteHeader(ByVal stream As Stream)
        Dim text As Byte() = Encoding.ASCII.GetBytes(Header)
        stream.Write(BitConverter.GetBytes(text.Length), 0, 4)
        stream.Write(text, 0, text.Length)
    End Sub

    Public Function ReadHeader(ByVal stream As Stream) As String
        Dim length As Integer = ReadInt(stream)
        If length < 0 OrElse length > 64 Then Return ""
        Return Encoding.ASCII.GetString(ReadBlock(stream, length))
    End Function

    Public Sub WriteMessage(ByVal stream As Stream, ByVal handle As Integer, ByVal xml As String)
        Dim body As Byte() = Encoding.UTF8.GetBytes(xml)
        Dim message(body.Length + 7) As Byte
        BitConverter.GetBytes(body.Length).CopyTo(message, 0)
        BitConverter.GetBytes(handle).CopyTo(message, 4)
        body.CopyTo(message, 8)
        stream.Write(message, 0, message.Length)
        stream.Flush()
    End Sub

    Public Function ReadMessage(ByVal stream As Stream) As GbxCall
        Dim length As Integer = ReadInt(stream)
        Dim handle As Integer = ReadInt(stream)
        Return Parse(handle, Encoding.UTF8.GetString(ReadBlock(stream, length)))
    End Function

    Public Function Parse(ByVal handle As Integer, ByVal xml As String) As GbxCall
        Dim doc As New XmlDocument
        doc.XmlResolver = Nothing
        doc.LoadXml(xml)
        Dim message As New GbxCall With {.Handle = handle}
        Dim root As XmlElement = doc.DocumentElement
        If root("methodName") IsNot Nothing Then message.MethodName = root("methodName").InnerText
        For Each value As XmlNode In root.SelectNodes("params/param/value")
            message.Params.Add(DecodeValue(value))
        Next
        Dim fault As XmlNode = root.SelectSingleNode("fault/value")
        If fault IsNot Nothing Then
            Dim detail As Hashtable = DecodeValue(fault)
            message.HasError = True
            message.ErrorCode = CInt(detail("faultCode"))
            message.ErrorString = CStr(detail("faultString"))
        End If
        Return message
    End Function

    Public Function BuildCall(ByVal method As String, ByVal params As Object()) As String
        Dim xml As New StringBuilder("<?xml version=""1.0"" encoding=""UTF-8""?><methodCall><methodName>")
        xml.Append(SecurityElement.Escape(method)).Append("</methodName><params>")
        For Each p As Object In params
            xml.Append("<param>").Append(EncodeValue(p)).Append("</param>")
        Next
        Return xml.Append("</params></methodCall>").ToString
    End Function

    Public Function BuildResponse(ByVal value As Object) As String
        Return "<?xml version=""1.0"" encoding=""UTF-8""?><methodResponse><params><param>" & EncodeValue(value) & "</param></params></methodResponse>"
    End Function

    Public Function BuildFault(ByVal code As Integer, ByVal message As String) As String
        Dim detail As New Hashtable From {{"faultCode", code}, {"faultString", message}}
        Return "<?xml version=""1.0"" encoding=""UTF-8""?><methodResponse><fault>" & EncodeValue(detail) & "</fault></methodResponse>"
    End Function

    Public Function EncodeValue(ByVal value As Object) As String
        Dim inner As String
        If value Is Nothing Then
            inner = "<string></string>"
        ElseIf TypeOf value Is String Then
            inner = "<string>" & SecurityElement.Escape(CStr(value)) & "</string>"
        ElseIf TypeOf value Is Boolean Then
            inner = "<boolean>" & If(CBool(value), "1", "0") & "</boolean>"
        ElseIf TypeOf value Is Integer OrElse TypeOf value Is Short OrElse TypeOf value Is Byte OrElse TypeOf value Is Long Then
            inner = "<i4>" & CLng(value).ToString(CultureInfo.InvariantCulture) & "</i4>"
        ElseIf TypeOf value Is Double OrElse TypeOf value Is Single OrElse TypeOf value Is Decimal Then
            inner = "<double>" & CDbl(value).ToString(CultureInfo.InvariantCulture) & "</double>"
        ElseIf TypeOf value Is IDictionary Then
            Dim members As New StringBuilder("<struct>")
            For Each entry As DictionaryEntry In CType(value, IDictionary)
                members.Append("<member><name>").Append(SecurityElement.Escape(CStr(entry.Key))).Append("</name>")
                members.Append(EncodeValue(entry.Value)).Append("</member>")
            Next
            inner = members.Append("</struct>").ToString
        ElseIf TypeOf value Is IEnumerable Then
            Dim items As New StringBuilder("<array><data>")
            For Each item As Object In CType(value, IEnumerable)
                items.Append(EncodeValue(item))
            Next
            inner = items.Append("</data></array>").ToString
        Else
            inner = "<string>" & SecurityElement.Escape(value.ToString) & "</string>"
        End If
        Return "<value>" & inner & "</value>"
    End Function

    ''' <summary>Strings, integers, booleans and doubles; arrays as ArrayList, structs as Hashtable.</summary>
    Public Function DecodeValue(ByVal value As XmlNode) As Object
        Dim typed As XmlNode = Nothing
        For Each child As XmlNode In value.ChildNodes
            If child.NodeType = XmlNodeType.Element Then typed = child : Exit For
        Next
        If typed Is Nothing Then Return value.InnerText
        Select Case typed.Name
            Case "i4", "int"
                Return Integer.Parse(typed.InnerText.Trim, CultureInfo.InvariantCulture)
            Case "boolean"
                Return typed.InnerText.Trim = "1"
            Case "double"
                Return Double.Parse(typed.InnerText.Trim, CultureInfo.InvariantCulture)
            Case "base64"
                Return Convert.FromBase64String(typed.InnerText)
            Case "array"
                Dim items As New ArrayList
                For Each item As XmlNode In typed.SelectNodes("data/value")
                    items.Add(DecodeValue(item))
                Next
                Return items
            Case "struct"
                Dim members As New Hashtable
                For Each member As XmlNode In typed.SelectNodes("member")
                    members(member("name").InnerText) = DecodeValue(member("value"))
                Next
                Return members
            Case Else
                Return typed.InnerText
        End Select
    End Function

End Module
