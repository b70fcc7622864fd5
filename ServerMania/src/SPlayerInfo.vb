''' <summary>One entry of the server's ban list.</summary>
Public Structure SPlayerInfoBanned
    Public Login As String
    Public ClientName As String
    Public IPAddress As String
End Structure

''' <summary>One entry of the server's black, guest or ignore list.</summary>
Public Structure SPlayerInfoBlack
    Public Login As String
End Structure
