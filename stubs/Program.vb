' Stand-in for the administration Web API that WebMovilAdmin talks to (Configuracion.Actual.BaseUrlAdmin).
' The real server can't be had here: this one keeps its data in memory, seeded from datos.json,
' and answers on HttpListener the calls that the client's Datos/WebApi classes make.
Imports System.Collections.Specialized
Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Web.Script.Serialization
Imports WebMovilAdmin.Entidades.Ayudantes
Imports WebMovilAdmin.Entidades.Respuestas

Public Module Program

    ''' <summary>
    ''' Arguments: the port (or a whole prefix, such as http://127.0.0.1:8080/api/) and the token
    ''' lifetime in seconds (3600 when left out).
    ''' </summary>
    Public Sub Main(args As String())
        Dim api As New ApiAdmin(If(args.Length > 1, Integer.Parse(args(1)), 3600))
        api.Escuchar(If(args.Length > 0, args(0), "8080"))
        Console.WriteLine("WebMovilAdminApi escuchando; Ctrl+C para terminar.")
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

End Module

Public Class ApiAdmin

    Public Class Usuario
        Public Property Username As String
        Public Property Password As String
        Public Property IdEmpresa As Integer
        Public Property Roles As List(Of Roles)
    End Class

    ''' <summary>
    ''' The shape of datos.json.
    ''' </summary>
    Public Class DatosIniciales
        Public Property VersionApi As String
        Public Property Usuarios As List(Of Usuario)
        Public Property Empresas As List(Of Empresa)
        Public Property Rutas As List(Of Ruta)
        Public Property Dispositivos As List(Of Dispositivo)
    End Class

    Private Class Sesion
        Public Property Usuario As Usuario
        Public Property Vencimiento As DateTime
    End Class

    ''' <summary>
    ''' A refused call: its status and, for a 400, the ErrorResponse that goes with it.
    ''' </summary>
    Private Class Rechazo
        Inherits Exception
        Public ReadOnly Property Estado As HttpStatusCode
        Public ReadOnly Property Respuesta As ErrorResponse

        Public Sub New(estado As HttpStatusCode)
            Me.Estado = estado
        End Sub

        Public Sub New(codigo As ErrorResponseList, mensaje As String)
            Me.New(HttpStatusCode.BadRequest)
            Me.Respuesta = New ErrorResponse(codigo, mensaje)
        End Sub
    End Class

    Private ReadOnly json As New JavaScriptSerializer()
    Private ReadOnly datos As DatosIniciales
    Private ReadOnly vidaToken As TimeSpan
    Private ReadOnly sesiones As New Dictionary(Of String, Sesion)
    Private ReadOnly solicitudes As New List(Of Solicitud)
    Private listener As HttpListener

    Public Sub New(segundosToken As Integer)
        datos = json.Deserialize(Of DatosIniciales)(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "datos.json")))
        vidaToken = TimeSpan.FromSeconds(segundosToken)
    End Sub

    Public Sub Escuchar(puertoOPrefijo As String)
        listener = New HttpListener()
        listener.Prefixes.Add(If(puertoOPrefijo.StartsWith("http"), puertoOPrefijo, "http://127.0.0.1:" & puertoOPrefijo & "/"))
        listener.Start()
        Dim hilo As New Threading.Thread(AddressOf Atender) With {.IsBackground = True}
        hilo.Start()
    End Sub

    Public Sub Detener()
        listener.Close()
    End Sub

    ''' <summary>
    ''' One request at a time, so the data needs no locks.
    ''' </summary>
    Private Sub Atender()
        While listener.IsListening
            Dim contexto As HttpListenerContext
            Try
                contexto = listener.GetContext()
            Catch
                Exit While
            End Try
            Responder(contexto)
        End While
    End Sub

    ''' <summary>
    ''' Answers one request and records it in the request log, refused ones as invalid.
    ''' </summary>
    Private Sub Responder(contexto As HttpListenerContext)
        Dim pedido = contexto.Request
        Dim solicitud As New Solicitud With {.FechaRequest = Now, .Metodo = pedido.HttpMethod, .Uri = pedido.Url.PathAndQuery,
                                             .Version = pedido.Headers(Headers.VersionWebMovilAdmin.ToString())}
        Dim estado As HttpStatusCode = HttpStatusCode.OK
        Dim respuesta As Object
        Try
            Dim texto As String
            Using lector As New StreamReader(pedido.InputStream, Encoding.UTF8)
                texto = lector.ReadToEnd()
            End Using
            respuesta = Procesar(pedido.HttpMethod, Recurso(pedido.Url), pedido.QueryString, pedido.Headers(Headers.Token.ToString()), texto, solicitud)
        Catch ex As Rechazo
            estado = ex.Estado
            respuesta = ex.Respuesta
        Catch ex As Exception
            estado = HttpStatusCode.InternalServerError
            respuesta = ex.Message
        End Try
        solicitud.EsInvalido = estado <> HttpStatusCode.OK
        solicitud.IdRequest = solicitudes.Count + 1
        solicitudes.Add(solicitud)

        Dim bytes = Encoding.UTF8.GetBytes(If(respuesta Is Nothing, String.Empty, json.Serialize(respuesta)))
        contexto.Response.StatusCode = estado
        contexto.Response.ContentType = "application/json; charset=utf-8"
        contexto.Response.ContentLength64 = bytes.Length
        contexto.Response.OutputStream.Write(bytes, 0, bytes.Length)
        contexto.Response.Close()
    End Sub

    ''' <summary>
    ''' "login/authenticate", or the last part of the path: ".../api/dispositivo/" gives "dispositivo".
    ''' </summary>
    Private Shared Function Recurso(url As Uri) As String
        Dim ruta = url.AbsolutePath.Trim("/"c).ToLowerInvariant()
        If ruta.EndsWith("login/authenticate") Then Return "login/authenticate"
        Return ruta.Substring(ruta.LastIndexOf("/"c) + 1)
    End Function

    Private Function Procesar(metodo As String, recurso As String, consulta As NameValueCollection, cabeceraToken As String, texto As String, solicitud As Solicitud) As Object
        If metodo = "POST" AndAlso recurso = "login/authenticate" Then
            Return Login(json.Deserialize(Of LoginRequest)(texto), solicitud)
        End If

        Dim sesion = BuscarSesion(cabeceraToken)
        solicitud.Solicitante = sesion.Usuario.Username
        If consulta("empresa") IsNot Nothing Then solicitud.IdEmpresa = Integer.Parse(consulta("empresa"))
        Dim idEmpresa As Integer = solicitud.IdEmpresa.GetValueOrDefault()

        Select Case metodo & " " & recurso
            Case "GET version"
                Return Version(solicitud.Version)
            Case "GET empresa"
                Return datos.Empresas.Where(Function(x) PuedeVer(sesion, x.IdEmpresa)).ToList()
            Case "POST empresa", "PUT empresa", "DELETE empresa"
                Return GuardarEmpresa(metodo, json.Deserialize(Of Empresa)(texto), sesion, solicitud)
            Case "GET dispositivo"
                EmpresaVisible(sesion, idEmpresa)
                Return datos.Dispositivos.Where(Function(x) x.IdEmpresa = idEmpresa).ToList()
            Case "POST dispositivo", "PUT dispositivo", "DELETE dispositivo"
                Return GuardarDispositivo(metodo, json.Deserialize(Of Dispositivo)(texto), sesion, solicitud)
            Case "GET ruta"
                ' 0 asks for every route the token may see.
                If idEmpresa <> 0 Then EmpresaVisible(sesion, idEmpresa)
                Return datos.Rutas.Where(Function(x) PuedeVer(sesion, x.IdEmpresa) AndAlso (idEmpresa = 0 OrElse x.IdEmpresa = idEmpresa)).ToList()
            Case "POST ruta"
                Return VincularRutas(json.Deserialize(Of List(Of DispositivoRuta))(texto), sesion, solicitud)
            Case "DELETE ruta"
                Return DesvincularRuta(json.Deserialize(Of DispositivoRuta)(texto), sesion, solicitud)
            Case "GET solicitud"
                EmpresaVisible(sesion, idEmpresa)
                Return BuscarSolicitudes(idEmpresa, consulta)
        End Select
        Throw New Rechazo(HttpStatusCode.NotFound)
    End Function

#Region "Sesión"
    Private Function Login(credenciales As LoginRequest, solicitud As Solicitud) As Token
        ExigirVersion(solicitud.Version)
        solicitud.Solicitante = credenciales.Username
        Dim usuario = datos.Usuarios.FirstOrDefault(Function(x) x.Username = credenciales.Username AndAlso x.Password = credenciales.Password)
        If usuario Is Nothing Then Throw New Rechazo(HttpStatusCode.Unauthorized)

        Dim token As New Token(Guid.NewGuid().ToString(), usuario.IdEmpresa, Now.Add(vidaToken), usuario.Roles)
        sesiones(token.Token) = New Sesion With {.Usuario = usuario, .Vencimiento = token.Vencimiento}
        Return token
    End Function

    ''' <summary>
    ''' The client sends its whole Token as JSON; only its id is trusted, the rest is looked up.
    ''' </summary>
    Private Function BuscarSesion(cabeceraToken As String) As Sesion
        Dim sesion As Sesion = Nothing
        Dim token As Token = Nothing
        Try
            token = json.Deserialize(Of Token)(cabeceraToken)
        Catch
        End Try
        If token Is Nothing OrElse token.Token Is Nothing OrElse Not sesiones.TryGetValue(token.Token, sesion) OrElse sesion.Vencimiento < Now Then
            Throw New Rechazo(HttpStatusCode.Unauthorized)
        End If
        Return sesion
    End Function

    Private Shared Function PuedeVer(sesion As Sesion, idEmpresa As Integer) As Boolean
        Return sesion.Usuario.Roles.Contains(Roles.Admin) OrElse sesion.Usuario.IdEmpresa = idEmpresa
    End Function

    Private Function EmpresaVisible(sesion As Sesion, idEmpresa As Integer) As Empresa
        Dim empresa = datos.Empresas.FirstOrDefault(Function(x) x.IdEmpresa = idEmpresa)
        If empresa Is Nothing OrElse Not PuedeVer(sesion, idEmpresa) Then
            Throw New Rechazo(ErrorResponseList.EmpresaInvalida, String.Format("La empresa {0} no es válida.", idEmpresa))
        End If
        Return empresa
    End Function

    Private Function DispositivoVisible(sesion As Sesion, idDispositivo As String) As Dispositivo
        Dim dispositivo = datos.Dispositivos.FirstOrDefault(Function(x) x.IdDispositivo = idDispositivo)
        If dispositivo Is Nothing Then
            Throw New Rechazo(ErrorResponseList.DispositivoInvalido, String.Format("El dispositivo {0} no existe.", idDispositivo))
        End If
        If Not PuedeVer(sesion, dispositivo.IdEmpresa) Then Throw OtraEmpresa(idDispositivo)
        Return dispositivo
    End Function

    Private Shared Function OtraEmpresa(idDispositivo As String) As Rechazo
        Return New Rechazo(ErrorResponseList.DispositivoVinculadoOtraEmpresa, String.Format("El dispositivo {0} pertenece a otra empresa.", idDispositivo))
    End Function

    Private Shared Function Hecho() As Object
        Return New With {.status = True, .message = "OK"}
    End Function
