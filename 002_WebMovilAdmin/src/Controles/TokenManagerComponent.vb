Imports WebMovilAdmin.Extensions
Imports WebMovilAdmin.Reglas

Namespace Controles
''' <summary>
''' Component over the TokenManager singleton, so forms can place it in the designer and handle
''' LoginConfirmed.
''' </summary>
Public Class TokenManagerComponent
  Inherits System.ComponentModel.Component

  Public Event LoginConfirmed(sender As Object, e As EventArgs)

  ''' <summary>
  ''' Muestra el formuario de Login para que el usuario confirme el token
  ''' </summary>
  ''' <param name="context">Formulario de contexto base</param>
  ''' <remarks>Lanza el evento LoginConfirmed si es exitoso el reintento o se cancela</remarks>
  Sub CheckToken(context As System.Windows.Forms.Form)

    ' The given form is passed on unchanged to the singleton.
    Reglas.TokenManager.GetInstancia().CheckToken(context)

  End Sub

  Sub Logout()
    Reglas.TokenManager.GetInstancia().Logout()
  End Sub

  ''' <summary>
  ''' Relays the singleton's event and keeps the original sender.
  ''' </summary>
  Sub reglas_LoginConfirmed(sender As Object, e As EventArgs)
    RaiseEvent LoginConfirmed(sender, e)
  End Sub

End Class
End Namespace
