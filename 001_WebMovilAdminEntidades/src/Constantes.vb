''' <summary>
''' Date-time format for URLs; the output contains no colons or spaces.
''' </summary>
Public Class Constantes

    Public Const DateTimeFormatForUrl As String = "yyyy-MM-dd_HHmmss"

End Class
