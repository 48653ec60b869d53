''' <summary>
''' A route within a company, with independent cobranza, pedidos and gestion flags.
''' </summary>
Public Class Ruta
    Implements IEntidad

    Property IdEmpresa As Integer
    Property IdRuta As Integer
    Property NombreRuta As String
    Property EsDeCobranza As Boolean
    Property EsDePedidos As Boolean
    Property EsDeGestion As Boolean
End Class
