Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Threading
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
    ''' The main window loaded as showing it would load it, without showing it (that would run the
    ''' licence check): its load step and the load step of its panels.
    ''' </summary>
    Public Function Principal() As Principal
        Dim p As New Principal()
        For Each c As Control In {p, p.pnlEmpresa, p.pnlDispositivo}
            c.GetType().GetMethod("OnLoad", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
        Next
        Return p
    End Function

    ''' <summary>
    ''' Runs accion on this thread as the program runs its window: under the WindowsForms
    ''' synchronization context that Application.Run installs. Each modal window that opens is
    ''' answered once: a message box with Yes (its text, which Mono's message box keeps in
    ''' msgbox_text, goes to the list handed to accion), any other window by responder.
    ''' </summary>
    Public Sub EnVentana(accion As Action(Of List(Of String)), Optional responder As Action(Of Form) = Nothing)
        Dim anterior = SynchronizationContext.Current
        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Dim mensajes As New List(Of String)
        Dim atendidas As New HashSet(Of Form)
        Using reloj As New System.Windows.Forms.Timer With {.Interval = 50}
            AddHandler reloj.Tick,
                Sub()
                    For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal AndAlso atendidas.Add(x)).ToArray()
                        Dim texto = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                        If texto IsNot Nothing Then
                            mensajes.Add(CStr(texto.GetValue(f)))
                            f.DialogResult = DialogResult.Yes
                        Else
                            ' Out of the tick, so that a message box that it opens is answered too.
                            f.BeginInvoke(responder, f)
                        End If
                    Next
                End Sub
            reloj.Start()
            Try
                accion(mensajes)
            Finally
                SynchronizationContext.SetSynchronizationContext(anterior)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' The row of the grid bound to the item that cumple holds for, or Nothing.
    ''' </summary>
    Public Function Fila(Of T)(grilla As DataGridView, cumple As Func(Of T, Boolean)) As DataGridViewRow
        Return grilla.Rows.Cast(Of DataGridViewRow)().FirstOrDefault(Function(r) TypeOf r.DataBoundItem Is T AndAlso cumple(CType(r.DataBoundItem, T)))
    End Function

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
