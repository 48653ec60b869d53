' Single shared factory that hands out the WebApi implementations of each data interface.
Namespace Datos
Class DatosFactory

  ''' <summary>
  ''' Created once when the class is first used; the private constructor keeps other code from
  ''' making more.
  ''' </summary>
  Private Shared _instancia As New DatosFactory
  Public Shared Function GetInstancia() As DatosFactory
    Return _instancia
  End Function

  Private Sub New()
  End Sub

  ''' <summary>
  ''' Each getter returns a new WebApi object on every call.
  ''' </summary>
  Public Function GetUsuarios() As IUsuarios
    Return New WebApi.Usuarios
  End Function

  Public Function GetEmpresas() As IEmpresas
    Return New WebApi.Empresas
  End Function

  Public Function GetDispositivos() As IDispositivos
    Return New WebApi.Dispositivos
  End Function

  Public Function GetRutas() As IRutas
    Return New WebApi.Rutas
  End Function

  Public Function GetRutasDispositivos() As IRutasDispositivos
    Return New WebApi.RutasDispositivos
  End Function

  Public Function GetSolicitudes() As ISolicitudes
    Return New WebApi.Solicitudes
  End Function

  Public Function GetVersion() As IVersion
    Return New WebApi.Version
  End Function

End Class

End Namespace
