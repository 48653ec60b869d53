Imports System.Drawing
Imports System.IO
Imports System.Security.Authentication
Imports WebMovilAdmin.Controles
Imports WebMovilAdmin.Datos.WebApi
Imports WebMovilAdmin.Reglas

''' <summary>
''' One test for each job of JOBS.md, through the program's own classes against the stand-in.
''' </summary>
Public Class TrabajosTests

    <Fact>
    Sub Inicio_SinLicenciaValidaNoArranca()
        ' This is the path ConfiguracionHelper reads; only the Try below writes it, and its
        ' Finally removes it again.
        Dim archivo = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "WebMovilAdmin.json")
        ' Expects the blank-licence message, the first of the two throws in ValidaLicencia.
        Dim ex = Assert.ThrowsAny(Of Exception)(Sub() Configuracion.Inicializar())
        Assert.Contains("No se ha encontrado la licencia", ex.Message)

        ' Settings read from the file with a licence in them are refused too.
        File.WriteAllText(archivo, "{""Licencia"":""ABC-123"",""BaseUrlAdmin"":""http://127.0.0.1:1/""}")
        Try
            ' A non-blank licence such as ABC-123 passes the blank check and reaches the second
            ' throw, which refuses any licence.
            ex = Assert.ThrowsAny(Of Exception)(Sub() Configuracion.Inicializar())
            Assert.Contains("no es válida", ex.Message)
        Finally
            ' Runs even when an assertion fails, so no licence file is left for a later call of
            ' Inicializar.
            File.Delete(archivo)
        End Try
    End Sub

    <Fact>
    Sub Login_DaElTokenDeLaApi_YRechazaUnaClaveErronea()
        ' Only Preparar is called, because the dialog itself must make the login.
        Ambiente.Preparar()
        Using f As New Login()
            f.txtUsuario.Text = "admin"
            f.txtClave.Text = "admin"
            ' The form is shown because a Button's PerformClick does nothing while the button
            ' cannot be selected, as on a hidden form.
            f.Show()
            f.btnAceptar.PerformClick()
            ' btnAceptar_Click sets OK only after Reglas.Usuarios.Login has returned, so this also
            ' proves the call succeeded.
            Assert.Equal(DialogResult.OK, f.DialogResult)
            ' ApiAdmin.Login copies the user's IdEmpresa into the Token, and 0 is the value
            ' expected for the admin user.
            Assert.Equal(0, f.Token.IdEmpresa)
            Assert.Contains(Roles.Admin, f.Token.Roles)
            ' The token expires at Now plus the 3600 seconds Preparar gave ApiAdmin, so it is
            ' expected to be current.
            Assert.False(f.Token.EstoyVencido())
        End Using

        ' A wrong password makes ApiAdmin.Login answer 401 Unauthorized, which Reglas.Usuarios is
        ' expected to raise as an AuthenticationException with this text.
        Dim ex = Assert.Throws(Of AuthenticationException)(Function() New Reglas.Usuarios().Login("admin", "otra"))
        Assert.Equal("Usuario o Contraseña inválida", ex.Message)
    End Sub

    <Fact>
    Sub Principal_LlenaEmpresasYSelector_YMuestraLosDispositivosDeLaSeleccionada()
        Ambiente.Ingresar("admin")
        ' EnVentana installs the Windows Forms synchronization context and answers modal windows.
        ' Esperar pumps messages, so the window's loads can finish on this thread.
        EnVentana(
            Sub(mensajes)
                Using p = Ambiente.Principal()
                    p.tsbRefrescar.PerformClick()
                    ' The admin token passes PuedeVer for every company, so the selector and the
                    ' grid each get at least two.
                    Assert.True(Esperar(Function() p.cmbEmpresas.Items.Count >= 2 AndAlso p.dgvEmpresas.Rows.Count >= 2))
                    Assert.Equal("Distribuidora Norte", p.cmbEmpresas.GetSeleccionado().NombreEmpresa)
                    Assert.True(Esperar(Function() p.dgvDispositivos.Rows.Count = 1))
                    ' There is one device row but the label reads 3, so the label shows the
                    ' company's allowed device count, not the rows; the second company shows 1 the
                    ' same way.
                    Assert.Equal("3", p.lblCantidadDispositivosEmpresaSeleccionada.Text)
                    Assert.Equal("N-001", p.dgvDispositivos.Rows(0).Cells("dispositivosIdDispositivo").Value)

                    p.cmbEmpresas.SelectedIndex = 1
                    ' Both the count and the id are checked, since the first company's old row
                    ' also gives a count of 1.
                    Assert.True(Esperar(Function() p.dgvDispositivos.Rows.Count = 1 AndAlso "S-001".Equals(p.dgvDispositivos.Rows(0).Cells("dispositivosIdDispositivo").Value)))
                    Assert.Equal("1", p.lblCantidadDispositivosEmpresaSeleccionada.Text)
                End Using
            End Sub)
    End Sub

    <Fact>
    Sub Empresas_AltaModificacionBajaDesdeElPanel()
        Ambiente.Ingresar("admin")
        EnVentana(
            Sub(mensajes)
                Using p = Ambiente.Principal()
                    Dim panel = p.pnlEmpresa
                    p.tsbRefrescar.PerformClick()
                    ' The test also waits for the panel, because PerformClick needs its buttons
                    ' enabled.
                    Assert.True(Esperar(Function() p.dgvEmpresas.Rows.Count >= 2 AndAlso panel.Enabled))

                    ' A code that exists is refused, and the panel stays in edit mode.
                    panel.tsbAgregar.PerformClick()
                    ' Id 1 already exists, so GuardarEmpresa refuses the POST with
                    ' EmpresaInvalida; the box shows its code, a dash, then the message.
                    panel.txtIdEmpresa.Value = 1
                    panel.txtNombreEmpresa.Text = "Transportes Este"
                    panel.tsbAceptar.PerformClick()
                    ' EnVentana's timer answered the message box Yes and recorded its text here.
                    Assert.Equal({"1001 - La empresa 1 ya existe."}, mensajes)
                    Assert.False(p.dgvEmpresas.Enabled)

                    ' Only the id changes; the name typed before is kept, and the next Aceptar
                    ' sends it with id 3.
                    panel.txtIdEmpresa.Value = 3
                    panel.tsbAceptar.PerformClick()
                    Assert.True(Esperar(Function() Fila(Of Empresa)(p.dgvEmpresas, Function(e) e.IdEmpresa = 3 AndAlso e.NombreEmpresa = "Transportes Este") IsNot Nothing))

                    p.dgvEmpresas.CurrentCell = Fila(Of Empresa)(p.dgvEmpresas, Function(e) e.IdEmpresa = 3).Cells(0)
                    ' Modificar sends a PUT, which ApiAdmin applies by replacing the company in
                    ' its list.
                    panel.tsbModificar.PerformClick()
                    panel.txtNombreEmpresa.Text = "Transportes del Este"
                    panel.tsbAceptar.PerformClick()
                    Assert.True(Esperar(Function() Fila(Of Empresa)(p.dgvEmpresas, Function(e) e.NombreEmpresa = "Transportes del Este") IsNot Nothing))

                    ' The grid and the company selector share the list, so the row selects the company
                    ' there too; its devices and requests load before it is deleted.
                    p.dgvEmpresas.CurrentCell = Fila(Of Empresa)(p.dgvEmpresas, Function(e) e.IdEmpresa = 3).Cells(0)
                    Assert.True(Esperar(Function() p.dgvDispositivos.Enabled AndAlso p.dgvSolicitudes.Enabled))
                    ' Eliminar asks for confirmation first; once EnVentana answers Yes, ApiAdmin
                    ' deletes the company and all of its devices.
                    panel.tsbEliminar.PerformClick()
                    Assert.True(Esperar(Function() p.dgvEmpresas.Enabled AndAlso Fila(Of Empresa)(p.dgvEmpresas, Function(e) e.IdEmpresa = 3) Is Nothing))
                    ' Exactly two boxes appear, in order, so the delete raised no error box.
                    Assert.Equal({"1001 - La empresa 1 ya existe.", "¿Desea eliminar el registro seleccionado?"}, mensajes)

                    ' With no company selector linked, the selected row still reaches the panel.
                    p.dgvEmpresas.EmpresaComboBox = Nothing
                    p.dgvEmpresas.CurrentCell = Fila(Of Empresa)(p.dgvEmpresas, Function(e) e.IdEmpresa = 1).Cells(0)
                    Assert.Equal("Distribuidora Norte", panel.txtNombreEmpresa.Text)
                    ' Selecting a row with the selector unlinked opened no further message box.
                    Assert.Equal(2, mensajes.Count)
                End Using
            End Sub)
    End Sub

    <Fact>
    Sub Vinculacion_MuestraElQRDelJsonDeVinculacion()
        ' Preparar alone sets Configuracion.Actual, whose BaseUrlWebMovil the JSON is expected to
        ' hold; no login is made.
        Ambiente.Preparar()
        Dim info = New Vinculacion().GetInfoParaVinculacion(1, "Distribuidora Norte", String.Empty, String.Empty)
        ' CodigoEmpresa and NombreEmpresa must appear side by side and in that order in the
        ' serialized JSON.
        Assert.Contains("""CodigoEmpresa"":1,""NombreEmpresa"":""Distribuidora Norte""", info)
        Assert.Contains(Configuracion.Actual.BaseUrlWebMovil, info)

        Using visor As New QRViewer()
            visor.MostrarCodigo(info)
            Dim imagen = CType(visor.BackgroundImage, Bitmap)
            Assert.Equal(imagen.Width, imagen.Height)
            ' A quiet zone of four white modules, then the dark corner of the finder pattern.
            Assert.Equal(Color.White.ToArgb(), imagen.GetPixel(5, 5).ToArgb())
            ' At 10 pixels per module, as GenerarQR draws, the four-module quiet zone covers
            ' pixels 0 to 39. So pixel 5 is white border and pixel 45 falls in the finder
            ' pattern's first module, which spans pixels 40 to 49.
            Assert.Equal(Color.Black.ToArgb(), imagen.GetPixel(45, 45).ToArgb())
        End Using
    End Sub

    <Fact>
    Sub Dispositivos_AltaModificacionBajaDesdeElPanel()
        Ambiente.Ingresar("admin")
        EnVentana(
            Sub(mensajes)
                Using p = Ambiente.Principal()
                    Dim panel = p.pnlDispositivo
                    p.tsbRefrescar.PerformClick()
                    ' After the refresh the first company is selected, and the grid holds its one
                    ' device.
                    Assert.True(Esperar(Function() p.dgvDispositivos.Rows.Count = 1 AndAlso panel.Enabled))

                    panel.tsbAgregar.PerformClick()
                    panel.txtIdDispositivo.Text = "N-900"
                    panel.txtUsuario.Text = "Ana"
                    ' POST dispositivo: the company holds 1 device against its limit of 3. Since 1
                    ' < 3, GuardarDispositivo adds it.
                    panel.tsbAceptar.PerformClick()
                    ' IdEmpresa 1 is checked too, being the company selected when the device was
                    ' added.
                    Assert.True(Esperar(Function() Fila(Of Dispositivo)(p.dgvDispositivos, Function(d) d.IdDispositivo = "N-900" AndAlso d.IdEmpresa = 1) IsNot Nothing))

                    p.dgvDispositivos.CurrentCell = Fila(Of Dispositivo)(p.dgvDispositivos, Function(d) d.IdDispositivo = "N-900").Cells(0)
                    panel.tsbModificar.PerformClick()
                    panel.txtUsuario.Text = "Ana María"
                    ' In ApiAdmin the PUT changes only Usuario, so the row keeps the id N-900.
                    panel.tsbAceptar.PerformClick()
                    Assert.True(Esperar(Function() Fila(Of Dispositivo)(p.dgvDispositivos, Function(d) d.Usuario = "Ana María") IsNot Nothing))

                    p.dgvDispositivos.CurrentCell = Fila(Of Dispositivo)(p.dgvDispositivos, Function(d) d.IdDispositivo = "N-900").Cells(0)
                    ' EnVentana confirms the delete with Yes, and the grid returns to its one
                    ' earlier row.
                    panel.tsbEliminar.PerformClick()
                    Assert.True(Esperar(Function() p.dgvDispositivos.Enabled AndAlso p.dgvDispositivos.Rows.Count = 1))
                    ' Only the confirmation appeared, so neither the add nor the edit raised an
                    ' error box.
                    Assert.Equal({"¿Desea eliminar el registro seleccionado?"}, mensajes)
                End Using
            End Sub)
    End Sub

    <Fact>
    Sub Rutas_VinculaDesdeElDialogoYDesvinculaDesdeElPanel()
        Ambiente.Ingresar("admin")
        ' The route dialog: Aceptar with no route chosen is refused and the dialog stays open;
        ' then Costa is chosen.
        Dim elegir = Sub(dialogo As Form)
                         ' The route grid is the first control of the dialog's content panel.
                         Dim rutas = CType(CType(dialogo, Dialogo).pnlContent.Controls(0), SeleccionarRutaUserControl).dgvRutas
                         ' With no row selected, the first Aceptar is refused with a box. This
                         ' handler runs through BeginInvoke, outside the timer tick, so that box
                         ' is still answered.
                         rutas.ClearSelection()
                         CType(dialogo, Dialogo).btnAceptar.PerformClick()
                         Fila(Of Ruta)(rutas, Function(r) r.IdRuta = 11).Selected = True
                         ' The second Aceptar, with route 11 selected, is expected to close the
                         ' dialog.
                         CType(dialogo, Dialogo).btnAceptar.PerformClick()
                     End Sub
        EnVentana(
            Sub(mensajes)
                Using p = Ambiente.Principal()
                    Dim panel = p.pnlDispositivo
                    ' Reads the routes from the Dispositivo bound to N-001's row, so each call
                    ' sees the grid's current data.
                    Dim rutasDe = Function() CType(Fila(Of Dispositivo)(p.dgvDispositivos, Function(d) d.IdDispositivo = "N-001").DataBoundItem, Dispositivo).Rutas.Select(Function(r) r.IdRuta)
                    p.tsbRefrescar.PerformClick()
                    Assert.True(Esperar(Function() p.dgvDispositivos.Rows.Count = 1 AndAlso panel.Enabled))

                    ' The modal route dialog keeps this call waiting until the elegir handler has
                    ' answered it.
                    panel.tsbDispositivosAgregarRuta.PerformClick()
                    Assert.Equal({"Debe seleccionar una Ruta"}, mensajes)
                    ' POST ruta adds route 11 beside the route 10 already linked; VincularRutas
                    ' skips a route that is already there.
                    Assert.True(Esperar(Function() panel.Enabled AndAlso rutasDe().Count() = 2))
                    Assert.Equal({10, 11}, rutasDe().OrderBy(Function(id) id))

                    panel.dgvRutas.CurrentCell = Fila(Of DispositivoRuta)(panel.dgvRutas, Function(r) r.IdRuta = 11).Cells(0)
                    ' DELETE ruta removes each link of N-001 that has IdRuta 11.
                    panel.tsbDispositivoEliminarRuta.PerformClick()
                    Assert.True(Esperar(Function() panel.Enabled AndAlso rutasDe().Count() = 1))
                    Assert.Equal({10}, rutasDe())
                End Using
            End Sub, elegir)
    End Sub

    <Fact>
    Sub Solicitudes_FiltraPorEmpresaValidezYFechas()
        Ambiente.Ingresar("admin")
        ' The URL carries whole seconds, so the range starts at a fresh second.
        Threading.Thread.Sleep(1000 - Now.Millisecond)
        ' If Now reads 12.300 s, the sleep lasts 700 ms, so desde falls just after a whole second.
        ' Dropping its milliseconds in the URL then moves the bound back only a few milliseconds,
        ' never before the login.
        Dim desde = Now
        ' Company 2 already has its one allowed device, so the insert is refused with
        ' CantidadDispositivosExcedida. GuardarDispositivo set IdEmpresa 2 and IdDispositivo S-901
        ' on the log entry before that check.
        Assert.Throws(Of ErrorResponseException)(Sub() Call New Reglas.Dispositivos().InsertarDispositivo(New Dispositivo With {.IdEmpresa = 2, .IdDispositivo = "S-901"}))
        ' This valid request is logged under company 2, taken from its empresa=2 query.
        Call New Reglas.Dispositivos().GetDispositivos(2)

        Dim solicitudes As New Reglas.Solicitudes()
        ' Single holds because desde leaves out refused company 2 requests made earlier, by any
        ' test sharing the one ApiAdmin.
        Dim invalidas = solicitudes.GetSolicitudes(2, TodosSiNo.SI, desde, Nothing)
        Assert.Equal("S-901", invalidas.Single().IdDispositivo)
        Assert.Equal("admin", invalidas.Single().Solicitante)
        Dim validas = solicitudes.GetSolicitudes(2, TodosSiNo.NO, desde, Now.AddMinutes(1))
        ' All and Contains are used instead of counts, because each GetSolicitudes call is itself
        ' logged under company 2 after it is answered.
        Assert.All(validas, Sub(s) Assert.False(s.EsInvalido))
        ' The log keeps the path and query as received, trailing slash included.
        Assert.Contains(validas, Function(s) s.Uri = "/api/dispositivo/?empresa=2")
        ' A range that starts a minute ahead holds no request.
        Assert.Empty(solicitudes.GetSolicitudes(2, TodosSiNo.TODOS, Now.AddMinutes(1), Nothing))
    End Sub

    <Fact>
    Sub CerrarSesionOF5ConTokenVencido_PidenIngresarDeNuevo()
        Ambiente.Ingresar("admin")
        Dim manager = TokenManager.GetInstancia()
        Dim ingresos = 0
        ' Answers each Login dialog EnVentana meets with the admin credentials and counts how many
        ' there were.
        Dim ingresar = Sub(login As Form)
                           ingresos += 1
                           CType(login, Login).txtUsuario.Text = "admin"
                           CType(login, Login).txtClave.Text = "admin"
                           CType(login, Login).btnAceptar.PerformClick()
                       End Sub
        EnVentana(
            Sub(mensajes)
                ' A closed window no longer loads its companies on a login.
                Dim cerrada = Ambiente.Principal()
                ' This window is disposed before the other opens, so only the open window should
                ' reload after the login below.
                cerrada.Dispose()
                Using p = Ambiente.Principal()
                    ' Cerrar sesión opens the Login dialog, which ingresar fills and confirms.
                    p.tsbCerrarSesion.PerformClick()
                    Assert.Equal(1, ingresos)
                    Assert.True(Esperar(Function() p.dgvEmpresas.Rows.Count >= 2))
                    Assert.Null(cerrada.dgvEmpresas.DataSource)

                    ' This token expired a minute ago and ApiAdmin never issued its id; the client
                    ' is expected to notice the expiry first.
                    Ambiente.PonerToken(New Token(Guid.NewGuid().ToString(), 0, Now.AddMinutes(-1), {Roles.Admin}))
                    Assert.False(manager.IsInRole(Roles.Admin))
                    ' &H100 is WM_KEYDOWN. F5 with the expired token must be handled, returning
                    ' True, and must open Login again.
                    Assert.True(p.PreProcessMessage(Message.Create(p.Handle, &H100, New IntPtr(Keys.F5), IntPtr.Zero)))
                    Assert.Equal(2, ingresos)
                    Assert.True(manager.IsInRole(Roles.Admin))
                    ' No message box appeared during either login.
                    Assert.Empty(mensajes)
                End Using
            End Sub, ingresar)

        ' After Logout, the client is expected to refuse the call itself with Token Vencido.
        manager.Logout()
        Dim ex = Assert.Throws(Of AuthenticationException)(Function() New Reglas.Empresas().GetEmpresas())
        Assert.Equal("Token Vencido", ex.Message)
    End Sub

    <Fact>
    Sub Version_DaLaDeLaApiYLaDelCliente()
        Ambiente.Ingresar("admin")
        Dim version = New Reglas.Version().GetVersion()
        ' VersionApi comes from datos.json, and the client's own version travels in the version
        ' header.
        Assert.Equal("1.0.0.0", version.VersionApi)
        Assert.Equal("1.0.0.0", version.VersionWebMovilAdmin)
        ' Equal versions give CompareTo 0 and Math.Sign 0, so this holds only while MismaVersion
        ' has the value 0.
        Assert.Equal(VersionRequiereActualizar.MismaVersion, version.RequiereActualizar)
    End Sub

End Class
