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
        Dim archivo = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "WebMovilAdmin.json")
        Dim ex = Assert.ThrowsAny(Of Exception)(Sub() Configuracion.Inicializar())
        Assert.Contains("No se ha encontrado la licencia", ex.Message)

        ' Settings read from the file with a licence in them are refused too.
        File.WriteAllText(archivo, "{""Licencia"":""ABC-123"",""BaseUrlAdmin"":""http://127.0.0.1:1/""}")
        Try
            ex = Assert.ThrowsAny(Of Exception)(Sub() Configuracion.Inicializar())
            Assert.Contains("no es válida", ex.Message)
        Finally
            File.Delete(archivo)
        End Try
    End Sub

    <Fact>
    Sub Login_DaElTokenDeLaApi_YRechazaUnaClaveErronea()
        Ambiente.Preparar()
        Using f As New Login()
            f.txtUsuario.Text = "admin"
            f.txtClave.Text = "admin"
            f.Show()
            f.btnAceptar.PerformClick()
            Assert.Equal(DialogResult.OK, f.DialogResult)
            Assert.Equal(0, f.Token.IdEmpresa)
            Assert.Contains(Roles.Admin, f.Token.Roles)
            Assert.False(f.Token.EstoyVencido())
        End Using

        Dim ex = Assert.Throws(Of AuthenticationException)(Function() New Reglas.Usuarios().Login("admin", "otra"))
        Assert.Equal("Usuario o Contraseña inválida", ex.Message)
    End Sub

    <Fact>
    Sub Principal_LlenaEmpresasYSelector_YMuestraLosDispositivosDeLaSeleccionada()
        Ambiente.Ingresar("admin")
        Using p As New Principal()
            ' The form is not shown (that would run the licence check); its load step runs alone.
            GetType(Form).GetMethod("OnLoad", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(p, {EventArgs.Empty})
            p.tsbRefrescar.PerformClick()
            Assert.True(Esperar(Function() p.cmbEmpresas.Items.Count >= 2 AndAlso p.dgvEmpresas.Rows.Count >= 2))
            Assert.Equal("Distribuidora Norte", p.cmbEmpresas.GetSeleccionado().NombreEmpresa)
            Assert.True(Esperar(Function() p.dgvDispositivos.Rows.Count = 1))
            Assert.Equal("3", p.lblCantidadDispositivosEmpresaSeleccionada.Text)
            Assert.Equal("N-001", p.dgvDispositivos.Rows(0).Cells("dispositivosIdDispositivo").Value)

            p.cmbEmpresas.SelectedIndex = 1
            Assert.True(Esperar(Function() p.dgvDispositivos.Rows.Count = 1 AndAlso "S-001".Equals(p.dgvDispositivos.Rows(0).Cells("dispositivosIdDispositivo").Value)))
            Assert.Equal("1", p.lblCantidadDispositivosEmpresaSeleccionada.Text)
        End Using
    End Sub

    <Fact>
    Sub Empresas_AltaModificacionBaja()
        Ambiente.Ingresar("admin")
        Dim reglas As New Reglas.Empresas()
        reglas.InsertarEmpresa(New Empresa With {.IdEmpresa = 50, .NombreEmpresa = "Nueva", .CantidadDispositivos = 2})
        Assert.Equal("Nueva", reglas.GetEmpresas().Single(Function(e) e.IdEmpresa = 50).NombreEmpresa)

        reglas.ModificarEmpresa(New Empresa With {.IdEmpresa = 50, .NombreEmpresa = "Renombrada", .CantidadDispositivos = 4, .HabilitadaParaGestion = True})
        Dim modificada = reglas.GetEmpresas().Single(Function(e) e.IdEmpresa = 50)
        Assert.Equal("Renombrada", modificada.NombreEmpresa)
        Assert.Equal(4, modificada.CantidadDispositivos)

        reglas.EliminarEmpresa(modificada)
        Assert.DoesNotContain(reglas.GetEmpresas(), Function(e) e.IdEmpresa = 50)
    End Sub

    <Fact>
    Sub Vinculacion_MuestraElQRDelJsonDeVinculacion()
        Ambiente.Preparar()
        Dim info = New Vinculacion().GetInfoParaVinculacion(1, "Distribuidora Norte", String.Empty, String.Empty)
        Assert.Contains("""CodigoEmpresa"":1,""NombreEmpresa"":""Distribuidora Norte""", info)
        Assert.Contains(Configuracion.Actual.BaseUrlWebMovil, info)

        Using visor As New QRViewer()
            visor.MostrarCodigo(info)
            Dim imagen = CType(visor.BackgroundImage, Bitmap)
            Assert.Equal(imagen.Width, imagen.Height)
            ' A quiet zone of four white modules, then the dark corner of the finder pattern.
            Assert.Equal(Color.White.ToArgb(), imagen.GetPixel(5, 5).ToArgb())
            Assert.Equal(Color.Black.ToArgb(), imagen.GetPixel(45, 45).ToArgb())
        End Using
    End Sub

    <Fact>
    Sub Dispositivos_AltaModificacionBaja()
        Ambiente.Ingresar("admin")
        Dim reglas As New Reglas.Dispositivos()
        reglas.InsertarDispositivo(New Dispositivo With {.IdEmpresa = 1, .IdDispositivo = "N-900", .Usuario = "Ana"})
        reglas.ModificarDispositivo(New Dispositivo With {.IdEmpresa = 1, .IdDispositivo = "N-900", .Usuario = "Ana María"})
        Assert.Equal("Ana María", reglas.GetDispositivos(1).Single(Function(d) d.IdDispositivo = "N-900").Usuario)

        reglas.EliminarDispositivo(New Dispositivo With {.IdEmpresa = 1, .IdDispositivo = "N-900"})
        Assert.DoesNotContain(reglas.GetDispositivos(1), Function(d) d.IdDispositivo = "N-900")
    End Sub

    <Fact>
    Sub Rutas_VinculaYDesvinculaRutasDeUnDispositivo()
        Ambiente.Ingresar("admin")
        Dim rutas As New Reglas.Rutas()
        Dim costa = rutas.GetRutas(0).Single(Function(r) r.IdRuta = 11)
        Dim dispositivo = New Reglas.Dispositivos().GetDispositivos(1).Single(Function(d) d.IdDispositivo = "N-001")

        rutas.InsertarDispositivoRutas(dispositivo, {costa})
        dispositivo = New Reglas.Dispositivos().GetDispositivos(1).Single(Function(d) d.IdDispositivo = "N-001")
        Assert.Equal({10, 11}, dispositivo.Rutas.Select(Function(r) r.IdRuta).OrderBy(Function(id) id))

        rutas.EliminarDispositivoRutas(dispositivo, dispositivo.Rutas.Single(Function(r) r.IdRuta = 11))
        dispositivo = New Reglas.Dispositivos().GetDispositivos(1).Single(Function(d) d.IdDispositivo = "N-001")
        Assert.Equal({10}, dispositivo.Rutas.Select(Function(r) r.IdRuta))
    End Sub

    <Fact>
    Sub Solicitudes_FiltraPorEmpresaValidezYFechas()
        Ambiente.Ingresar("admin")
        ' The URL carries whole seconds, so the range starts at a fresh second.
        Threading.Thread.Sleep(1000 - Now.Millisecond)
        Dim desde = Now
        Assert.Throws(Of ErrorResponseException)(Sub() Call New Reglas.Dispositivos().InsertarDispositivo(New Dispositivo With {.IdEmpresa = 2, .IdDispositivo = "S-901"}))
        Call New Reglas.Dispositivos().GetDispositivos(2)

        Dim solicitudes As New Reglas.Solicitudes()
        Dim invalidas = solicitudes.GetSolicitudes(2, TodosSiNo.SI, desde, Nothing)
        Assert.Equal("S-901", invalidas.Single().IdDispositivo)
        Assert.Equal("admin", invalidas.Single().Solicitante)
        Dim validas = solicitudes.GetSolicitudes(2, TodosSiNo.NO, desde, Now.AddMinutes(1))
        Assert.All(validas, Sub(s) Assert.False(s.EsInvalido))
        Assert.Contains(validas, Function(s) s.Uri = "/api/dispositivo/?empresa=2")
        Assert.Empty(solicitudes.GetSolicitudes(2, TodosSiNo.TODOS, Now.AddMinutes(1), Nothing))
    End Sub

    <Fact>
    Sub CerrarSesion_OTokenVencido_PidenIngresarDeNuevo()
        Ambiente.Ingresar("admin")
        Dim manager = TokenManager.GetInstancia()
        Assert.True(manager.IsInRole(Roles.Admin))

        manager.Logout()
        Assert.False(manager.IsInRole(Roles.Admin))
        Dim ex = Assert.Throws(Of AuthenticationException)(Function() New Reglas.Empresas().GetEmpresas())
        Assert.Equal("Token Vencido", ex.Message)

        Ambiente.PonerToken(New Token(Guid.NewGuid().ToString(), 0, Now.AddMinutes(-1), {Roles.Admin}))
        Assert.False(manager.IsInRole(Roles.Admin))
        Assert.Throws(Of AuthenticationException)(Function() New Reglas.Dispositivos().GetDispositivos(1))
    End Sub

    <Fact>
    Sub Version_DaLaDeLaApiYLaDelCliente()
        Ambiente.Ingresar("admin")
        Dim version = New Reglas.Version().GetVersion()
        Assert.Equal("1.0.0.0", version.VersionApi)
        Assert.Equal("1.0.0.0", version.VersionWebMovilAdmin)
        Assert.Equal(VersionRequiereActualizar.MismaVersion, version.RequiereActualizar)
    End Sub

End Class
