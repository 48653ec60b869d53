''' <summary>
''' Holds a device tied to a company and user, with its assigned routes as DispositivoRuta entries.
''' The constructor creates an empty route list, so CantidadRutas returns zero instead of failing
''' when no routes are added.
''' </summary>
Public Class Dispositivo
    Implements IEntidad

    Public Sub New()
        Rutas = New List(Of DispositivoRuta)()
    End Sub

    Property IdEmpresa As Integer
    Property IdDispositivo As String
    Property Usuario As String

    Public ReadOnly Property CantidadRutas As Integer
        Get
            Return Rutas.Count
        End Get
    End Property
    Public Property Rutas As List(Of DispositivoRuta)

    Public Property IdEmpresaNueva As Int32?
End Class

Public Class DispositivoRuta
    Property IdEmpresa As Int32
    Property IdDispositivo As String
    Property IdRuta As Int32
    Property NombreRuta As String
    Property EsDeCobranza As Boolean
    Property EsDePedidos As Boolean
    Property EsDeGestion As Boolean
End Class
