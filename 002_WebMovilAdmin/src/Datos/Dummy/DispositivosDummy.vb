' In-memory device data keyed by company id, exposed through IDispositivos.
Imports WebMovilAdmin.Entidades

Namespace Datos.Dummy
  Public Class DispositivosDummy
    Implements IDispositivos

    Private datos As New Dictionary(Of Integer, Dispositivo())
    Public Sub New()

      Dim dispEmp As Dispositivo()

      ' VB array sizes give the upper bound, so (203) makes 204 slots, matching the
      ' CantidadDispositivos of 204 in EmpresasDummy; the arrays for 16 and 5 follow the same
      ' rule. Slots not filled below stay Nothing.
      dispEmp = New Dispositivo(203) {}
      datos.Add(204, dispEmp)
      dispEmp = New Dispositivo(15) {}
      datos.Add(16, dispEmp)
      dispEmp = New Dispositivo(4) {}
      datos.Add(5, dispEmp)

      ' dispEmp now refers to company 5's array, so these lines fill indexes 0 to 3 of its five
      ' slots.
      dispEmp(0) = New Dispositivo() With {.IdEmpresa = 5, .IdDispositivo = "5-00001", .Usuario = "Juan"}
      dispEmp(1) = New Dispositivo() With {.IdEmpresa = 5, .IdDispositivo = "5-00002", .Usuario = "Paco"}
      dispEmp(2) = New Dispositivo() With {.IdEmpresa = 5, .IdDispositivo = "5-00003", .Usuario = "Pedro"}
      dispEmp(3) = New Dispositivo() With {.IdEmpresa = 5, .IdDispositivo = "5-00004", .Usuario = "De La Mar"}

      dispEmp = New Dispositivo(1) {}
      ' Adding the array before filling it works because the dictionary stores a reference to the
      ' array, not a copy.
      datos.Add(2, dispEmp)

      dispEmp(0) = New Dispositivo() With {.IdEmpresa = 2, .IdDispositivo = "2-00001", .Usuario = "Diego"}
      dispEmp(1) = New Dispositivo() With {.IdEmpresa = 2, .IdDispositivo = "2-00002", .Usuario = "Carlos"}


    End Sub
    Public Sub InsertarDispositivo(dispositivo As Dispositivo) Implements IDispositivos.InsertarDispositivo
      Throw New NotImplementedException()
    End Sub

    Public Sub ModificarDispositivo(dispositivo As Dispositivo) Implements IDispositivos.ModificarDispositivo
      Throw New NotImplementedException()
    End Sub

    Public Sub EliminarDispositivo(dispositivo As Dispositivo) Implements IDispositivos.EliminarDispositivo
      Throw New NotImplementedException()
    End Sub

    Public Function GetDispositivos(idEmpresa As Integer) As IEnumerable(Of Dispositivo) Implements IDispositivos.GetDispositivos
      If datos.ContainsKey(idEmpresa) Then
        Return datos(idEmpresa)
      Else
        ' Unknown ids, including the 0 sent when no company is selected, get a zero-length array
        ' rather than Nothing.
        Return New Dispositivo(-1) {}
      End If
    End Function

  End Class

End Namespace
