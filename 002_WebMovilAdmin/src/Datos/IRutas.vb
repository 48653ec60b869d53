' Data-access contract that lists the routes belonging to one company id.
Imports WebMovilAdmin.Entidades

Namespace Datos
Public Interface IRutas
    Function GetRutas(idEmpresa As Integer) As IEnumerable(Of Ruta)
End Interface

End Namespace
