' Builds a JSON string for linking a client. It holds the configured WebMovil base URL together
' with the given client code, name, Cuit and user name.
Imports System.Web.Script.Serialization
Imports WebMovilAdmin.Entidades

Namespace Reglas
Friend Class Vinculacion

    Friend Function GetInfoParaVinculacion(codigoCliente As Long, nombreCliente As String, cuitCliente As String, nombreUsuario As String) As String

        ' The anonymous type's member names become the JSON keys, so renaming any of them changes
        ' the output format.
        Dim info = New With {.BaseURL = Configuracion.Actual.BaseUrlWebMovil,
                             .CodigoEmpresa = codigoCliente,
                             .NombreEmpresa = nombreCliente,
                             .Cuit = cuitCliente,
                             .NombreUsuario = nombreUsuario,
                             .IdUsuario = String.Empty}
        Dim serializer As New JavaScriptSerializer
        Return serializer.Serialize(info)
    End Function
End Class
End Namespace
