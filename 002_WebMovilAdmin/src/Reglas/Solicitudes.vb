' Passes the request query, with its company, validity filter and optional dates, unchanged to the
' data implementation that DatosFactory supplies.
Imports WebMovilAdmin.Datos
Imports WebMovilAdmin.Entidades

Namespace Reglas
Public Class Solicitudes

    Function GetSolicitudes(idEmpresa As Integer, esInvalida As TodosSiNo, fechaDesde As DateTime?, fechaHasta As DateTime?) As IEnumerable(Of Solicitud)
        Return DatosFactory.GetInstancia().GetSolicitudes().GetSolicitudes(idEmpresa, esInvalida, fechaDesde, fechaHasta)
    End Function

End Class
End Namespace
