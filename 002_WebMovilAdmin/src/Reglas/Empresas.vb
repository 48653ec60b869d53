' Business-rule layer for companies with no logic of its own. Every method gets the company data
' implementation from DatosFactory on each call and passes arguments and results straight through.
Imports WebMovilAdmin.Datos
Imports WebMovilAdmin.Entidades

Namespace Reglas
Public Class Empresas
    Public Function GetEmpresas() As IEnumerable(Of Empresa)
        Return DatosFactory.GetInstancia().GetEmpresas().GetEmpresas()
    End Function
    Sub InsertarEmpresa(empresa As Empresa)
        DatosFactory.GetInstancia().GetEmpresas().InsertarEmpresa(empresa)
    End Sub
    Sub ModificarEmpresa(empresa As Empresa)
        DatosFactory.GetInstancia().GetEmpresas().ModificarEmpresa(empresa)
    End Sub
    Sub EliminarEmpresa(empresa As Empresa)
        DatosFactory.GetInstancia().GetEmpresas().EliminarEmpresa(empresa)
    End Sub
End Class
End Namespace
