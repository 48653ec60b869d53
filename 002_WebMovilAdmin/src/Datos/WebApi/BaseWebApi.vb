Namespace Datos.WebApi

    ''' <summary>
    ''' Default base URLs. Both end in "/" because resource names are appended directly.
    ''' </summary>
    Public Class BaseWebApi
        'Definido solo aca para desarrollo del admin.
        Public Const BaseUrlAdminPorDefecto As String = "http://servidor.example/webmoviladmin/api/"
        Public Const BaseUrlWebMovilPorDefecto As String = "http://servidor.example/webmovil/api/"
    End Class
End Namespace
