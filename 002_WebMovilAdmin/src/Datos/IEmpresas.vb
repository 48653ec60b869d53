' Data-access contract for companies, visible only inside this assembly: list all, or insert,
' modify or delete one.
Imports WebMovilAdmin.Entidades

Namespace Datos
Friend Interface IEmpresas

    Function GetEmpresas() As IEnumerable(Of Empresa)

    Sub InsertarEmpresa(empresa As Empresa)
    Sub ModificarEmpresa(empresa As Empresa)
    Sub EliminarEmpresa(empresa As Empresa)
End Interface
End Namespace
