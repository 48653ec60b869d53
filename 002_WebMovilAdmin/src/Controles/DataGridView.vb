' Base grid that loads its rows in the background and drives a linked edit form. ActualizarDatos
' reads the company picked in EmpresaComboBox, raises SetFiltrosEventArgs, asks the overridable
' GetDatos for a loader delegate, runs it off the UI thread and binds the result. Subclasses
' supply GetDatos and may adjust the loaded data in OnAfterDataSourceSet. Selection changes push
' the selected entity to FormularioActualizacion. That form's events trigger reloads and
' refreshes, and keep the grid enabled only while the form is in Consultar state.
Imports WebMovilAdmin.Entidades
Imports WebMovilAdmin.Extensions

Namespace Controles

  Public Class DataGridView
    Inherits System.Windows.Forms.DataGridView

#Region "Formulario asociado"
    Public Event SetFiltrosEventArgs(sender As Object, e As OnSetFiltrosEventArgs)

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below attach to whichever form is assigned;
    ''' assigning a new form moves the handlers from the old one to the new one.
    ''' </summary>
    Private WithEvents _FormularioActualizacion As BaseUserControl
    Private _EmpresaComboBox As EmpresasComboBox
    Public Property FormularioActualizacion As BaseUserControl
      Get
        Return Me._FormularioActualizacion
      End Get
      Set(value As BaseUserControl)
        Me._FormularioActualizacion = value
      End Set
    End Property
    Public Property EmpresaComboBox As EmpresasComboBox
      Get
        Return Me._EmpresaComboBox
      End Get
      Set(value As EmpresasComboBox)
        Me._EmpresaComboBox = value
      End Set
    End Property
    Private Sub FormularioActualizacion_RefrescarCurrentSelected(sender As Object, e As EventArgs) _
        Handles _FormularioActualizacion.RefrescarCurrentSelected
      MostrarDatos()
    End Sub
    Private Sub FormularioActualizacion_RefreshDataSource(sender As Object, e As EventArgs) _
        Handles _FormularioActualizacion.RefreshDataSource
      ActualizarDatos()
    End Sub
    Private Sub FormularioActualizacion_AfterEstadoChanged(sender As Object, e As EstadoChangedEventArgs) _
        Handles _FormularioActualizacion.AfterEstadoChanged
      ' The grid is usable only in Consultar state, so the selection cannot move while the form is
      ' editing a record.
      Me.Enabled = e.Estado = EstadoFormulario.Consultar
    End Sub

#End Region

    ''' <summary>
    ''' The default returns Nothing, which makes ActualizarDatos stop before touching DataSource;
    ''' subclasses return a delegate that fetches rows for the given company id.
    ''' </summary>
    Protected Overridable Function GetDatos(idEmpresa As Integer) As Func(Of Object)

      Return Nothing

    End Function

    Protected Overridable Sub OnSetFiltros(e As OnSetFiltrosEventArgs)

      RaiseEvent SetFiltrosEventArgs(Me, e)

    End Sub

    Protected Overridable Sub OnAfterDataSourceSet(e As OnAfterDataSourceSetEventArgs)
    End Sub
    Private Sub MostrarDatos()
      Try
        If Me.FormularioActualizacion IsNot Nothing Then
          Dim registroSel As IEntidad = Me.FilaSeleccionada(Of IEntidad)
          Me.FormularioActualizacion.SetEntidad _
            (registroSel, If(Me.EmpresaComboBox IsNot Nothing, Me.EmpresaComboBox.GetSeleccionado(), Nothing))
          Me.HabilitarToolbar(Me.FormularioActualizacion)
        End If
      Catch ex As Exception
        Me.ShowError(ex)
      End Try
    End Sub
    Protected Overridable Sub HabilitarToolbar(formularioActualizacion As BaseUserControl)

      If formularioActualizacion IsNot Nothing Then
        formularioActualizacion.HabilitarToolbar(Reglas.TokenManager.GetInstancia().IsInRole(Roles.Admin))
      End If
    End Sub
    Protected Overrides Sub OnSelectionChanged(e As EventArgs)
      MyBase.OnSelectionChanged(e)

      MostrarDatos()

    End Sub
    Public Async Sub ActualizarDatos()

      Try
        ' Both controls stay disabled during the load; Finally re-enables them after success,
        ' after an error, and after the early exit when GetDatos gives Nothing.
        Me.Enabled = False

        If Me.FormularioActualizacion IsNot Nothing Then
          Me.FormularioActualizacion.Enabled = False
        End If

        ' The company id is 0 when no combo is linked or nothing is selected in it.
        Dim idEmpresa As Integer = If(Me.EmpresaComboBox IsNot Nothing AndAlso Me.EmpresaComboBox.GetSeleccionado IsNot Nothing, Me.EmpresaComboBox.GetSeleccionado.IdEmpresa, 0)

        ' Raised before GetDatos so handlers can set filter properties that the loader delegate
        ' reads when it runs.
        Me.OnSetFiltros(New OnSetFiltrosEventArgs)

        Dim obtenerDatos As Func(Of Object) = Me.GetDatos(idEmpresa)
        If obtenerDatos Is Nothing Then Exit Sub

        '' Actualizacion en el DataGridView
        Me.DataSource = Await Task.Run(obtenerDatos)

        '' Antes llamaba a un metodo SetDataSource especifico, 
        '' Ahora me interesaria retocar ese dataSource
        Me.OnAfterDataSourceSet(New OnAfterDataSourceSetEventArgs With {.DataSource = Me.DataSource})

      Catch ex As Exception
        Me.ShowError(ex)
      Finally
        Me.Enabled = True
        If Me.FormularioActualizacion IsNot Nothing Then
          Me.FormularioActualizacion.Enabled = True
        End If
      End Try
    End Sub


  End Class

  Public Class OnAfterDataSourceSetEventArgs
    Public Property DataSource As Object
  End Class
  Public Class OnSetFiltrosEventArgs

  End Class
End Namespace
