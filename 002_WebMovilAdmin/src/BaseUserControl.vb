' A base editing panel moves a record between view, add and modify states through a toolbar. The
' host hands in a record and company with SetEntidad. Subclasses show the record in
' MostrarEntidad, rebuild it from their fields in CargarEntidad, and persist it in Insertar,
' Modificar and Eliminar. After a save or delete, RefreshDataSource lets the host reload. The
' protected Inicializar overload must run first so that adding has a factory and each edit mode
' has a control to focus.
Imports WebMovilAdmin.Entidades
Imports WebMovilAdmin.Extensions

Public Class BaseUserControl

    Public Event AfterEstadoChanged(sender As Object, e As EstadoChangedEventArgs)
    Public Event RefreshDataSource(sender As Object, e As EventArgs)
    Public Event RefrescarCurrentSelected(sender As Object, e As EventArgs)

    Protected Property EmpresaSeleccionada As Empresa
    ''' <summary>
    ''' Every assignment raises AfterEstadoChanged, even when the value is unchanged. Assigning
    ''' Estado alone does not change the toolbar; only SetEstadoFormulario does that.
    ''' </summary>
    Private _Estado As EstadoFormulario
    Protected Property Estado As EstadoFormulario
        Set(value As EstadoFormulario)
            _Estado = value
            OnAfterEstadoChanged(New EstadoChangedEventArgs With {.Estado = value})
        End Set
        Get
            Return _Estado
        End Get
    End Property

    ''' <summary>
    ''' This is written only through its backing field, in SetEntidad.
    ''' </summary>
    Protected ReadOnly Property Entidad As IEntidad

    ''' <summary>
    ''' These are set by the protected Inicializar overload. Until then, the Agregar and Modificar
    ''' handlers throw, and their catch blocks show the error.
    ''' </summary>
    Private Property NewEntidad As Func(Of IEntidad)
    Private Property WhenNewFocusAt As Control
    Private Property WhenUpdateFocusAt As Control

    Protected Overridable Sub OnAfterEstadoChanged(e As EstadoChangedEventArgs)
        RaiseEvent AfterEstadoChanged(Me, e)
    End Sub

    Protected Overrides Sub OnLoad(e As EventArgs)

        MyBase.OnLoad(e)

        ' Icons and initialization use separate Try blocks, so a failure while loading icons still
        ' lets the subclass's Inicializar run.
        Try
            AgregarIconos()
        Catch ex As Exception
            Me.ShowError(ex)
        End Try

        Try
            Inicializar()
        Catch ex As Exception
            Me.ShowError(ex)
        End Try

    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean

        ' F4 accepts and Escape cancels from anywhere in the control. Returning True marks the key
        ' as handled, so the focused child control does not also receive it.
        If (keyData = Keys.F4) Then
            tsbAceptar.PerformClick()
            Return True
        End If

        If (keyData = Keys.Escape) Then
            tsbCancelar.PerformClick()
            Return True
        End If

        Return MyBase.ProcessCmdKey(msg, keyData)

    End Function

    Protected Sub Inicializar(ByVal newEntidad As Func(Of IEntidad),
                              ByVal whenNewFocusAt As Control,
                              ByVal whenUpdateFocusAt As Control)
        Me.NewEntidad = newEntidad
        Me.WhenNewFocusAt = whenNewFocusAt
        Me.WhenUpdateFocusAt = whenUpdateFocusAt
    End Sub

    Public Sub SetEntidad(entidad As IEntidad, empresaSeleccionada As Empresa)
        _Entidad = entidad
        _EmpresaSeleccionada = empresaSeleccionada
        ' This sets Consultar directly, which raises AfterEstadoChanged but leaves the toolbar
        ' buttons as they were.
        Estado = EstadoFormulario.Consultar
        MostrarEntidad(entidad)
    End Sub

    Public Sub HabilitarToolbar(enabled As Boolean)
        tbrEmpresa.Enabled = enabled
    End Sub

#Region "Iconos"
    Private Sub AgregarIconos()
        tsbAgregar.Image = My.Resources.agregar.ToBitmap()
        tsbModificar.Image = My.Resources.modificar.ToBitmap()
        tsbEliminar.Image = My.Resources.eliminar.ToBitmap()
        tsbAceptar.Image = My.Resources.aceptar.ToBitmap()
        tsbCancelar.Image = My.Resources.cancelar.ToBitmap()
    End Sub
#End Region

    Protected Overridable Sub Inicializar()
    End Sub

    Protected Overridable Sub MostrarEntidad(entidad As IEntidad)
    End Sub

    Protected Overridable Function CargarEntidad() As IEntidad
        Return Nothing
    End Function

    Protected Overridable Sub HabilitaControlesSegunEstado()
    End Sub

#Region "Datos"
    Protected Overridable Sub Insertar(entidad As IEntidad)
    End Sub
    Protected Overridable Sub Modificar(entidad As IEntidad)
    End Sub
    Protected Overridable Sub Eliminar(entidad As IEntidad)
    End Sub
#End Region

#Region "Toolbar Empresa"
    Private Sub tsbAgregar_Click(sender As Object, e As EventArgs) Handles tsbAgregar.Click
        Try
            ' SetEntidad first switches to Consultar with a fresh record from the factory, and
            ' then the state becomes Agregar. One click therefore raises AfterEstadoChanged twice.
            SetEntidad(NewEntidad.Invoke(), EmpresaSeleccionada)
            SetEstadoFormulario(EstadoFormulario.Agregar)
            WhenNewFocusAt.Focus()
        Catch ex As Exception
            Me.ShowError(ex)
        End Try
    End Sub

    Private Sub tsbModificar_Click(sender As Object, e As EventArgs) Handles tsbModificar.Click
        Try
            SetEstadoFormulario(EstadoFormulario.Modificar)
            WhenUpdateFocusAt.Focus()
        Catch ex As Exception
            Me.ShowError(ex)
        End Try
    End Sub

    Private Sub tsbEliminar_Click(sender As Object, e As EventArgs) Handles tsbEliminar.Click
        Try
            If Me.ShowPregunta("¿Desea eliminar el registro seleccionado?") = DialogResult.Yes Then
                ' CargarEntidad supplies the record built by the subclass. After deleting, the
                ' panel returns to Consultar and the host is asked to reload.
                Eliminar(CargarEntidad())
                SetEstadoFormulario(EstadoFormulario.Consultar)
                PerformRefreshDataSource()
            End If
        Catch ex As Exception
            Me.ShowError(ex)
        End Try
    End Sub

    Private Sub tsbAceptar_Click(sender As Object, e As EventArgs) Handles tsbAceptar.Click
        Try
            ' Only Agregar inserts; every other state goes to Modificar.
            If Estado = EstadoFormulario.Agregar Then
                Insertar(CargarEntidad())
            Else
                Modificar(CargarEntidad())
            End If
            ' This is reached only if persisting did not throw. Otherwise the panel stays in its
            ' edit state.
            SetEstadoFormulario(EstadoFormulario.Consultar)
            PerformRefreshDataSource()
        Catch ex As Exception
            Me.ShowError(ex)
        End Try
    End Sub

    Private Sub tsbCancelar_Click(sender As Object, e As EventArgs) Handles tsbCancelar.Click
        Try
            SetEstadoFormulario(EstadoFormulario.Consultar)
            ' Listeners receive Nothing as the EventArgs, so handlers must not read e.
            RaiseEvent RefrescarCurrentSelected(Me, Nothing)
        Catch ex As Exception
            Me.ShowError(ex)
        End Try
    End Sub

    Private Sub SetEstadoFormulario(ByVal estado As EstadoFormulario)
        Me.Estado = estado
        HabilitaControlesToolbarSegunEstado()
    End Sub

    Private Sub HabilitaControlesToolbarSegunEstado()
        ' The subclass hook runs before the buttons switch, and
        ' OnAfterHabilitaControlesToolbarSegunEstado runs after, so both see the new Estado.
        ' Consultar shows Agregar, Modificar and Eliminar; any other state shows only Aceptar and
        ' Cancelar.
        HabilitaControlesSegunEstado()
        tsbAgregar.Visible = (Me.Estado = EstadoFormulario.Consultar)
        tsbModificar.Visible = (Me.Estado = EstadoFormulario.Consultar)
        tsbEliminar.Visible = (Me.Estado = EstadoFormulario.Consultar)
        tsbAceptar.Visible = (Me.Estado <> EstadoFormulario.Consultar)
        tsbCancelar.Visible = (Me.Estado <> EstadoFormulario.Consultar)
        OnAfterHabilitaControlesToolbarSegunEstado()
    End Sub

    Protected Overridable Sub OnAfterHabilitaControlesToolbarSegunEstado()
    End Sub

#End Region

    ''' <summary>
    ''' This goes through the overridable OnRefreshDataSource, so a subclass can wrap or replace the
    ''' raising of RefreshDataSource. The event carries Nothing as its EventArgs.
    ''' </summary>
    Protected Sub PerformRefreshDataSource()
        OnRefreshDataSource()
    End Sub

    Protected Overridable Sub OnRefreshDataSource()
        RaiseEvent RefreshDataSource(Me, Nothing)
    End Sub

End Class
