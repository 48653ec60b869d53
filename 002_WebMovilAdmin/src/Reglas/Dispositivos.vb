' Business-rule layer for devices that adds no logic of its own. Each method asks
' DatosFactory.GetInstancia().GetDispositivos() for the data implementation at call time and
' passes its arguments and result through unchanged. Any validation or errors therefore come from
' that implementation.
Imports WebMovilAdmin.Datos
Imports WebMovilAdmin.Entidades

Namespace Reglas
Public Class Dispositivos

    Public Function GetDispositivos(idEmpresa As Integer) As IEnumerable(Of Dispositivo)
        Return DatosFactory.GetInstancia().GetDispositivos().GetDispositivos(idEmpresa)
    End Function

    Sub InsertarDispositivo(dispositivo As Dispositivo)
        DatosFactory.GetInstancia().GetDispositivos().InsertarDispositivo(dispositivo)
    End Sub

    Sub ModificarDispositivo(dispositivo As Dispositivo)
        DatosFactory.GetInstancia().GetDispositivos().ModificarDispositivo(dispositivo)
    End Sub

    Sub EliminarDispositivo(dispositivo As Dispositivo)
        DatosFactory.GetInstancia().GetDispositivos().EliminarDispositivo(dispositivo)
    End Sub

End Class
End Namespace
