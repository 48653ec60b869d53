' Main admin window that lets the user browse companies and, for the company picked in
' cmbEmpresas, its devices and requests. On load it sets toolbar icons and a filter combo; on show
' it initializes configuration, settles the tab control and checks the session token through
' TokenManagerComponent1. Picking a company reloads the device and request grids and the route
' combo of pnlDispositivo. The request grid obtains its filter values by raising
' SetFiltrosEventArgs, which this form answers from its combo and date pickers. Most steps sit in
' their own Try block, so a failure is shown with ShowError and the next step still runs.
Imports WebMovilAdmin.Entidades
Imports WebMovilAdmin.Extensions

Public Class Principal

    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)

        Try
            AgregarIconos()
        Catch ex As Exception
            ShowError(ex)
        End Try

        Try
            cmbEsInvalido.CargaDesdeEnum(GetType(TodosSiNo), False, False).SelectedValue = TodosSiNo.Todos
        Catch ex As Exception
            ShowError(ex)
        End Try

    End Sub

    Protected Overrides Sub OnShown(e As EventArgs)

        Try
            ' Configuration is set up before the tab switch and token check. On failure the
            ' program closes and the steps below do not run on the closed form.
            Configuracion.Inicializar()
        Catch ex As Exception
            ShowError(ex)
            Application.Exit()
            Return
        End Try

        MyBase.OnShown(e)

        Try
            ' Each assignment that changes the tab raises SelectedIndexChanged and so runs
            ' ShowPanelComboEmpresa. The sequence ends on tbpEmpresas, so the company selector
            ' panel starts hidden.
            tbcAdmin.SelectedTab = tbpDispositivos
            tbcAdmin.SelectedTab = tbpSolicitudes
            tbcAdmin.SelectedTab = tbpEmpresas
        Catch ex As Exception
            ShowError(ex)
        End Try

        Try
            TokenManagerComponent1.CheckToken(Me)
        Catch ex As Exception
            ShowError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' F5 is handed to Refrescar, as its label says.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean

        If (keyData = Keys.F5) Then
            ' PerformClick routes F5 through tsbRefrescar_Click, which gives it the same token
            ' check and error handling. Returning True keeps the key from being processed further.
            tsbRefrescar.PerformClick()
            Return True
        End If

        Return MyBase.ProcessCmdKey(msg, keyData)

    End Function

    Private Sub tsbRefrescar_Click(sender As Object, e As EventArgs) Handles tsbRefrescar.Click

        ' The token is checked before the grid reloads, so if CheckToken throws, the company grid
        ' is not refreshed.
        Try
            ' Verificar logueo
            TokenManagerComponent1.CheckToken(Me)

            ' Actualizar grilla de empresas
            dgvEmpresas.ActualizarDatos()

        Catch ex As Exception
            ShowError(ex)
        End Try

    End Sub

    Private Sub tsbCerrarSesion_Click(sender As Object, e As EventArgs) Handles tsbCerrarSesion.Click

        ' Logout runs before CheckToken, so the check sees the session already closed.
        Try
            ' Cerrar sesión
            TokenManagerComponent1.Logout()

            ' Chequear si se debe loguear
            TokenManagerComponent1.CheckToken(Me)

        Catch ex As Exception
            ShowError(ex)
        End Try

    End Sub

    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click

        Application.Exit()

    End Sub

    Private Sub AgregarIconos()
        tsbRefrescar.Image = My.Resources.refrescar.ToBitmap
        tsbCerrarSesion.Image = My.Resources.cerrar_sesion.ToBitmap
        tsbSalir.Image = My.Resources.salir.ToBitmap
        Me.Icon = My.Resources.icono
    End Sub

    Private Sub TokenManagerComponent1_LoginConfirmed(sender As Object, e As EventArgs) Handles TokenManagerComponent1.LoginConfirmed

        ' Actualizar grilla de empresas
        dgvEmpresas.ActualizarDatos()
    End Sub

    Private Sub cmbEmpresas_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbEmpresas.SelectedIndexChanged

        Try

            ' Obtener la empresa actualmente seleccionada
            Dim empresaSeleccionada As Empresa = cmbEmpresas.GetSeleccionado

            ' Mostrar la cantidad de dispositivos de la empresa seleccionada
            lblCantidadDispositivosEmpresaSeleccionada.Text = empresaSeleccionada.CantidadDispositivos.ToString

            ' Actualizar lista de dispositivos
            dgvDispositivos.ActualizarDatos()

            ' Actualizar lista de solicitudes
            dgvSolicitudes.ActualizarDatos()

            pnlDispositivo.CargarComboRutas(empresaSeleccionada)

        Catch ex As Exception
            ShowError(ex)
        End Try

    End Sub

    Private Sub tbcAdmin_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tbcAdmin.SelectedIndexChanged

        ' Mostrar/ocultar el panel del selector de empresas
        ShowPanelComboEmpresa()

    End Sub

    Private Sub ShowPanelComboEmpresa()

        Try
            ' The selector panel is hidden only on the companies tab. If SelectedTab is Nothing,
            ' Equals throws, and the error is shown.
            tlpComboEmpresa.Visible = Not tbcAdmin.SelectedTab.Equals(tbpEmpresas)

        Catch ex As Exception
            ShowError(ex)
        End Try

    End Sub

    Private Sub btnConsultarSolicitudes_Click(sender As Object, e As EventArgs) Handles btnConsultarSolicitudes.Click

        dgvSolicitudes.ActualizarDatos()

    End Sub

    Private Sub dgvSolicitudes_SetFiltrosEventArgs(sender As Object, e As Controles.OnSetFiltrosEventArgs) Handles dgvSolicitudes.SetFiltrosEventArgs

        Try
            ' These values are read from the controls only when the grid raises this event, not
            ' when the pickers change. A new date takes effect on the next ActualizarDatos, for
            ' example from btnConsultarSolicitudes.
            dgvSolicitudes.EsInvalida = DirectCast(cmbEsInvalido.SelectedValue, TodosSiNo)
            dgvSolicitudes.FechaDesde = dtpFechaDesde.ValueAsNullable
            dgvSolicitudes.FechaHasta = dtpFechaHasta.ValueAsNullable

        Catch ex As Exception
            ShowError(ex)
        End Try

    End Sub

End Class
