''' <summary>
''' Body of the Web API's login/authenticate call.
''' </summary>
Public Class LoginRequest
    Public Property Username As String
    Public Property Password As String
End Class
