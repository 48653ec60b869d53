' In-memory list of four companies, each with a device count equal to its id.
Imports System
Imports System.Collections.Generic
Imports WebMovilAdmin.Entidades
Imports WebMovilAdmin.Reglas

Namespace Datos.Dummy
  Class EmpresasDummy
    Implements IEmpresas

    ''' <summary>
    ''' These counts match the array sizes built in DispositivosDummy.
    ''' </summary>
    Private empresas As New List(Of Entidades.Empresa)({New Empresa() With {.IdEmpresa = 204, .NombreEmpresa = "Empresa 204", .CantidadDispositivos = 204},
                                                        New Empresa() With {.IdEmpresa = 16, .NombreEmpresa = "Empresa 16", .CantidadDispositivos = 16},
                                                        New Empresa() With {.IdEmpresa = 5, .NombreEmpresa = "Empresa 5", .CantidadDispositivos = 5},
                                                        New Empresa() With {.IdEmpresa = 2, .NombreEmpresa = "Empresa 2", .CantidadDispositivos = 2}})

    Public Sub EliminarEmpresa(empresa As Empresa) Implements IEmpresas.EliminarEmpresa
      Throw New NotImplementedException()
    End Sub

    Public Sub ModificarEmpresa(empresa As Empresa) Implements IEmpresas.ModificarEmpresa
      Throw New NotImplementedException()
    End Sub

    Public Function GetEmpresas() As IEnumerable(Of Empresa) Implements IEmpresas.GetEmpresas

      ' Admins get the list field itself; everyone else sees only company 204, as a new array.
      ' With UsuariosDummy, the 204 login has only the Usuario role and so gets just that company.
      If TokenManager.GetInstancia.IsInRole(Roles.Admin) Then
        Return empresas
      Else
        Return empresas.Where(Function(x) x.IdEmpresa = 204).ToArray

      End If
    End Function
    Public Sub InsertarEmpresa(empresa As Empresa) Implements IEmpresas.InsertarEmpresa
      Throw New NotImplementedException()
    End Sub
  End Class
End Namespace
