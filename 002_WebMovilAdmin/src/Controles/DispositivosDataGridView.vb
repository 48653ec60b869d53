' Device grid that loads the devices of the selected company through Reglas.Dispositivos on a
' worker thread.
Imports WebMovilAdmin.Reglas

Namespace Controles
  Public Class DispositivosDataGridView
    Inherits DataGridView
    Protected Overrides Function GetDatos(idEmpresa As Integer) As System.Func(Of Object)
      Return Function()

  Return (New Reglas.Dispositivos).GetDispositivos(idEmpresa)
      End Function

    End Function

    Protected Overrides Sub HabilitarToolbar(formularioActualizacion As BaseUserControl)

      If formularioActualizacion IsNot Nothing Then
        ' Unlike the base grid, this enables the toolbar regardless of the user's role.
        formularioActualizacion.HabilitarToolbar(True)
      End If

    End Sub

  End Class
End Namespace
