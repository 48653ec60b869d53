' Casts an IEntidad to Empresa or Dispositivo. CType throws InvalidCastException when the object
' is some other type.
Imports System.Runtime.CompilerServices
Imports WebMovilAdmin.Entidades

Namespace Extensions
Module EntidadExtensions

    <Extension>
    Public Function AsEmpresa(entidad As IEntidad) As Empresa
        Return CType(entidad, Empresa)
    End Function

    <Extension>
    Public Function AsDispositivo(entidad As IEntidad) As Dispositivo
        Return CType(entidad, Dispositivo)
    End Function

End Module
End Namespace