#End Region

    Private Shared Sub ExigirVersion(versionCliente As String)
        If String.IsNullOrEmpty(versionCliente) Then
            Throw New Rechazo(ErrorResponseList.VersionClienteNoSuministrada, "No se ha suministrado la versión de WebMovilAdmin.")
        End If
    End Sub

    Private Function Version(versionCliente As String) As WebMovilAdmin.Entidades.Version
        ExigirVersion(versionCliente)
        Dim comparacion = VersionHelper.VersionStringLong(versionCliente).CompareTo(VersionHelper.VersionStringLong(datos.VersionApi))
        Return New WebMovilAdmin.Entidades.Version With {.VersionApi = datos.VersionApi,
                                                         .VersionWebMovilAdmin = versionCliente,
                                                         .RequiereActualizar = CType(Math.Sign(comparacion), VersionRequiereActualizar)}
    End Function

    ''' <summary>
    ''' Only the Admin role manages companies. Deleting a company deletes its devices.
    ''' </summary>
    Private Function GuardarEmpresa(metodo As String, empresa As Empresa, sesion As Sesion, solicitud As Solicitud) As Object
        solicitud.IdEmpresa = empresa.IdEmpresa
        If Not sesion.Usuario.Roles.Contains(Roles.Admin) Then Throw New Rechazo(HttpStatusCode.Forbidden)
        If metodo = "POST" Then
            If datos.Empresas.Any(Function(x) x.IdEmpresa = empresa.IdEmpresa) Then
                Throw New Rechazo(ErrorResponseList.EmpresaInvalida, String.Format("La empresa {0} ya existe.", empresa.IdEmpresa))
            End If
            datos.Empresas.Add(empresa)
            Return Hecho()
        End If

        Dim existente = EmpresaVisible(sesion, empresa.IdEmpresa)
        If metodo = "PUT" Then
            datos.Empresas(datos.Empresas.IndexOf(existente)) = empresa
        Else
            datos.Empresas.Remove(existente)
            datos.Dispositivos.RemoveAll(Function(x) x.IdEmpresa = empresa.IdEmpresa)
        End If
        Return Hecho()
    End Function

    Private Function GuardarDispositivo(metodo As String, dispositivo As Dispositivo, sesion As Sesion, solicitud As Solicitud) As Object
        solicitud.IdEmpresa = dispositivo.IdEmpresa
        solicitud.IdDispositivo = dispositivo.IdDispositivo
        Dim empresa = EmpresaVisible(sesion, dispositivo.IdEmpresa)
        Dim existente = datos.Dispositivos.FirstOrDefault(Function(x) x.IdDispositivo = dispositivo.IdDispositivo)
        If existente IsNot Nothing AndAlso existente.IdEmpresa <> dispositivo.IdEmpresa Then Throw OtraEmpresa(dispositivo.IdDispositivo)

        If metodo = "POST" Then
            If existente IsNot Nothing Then
                Throw New Rechazo(ErrorResponseList.DispositivoInvalido, String.Format("El dispositivo {0} ya existe.", dispositivo.IdDispositivo))
            End If
            If datos.Dispositivos.Where(Function(x) x.IdEmpresa = empresa.IdEmpresa).Count() >= empresa.CantidadDispositivos.GetValueOrDefault() Then
                Throw New Rechazo(ErrorResponseList.CantidadDispositivosExcedida, String.Format("La empresa {0} no admite más de {1} dispositivos.", empresa.IdEmpresa, empresa.CantidadDispositivos))
            End If
            datos.Dispositivos.Add(New Dispositivo With {.IdEmpresa = dispositivo.IdEmpresa, .IdDispositivo = dispositivo.IdDispositivo, .Usuario = dispositivo.Usuario})
            Return Hecho()
        End If

        existente = DispositivoVisible(sesion, dispositivo.IdDispositivo)
        If metodo = "PUT" Then
            existente.Usuario = dispositivo.Usuario
        Else
            datos.Dispositivos.Remove(existente)
        End If
        Return Hecho()
    End Function

    ''' <summary>
    ''' Every link is checked before any is made; a route already linked stays as it is.
    ''' </summary>
    Private Function VincularRutas(vinculos As List(Of DispositivoRuta), sesion As Sesion, solicitud As Solicitud) As Object
        Dim nuevos As New List(Of Tuple(Of Dispositivo, Ruta))
        For Each vinculo In vinculos
            solicitud.IdDispositivo = vinculo.IdDispositivo
            solicitud.IdEmpresa = vinculo.IdEmpresa
            Dim dispositivo = DispositivoVisible(sesion, vinculo.IdDispositivo)
            Dim ruta = datos.Rutas.FirstOrDefault(Function(x) x.IdEmpresa = vinculo.IdEmpresa AndAlso x.IdRuta = vinculo.IdRuta)
            If ruta Is Nothing Then
                Throw New Rechazo(ErrorResponseList.EmpresaInvalida, String.Format("La empresa {0} no tiene la ruta {1}.", vinculo.IdEmpresa, vinculo.IdRuta))
            End If
            If ruta.IdEmpresa <> dispositivo.IdEmpresa Then Throw OtraEmpresa(dispositivo.IdDispositivo)
            nuevos.Add(Tuple.Create(dispositivo, ruta))
        Next

        For Each nuevo In nuevos
            Dim dispositivo = nuevo.Item1, ruta = nuevo.Item2
            If Not dispositivo.Rutas.Any(Function(x) x.IdRuta = ruta.IdRuta) Then
                dispositivo.Rutas.Add(New DispositivoRuta With {.IdEmpresa = ruta.IdEmpresa, .IdDispositivo = dispositivo.IdDispositivo, .IdRuta = ruta.IdRuta,
                                                              .NombreRuta = ruta.NombreRuta, .EsDeCobranza = ruta.EsDeCobranza,
                                                              .EsDePedidos = ruta.EsDePedidos, .EsDeGestion = ruta.EsDeGestion})
            End If
        Next
        Return Hecho()
    End Function

    Private Function DesvincularRuta(vinculo As DispositivoRuta, sesion As Sesion, solicitud As Solicitud) As Object
        solicitud.IdDispositivo = vinculo.IdDispositivo
        solicitud.IdEmpresa = vinculo.IdEmpresa
        DispositivoVisible(sesion, vinculo.IdDispositivo).Rutas.RemoveAll(Function(x) x.IdRuta = vinculo.IdRuta)
        Return Hecho()
    End Function

    Private Function BuscarSolicitudes(idEmpresa As Integer, consulta As NameValueCollection) As List(Of Solicitud)
        Dim lista = solicitudes.Where(Function(x) x.IdEmpresa.Equals(idEmpresa))
        If consulta("esInvalida") IsNot Nothing Then
            Dim esInvalida = Boolean.Parse(consulta("esInvalida"))
            lista = lista.Where(Function(x) x.EsInvalido = esInvalida)
        End If
        If consulta("fechaDesde") IsNot Nothing Then
            Dim desde = DateTime.ParseExact(consulta("fechaDesde"), Constantes.DateTimeFormatForUrl, CultureInfo.InvariantCulture)
            lista = lista.Where(Function(x) x.FechaRequest >= desde)
        End If
        If consulta("fechaHasta") IsNot Nothing Then
            Dim hasta = DateTime.ParseExact(consulta("fechaHasta"), Constantes.DateTimeFormatForUrl, CultureInfo.InvariantCulture)
            lista = lista.Where(Function(x) x.FechaRequest <= hasta)
        End If
        Return lista.ToList()
    End Function

End Class
