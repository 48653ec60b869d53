' Contract that lists a company's requests, filtered by validity and an optional date range.
Imports WebMovilAdmin.Entidades

Public Interface ISolicitudes
    Function GetSolicitudes(idEmpresa As Integer, esInvalida As TodosSiNo, fechaDesde As DateTime?, fechaHasta As DateTime?) As IEnumerable(Of Solicitud)
End Interface
