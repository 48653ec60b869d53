Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports WebMovilAdmin.Reglas
Imports WebMovilAdminApi

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the Web API stand-in once, on a free port of 127.0.0.1, and sets the settings
''' instance itself: the tests begin behind the licence check.
''' </summary>
Friend Module Ambiente

    Private api As ApiAdmin

    Public Sub Preparar()
        If api IsNot Nothing Then Return
        Dim libre As New TcpListener(IPAddress.Loopback, 0)
        libre.Start()
        Dim puerto = CType(libre.LocalEndpoint, IPEndPoint).Port
        libre.Stop()
        api = New ApiAdmin(3600)
        api.Escuchar(puerto.ToString())
        GetType(Configuracion).GetField("_instancia", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing,
            New Configuraciones With {.BaseUrlAdmin = String.Format("http://127.0.0.1:{0}/api/", puerto),
                                      .BaseUrlWebMovil = String.Format("http://127.0.0.1:{0}/webmovil/api/", puerto)})
    End Sub

    ''' <summary>
    ''' Logs in through Reglas.Usuarios (the seeded users have their name as password) and keeps
    ''' the token where a confirmed login dialog leaves it.
    ''' </summary>
    Public Sub Ingresar(usuario As String)
        Preparar()
        PonerToken(New Usuarios().Login(usuario, usuario))
    End Sub

    Public Sub PonerToken(token As Token)
        GetType(TokenManager).GetProperty("Token", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(TokenManager.GetInstancia(), token)
    End Sub

    ''' <summary>
    ''' Pumps the UI messages until the condition holds or ten seconds pass.
    ''' </summary>
    Public Function Esperar(condicion As Func(Of Boolean)) As Boolean
        Dim limite = Now.AddSeconds(10)
        While Not condicion() AndAlso Now < limite
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Return condicion()
    End Function

End Module
