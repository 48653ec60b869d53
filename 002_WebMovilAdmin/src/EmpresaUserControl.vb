' Backs an editing control for a company record by overriding the base form's hooks. CargarEntidad
' turns the control values into an Empresa, and MostrarEntidad does the reverse or resets the
' fields when given Nothing. The base form's Estado decides which fields can be edited. Insert,
' update and delete each pass the entity to a new Empresas rule object. A button copies the
' linking panel's image to the clipboard.
Imports WebMovilAdmin.Entidades
Imports WebMovilAdmin.Extensions
Imports WebMovilAdmin.Reglas

Public Class EmpresaUserControl

#Region "Métodos Protegidos"

    Protected Overrides Sub Inicializar()
        Inicializar(Function() New Empresa(), txtIdEmpresa, txtNombreEmpresa)
    End Sub

    Protected Overrides Function CargarEntidad() As IEntidad
        ' A device count shown as 0 because the entity had none comes back as 0 here, not Nothing.
        Return New Empresa() With {.IdEmpresa = Convert.ToInt32(txtIdEmpresa.Value), .NombreEmpresa = txtNombreEmpresa.Text, .CantidadDispositivos = Convert.ToInt32(txtCantidadDispositivos.Value), .HabilitadaParaGestion = chbHabilitadaParaGestion.Checked}
    End Function

    Protected Overrides Sub MostrarEntidad(entidad As IEntidad)
        If entidad IsNot Nothing Then
            txtIdEmpresa.Value = entidad.AsEmpresa.IdEmpresa
            txtNombreEmpresa.Text = entidad.AsEmpresa.NombreEmpresa
            If entidad.AsEmpresa.CantidadDispositivos.HasValue Then
                txtCantidadDispositivos.Value = entidad.AsEmpresa.CantidadDispositivos.Value
            Else
                txtCantidadDispositivos.Value = 0
            End If
            chbHabilitadaParaGestion.Checked = entidad.AsEmpresa.HabilitadaParaGestion
            ' The linking info is built from only the id and name, with the last two arguments
            ' empty, and then shown in pnlVincular.
            pnlVincular.MostrarCodigo(New Vinculacion().GetInfoParaVinculacion(entidad.AsEmpresa.IdEmpresa, entidad.AsEmpresa.NombreEmpresa, String.Empty, String.Empty))
        Else
            ' With no entity, every field goes back to its blank default and the linking code is
            ' cleared.
            txtIdEmpresa.Value = 0
            txtNombreEmpresa.Text = String.Empty
            txtCantidadDispositivos.Value = 0
            chbHabilitadaParaGestion.Checked = False
            pnlVincular.LimpiarCodigo()
        End If
    End Sub

    Protected Overrides Sub HabilitaControlesSegunEstado()
        ' The id can be typed only while adding; the other fields are locked only while
        ' consulting.
        txtIdEmpresa.Enabled = (Estado = EstadoFormulario.Agregar)
        txtNombreEmpresa.ReadOnly = (Estado = EstadoFormulario.Consultar)
        txtCantidadDispositivos.Enabled = (Estado <> EstadoFormulario.Consultar)
        chbHabilitadaParaGestion.Enabled = (Estado <> EstadoFormulario.Consultar)
    End Sub

    Private Function GetRegla() As Empresas
        ' Each call makes a new rule object, so nothing is kept between operations.
        Return New Empresas()
    End Function

    Protected Overrides Sub Insertar(entidad As IEntidad)
        GetRegla().InsertarEmpresa(entidad.AsEmpresa)
    End Sub

    Protected Overrides Sub Modificar(entidad As IEntidad)
        GetRegla().ModificarEmpresa(entidad.AsEmpresa)
    End Sub

    Protected Overrides Sub Eliminar(entidad As IEntidad)
        GetRegla().EliminarEmpresa(entidad.AsEmpresa)
    End Sub

#End Region

#Region "Eventos de los Controles"

    Private Sub btnCopiar_Click(sender As Object, e As EventArgs) Handles btnCopiar.Click
        Try
            ' Any clipboard or image failure is shown through ShowError instead of being raised.
            Clipboard.SetImage(pnlVincular.BackgroundImage)
        Catch ex As Exception
            Me.ShowError(ex)
        End Try
    End Sub

#End Region

End Class
