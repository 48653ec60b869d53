''' <summary>
''' Data about one request: id, time, device, optional company, requester, invalid flag, version,
''' method and URI.
''' </summary>
Public Class Solicitud
    Implements IEntidad

    Property IdRequest As Int64
    Property FechaRequest As DateTime
    Property IdDispositivo As String
    Property IdEmpresa As Int32?
    Property Solicitante As String
    Property EsInvalido As Boolean
    Property Version As String
    Property Metodo As String
    Property Uri As String
End Class
