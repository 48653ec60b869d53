' A user control for editing a device record (id, user, company) and the routes tied to it. The
' base control drives it: it calls these overrides to build the entity from the text boxes, show
' or clear it, and set controls by the form state. Saving goes to a new Reglas.Dispositivos
' object. Route changes go straight to Reglas.Rutas, and then the data source is refreshed.
Imports WebMovilAdmin.Entidades
Imports WebMovilAdmin.Extensions
Public Class DispositivoUserControl
    Inherits BaseUserControl

    Public Sub CargarComboRutas(empresa As Empresa)
    End Sub

    Protected Overrides Sub Inicializar()
        ' Passes the factory for new entities and the two text boxes the base control works with.
        MyBase.Inicializar(Function() New Dispositivo(), txtIdDispositivo, txtUsuario)
    End Sub

    Protected Overrides Function CargarEntidad() As IEntidad
        ' The company comes from the current selection, not from the form, so the device is saved
        ' under whichever company is selected.
        Return New Dispositivo() With {.IdDispositivo = txtIdDispositivo.Text, .Usuario = txtUsuario.Text, .IdEmpresa = EmpresaSeleccionada.IdEmpresa}
    End Function

    Protected Overrides Sub MostrarEntidad(entidad As IEntidad)
        If entidad IsNot Nothing Then
            txtIdDispositivo.Text = entidad.AsDispositivo.IdDispositivo
            txtUsuario.Text = entidad.AsDispositivo.Usuario
            dgvRutas.Visible = True
            ' ToArray binds the grid to a snapshot of the routes.
            dgvRutas.DataSource = entidad.AsDispositivo.Rutas.ToArray
        Else
            txtIdDispositivo.Text = String.Empty
            txtUsuario.Text = String.Empty
            dgvRutas.Visible = False
        End If
    End Sub

    Protected Overrides Sub HabilitaControlesSegunEstado()
        ' The id can be typed only when adding, so an existing device's key can't be changed while
        ' modifying.
        txtIdDispositivo.ReadOnly = (Estado <> EstadoFormulario.Agregar)
        txtUsuario.ReadOnly = Estado = EstadoFormulario.Consultar
        ' The route panel is enabled only in the Consultar state.
        pnlRutas.Enabled = Estado = EstadoFormulario.Consultar
    End Sub

    Protected Overrides Sub OnAfterHabilitaControlesToolbarSegunEstado()
        MyBase.OnAfterHabilitaControlesToolbarSegunEstado()
        tsbAceptar.Enabled = Estado <> EstadoFormulario.Consultar
    End Sub

    ''' <summary>
    ''' Each insert, modify or delete uses a new rule object.
    ''' </summary>
    Private Function GetRegla() As Reglas.Dispositivos
        Return New Reglas.Dispositivos
    End Function

    Protected Overrides Sub Insertar(entidad As IEntidad)
        GetRegla.InsertarDispositivo(entidad.AsDispositivo)
    End Sub

    Protected Overrides Sub Modificar(entidad As IEntidad)
        GetRegla.ModificarDispositivo(entidad.AsDispositivo)
    End Sub

    Protected Overrides Sub Eliminar(entidad As IEntidad)
        GetRegla.EliminarDispositivo(entidad.AsDispositivo)
    End Sub

    Private Sub tsbDispositivosAgregarRuta_Click(sender As System.Object, e As System.EventArgs) Handles tsbDispositivosAgregarRuta.Click
        Try
            Using ruta As New SeleccionarRutaUserControl
                Using dialogo As New Dialogo(ruta)
                    ' Routes are saved only if the dialog closes with OK.
                    If dialogo.ShowDialog(Me) = DialogResult.OK Then
                        Dim rutas As New Reglas.Rutas
                        rutas.InsertarDispositivoRutas(Entidad.AsDispositivo, ruta.RutasSeleccionadas)
                        ' Reloads the data so the grid shows the new routes.
                        PerformRefreshDataSource()
                    End If
                End Using
            End Using
        Catch ex As Exception
            Me.ShowError(ex)
        End Try
    End Sub

    Private Sub tsbDispositivoEliminarRuta_Click(sender As System.Object, e As System.EventArgs) Handles tsbDispositivoEliminarRuta.Click
        Try
            ' Nothing happens when no row is selected.
            Dim dispositivoRuta = dgvRutas.FilaSeleccionada(Of DispositivoRuta)()
            If dispositivoRuta IsNot Nothing Then
                If Me.ShowPregunta("¿Desea eliminar la ruta seleccionada?") = DialogResult.Yes Then
                    Dim rutas As New Reglas.Rutas
                    rutas.EliminarDispositivoRutas(Entidad.AsDispositivo, dispositivoRuta)
                    PerformRefreshDataSource()
                End If
            End If
        Catch ex As Exception
            ' Errors are shown to the user rather than passed on.
            Me.ShowError(ex)
        End Try
    End Sub
End Class
