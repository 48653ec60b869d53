' Company grid that loads its list from Reglas.Empresas, ignoring idEmpresa, then hands that same
' list to the linked EmpresaComboBox so both controls show it.
Namespace Controles
  Public Class EmpresasDataGridView
    Inherits DataGridView

    Protected Overrides Function GetDatos(idEmpresa As Integer) As Func(Of Object)
      Return Function()
               Return New Reglas.Empresas().GetEmpresas
             End Function
    End Function

    Protected Overrides Sub OnAfterDataSourceSet(e As OnAfterDataSourceSetEventArgs)
      MyBase.OnAfterDataSourceSet(e)

      If Me.EmpresaComboBox IsNot Nothing Then
        Me.EmpresaComboBox.SetDataSource(e.DataSource)
      End If
    End Sub

  End Class
End Namespace
