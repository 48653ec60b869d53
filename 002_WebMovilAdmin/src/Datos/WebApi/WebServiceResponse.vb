' Write reply, status flag plus message, deserialized by PostPutDelete.
Namespace Datos.WebApi

    Public Class WebServiceResponse

        Public Property status As Boolean

        Public Property message As String

    End Class

End Namespace
