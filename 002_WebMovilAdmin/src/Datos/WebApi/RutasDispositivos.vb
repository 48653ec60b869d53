' Links routes to a device through the admin "ruta" resource. Insertion turns each Ruta into a
' DispositivoRuta and posts them together. Deletion sends a single existing DispositivoRuta as the
' body of a DELETE.
Imports System.Web.Script.Serialization
Imports WebMovilAdmin.Entidades

Namespace Datos.WebApi

    Public Class RutasDispositivos
        Inherits CommonWebApi(Of DispositivoRuta)
        Implements IRutasDispositivos

        Protected Overrides ReadOnly Property Url As String
            Get
                Return Configuracion.Actual.BaseUrlAdmin + "ruta"
            End Get
        End Property

        Public Sub InsertarDispositivoRutas(dispositivo As Dispositivo, rutas As IEnumerable(Of Ruta)) Implements IRutasDispositivos.InsertarDispositivoRutas
            ' Three routes produce one POST carrying a three-element JSON array. An empty rutas
            ' still posts an empty array.
            Me.Post(rutas.ToList().ConvertAll(Of DispositivoRuta)(Function(ruta) Me.Convertir(dispositivo, ruta)).ToArray(), Url, Nothing)
        End Sub

        Public Sub EliminarDispositivoRutas(dispositivo As Dispositivo, ruta As DispositivoRuta) Implements IRutasDispositivos.EliminarDispositivoRutas
            Me.Delete(ruta, Url, Nothing)
        End Sub

        ''' <summary>
        ''' Only IdDispositivo comes from the device; every other field is copied from the route.
        ''' </summary>
        Private Function Convertir(dispositivo As Dispositivo, ruta As Ruta) As DispositivoRuta
            Return New DispositivoRuta With {
            .IdDispositivo = dispositivo.IdDispositivo,
            .IdEmpresa = ruta.IdEmpresa,
            .IdRuta = ruta.IdRuta,
            .NombreRuta = ruta.NombreRuta,
            .EsDeCobranza = ruta.EsDeCobranza,
            .EsDePedidos = ruta.EsDePedidos,
            .EsDeGestion = ruta.EsDeGestion}
        End Function
    End Class

End Namespace
