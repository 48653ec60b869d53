' Wraps a server ErrorResponse as an exception whose message reads "CodigoError - MensajeError",
' keeping the WebException as its inner exception.
Imports WebMovilAdmin.Entidades.Respuestas

Namespace Datos.WebApi
Public Class ErrorResponseException
    Inherits Exception

    Public Property ErrorResponse As ErrorResponse

    Public Sub New(errorResponse As ErrorResponse, innerException As Exception)
        MyBase.New(String.Format("{0} - {1}", errorResponse.CodigoError, errorResponse.MensajeError), innerException)
        Me.ErrorResponse = errorResponse
    End Sub

End Class
End Namespace
