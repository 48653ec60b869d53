' Data-access contract for devices: it lists one company's devices and inserts, modifies or
' deletes a single device.
Imports WebMovilAdmin.Entidades

Namespace Datos
Public Interface IDispositivos
    Function GetDispositivos(idEmpresa As Integer) As IEnumerable(Of Dispositivo)
    Sub InsertarDispositivo(dispositivo As Dispositivo)
    Sub ModificarDispositivo(dispositivo As Dispositivo)
    Sub EliminarDispositivo(dispositivo As Dispositivo)
End Interface
End Namespace
