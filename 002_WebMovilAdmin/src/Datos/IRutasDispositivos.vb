' Data-access contract for device-route links: it assigns several routes to a device or removes
' one assignment.
Imports WebMovilAdmin.Entidades

Namespace Datos
Public Interface IRutasDispositivos
    Sub InsertarDispositivoRutas(dispositivo As Dispositivo, rutas As IEnumerable(Of Ruta))
    Sub EliminarDispositivoRutas(dispositivo As Dispositivo, ruta As DispositivoRuta)
End Interface
End Namespace
