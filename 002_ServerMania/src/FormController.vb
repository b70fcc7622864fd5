Public Class FormController
    Inherits Form
    Public Property CurrentServer() As TMServer
End Class
