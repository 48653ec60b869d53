' Request grid filtered by company, EsInvalida and an optional date range; the loader reads the
' filter properties only when it runs, so SetFiltrosEventArgs handlers can set them first.
Imports WebMovilAdmin.Entidades
Imports WebMovilAdmin.Reglas

Namespace Controles
Public Class SolicitudesDataGridView
  Inherits DataGridView

  Protected Overrides Function GetDatos(idEmpresa As Integer) As System.Func(Of Object)
    Return Function()
             Return (New Reglas.Solicitudes).GetSolicitudes(idEmpresa, EsInvalida, FechaDesde, FechaHasta)
           End Function

  End Function

#Region "Propiedades de Filtro"
  Public Property EsInvalida As TodosSiNo
  Public Property FechaDesde As Date?
  Public Property FechaHasta As Date?
#End Region

End Class
End Namespace
