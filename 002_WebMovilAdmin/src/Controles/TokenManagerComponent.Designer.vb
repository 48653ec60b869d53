Namespace Controles
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TokenManagerComponent
  Inherits System.ComponentModel.Component

  <System.Diagnostics.DebuggerNonUserCode()> _
  Public Sub New(ByVal container As System.ComponentModel.IContainer)
    MyClass.New()

    'Requerido para admitir la compatibilidad con el Diseñador de Windows Forms
    If (container IsNot Nothing) Then
      container.Add(Me)
    End If
  End Sub

  <System.Diagnostics.DebuggerNonUserCode()> _
  Public Sub New()
    MyBase.New()

    'Esta llamada es exigida por el Diseñador de componentes.
    InitializeComponent()
  End Sub

  'Component reemplaza a Dispose para limpiar la lista de componentes.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    Try
      If disposing AndAlso components IsNot Nothing Then
        components.Dispose()
        RemoveHandler WebMovilAdmin.Reglas.TokenManager.GetInstancia().LoginConfirmed, AddressOf reglas_LoginConfirmed
      End If
    Finally
      MyBase.Dispose(disposing)
    End Try
  End Sub

  'Requerido por el Diseñador de componentes
  Private components As System.ComponentModel.IContainer

  'NOTA: el Diseñador de componentes necesita el siguiente procedimiento
  'Se puede modificar usando el Diseñador de componentes.  
  'No lo modifique con el editor de código.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    components = New ComponentModel.Container
    AddHandler WebMovilAdmin.Reglas.TokenManager.GetInstancia().LoginConfirmed, AddressOf reglas_LoginConfirmed

  End Sub

End Class
End Namespace
