' Business-rule layer for routes. Listing goes to the routes data implementation, while inserting
' and deleting device-route links go to the separate IRutasDispositivos implementation. Both come
' from DatosFactory on every call and are passed through unchanged.
Imports WebMovilAdmin.Datos
Imports WebMovilAdmin.Entidades

Namespace Reglas
Public Class Rutas

    Public Function GetRutas(idEmpresa As Integer) As IEnumerable(Of Ruta)
        Return DatosFactory.GetInstancia().GetRutas().GetRutas(idEmpresa)
    End Function

    Sub InsertarDispositivoRutas(dispositivo As Dispositivo, rutas As IEnumerable(Of Ruta))
        DatosFactory.GetInstancia().GetRutasDispositivos().InsertarDispositivoRutas(dispositivo, rutas)
    End Sub

    Sub EliminarDispositivoRutas(dispositivo As Dispositivo, ruta As DispositivoRuta)
        DatosFactory.GetInstancia().GetRutasDispositivos().EliminarDispositivoRutas(dispositivo, ruta)
    End Sub

End Class
End Namespace
