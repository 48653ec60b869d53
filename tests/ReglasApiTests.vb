Imports WebMovilAdmin.Datos.WebApi

''' <summary>
''' The stand-in's rules as the client meets them: the scope of a company user's token, and the
''' API's refusals that come back as ErrorResponse messages.
''' </summary>
Public Class ReglasApiTests

    <Fact>
    Sub UsuarioDeEmpresa_SoloVeSuEmpresaSusDispositivosYRutas()
        Ambiente.Ingresar("norte")
        Assert.Equal({1}, New Reglas.Empresas().GetEmpresas().Select(Function(e) e.IdEmpresa))
        Assert.All(New Reglas.Rutas().GetRutas(0), Sub(r) Assert.Equal(1, r.IdEmpresa))

        Dim ex = Assert.Throws(Of ErrorResponseException)(Function() New Reglas.Dispositivos().GetDispositivos(2))
        Assert.StartsWith("1001 - ", ex.Message)
        ' The route client shows the 400 body as it came.
        Assert.Contains("""CodigoError"":1001", Assert.ThrowsAny(Of Exception)(Function() New Reglas.Rutas().GetRutas(2)).Message)
    End Sub

    <Fact>
    Sub Dispositivos_LasReglasDeLaApiVuelvenComoMensajes()
        Ambiente.Ingresar("admin")
        Dim reglas As New Reglas.Dispositivos()
        Dim codigo = Function(accion As Action) Assert.Throws(Of ErrorResponseException)(accion).ErrorResponse.CodigoError

        ' Company 2 allows one device and already has it.
        Assert.Equal(5002, codigo(Sub() reglas.InsertarDispositivo(New Dispositivo With {.IdEmpresa = 2, .IdDispositivo = "S-902"})))
        Assert.Equal(5001, codigo(Sub() reglas.InsertarDispositivo(New Dispositivo With {.IdEmpresa = 1, .IdDispositivo = "S-001"})))
        Assert.Equal(1001, codigo(Sub() reglas.InsertarDispositivo(New Dispositivo With {.IdEmpresa = 99, .IdDispositivo = "X-001"})))
        Assert.Equal(1002, codigo(Sub() reglas.ModificarDispositivo(New Dispositivo With {.IdEmpresa = 1, .IdDispositivo = "N-999"})))

        Dim puerto = New Reglas.Rutas().GetRutas(2).Single()
        Dim dispositivo = reglas.GetDispositivos(1).First()
        Assert.Equal(5001, codigo(Sub() Call New Reglas.Rutas().InsertarDispositivoRutas(dispositivo, {puerto})))
    End Sub

End Class
