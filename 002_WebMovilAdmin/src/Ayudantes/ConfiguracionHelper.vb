Imports System.IO
Imports System.Web.Script.Serialization
Imports WebMovilAdmin.Datos.WebApi
Imports WebMovilAdmin.Entidades

Namespace Ayudantes
''' <summary>
''' Reads the settings, kept as JSON in WebMovilAdmin.json beside the program, and checks the
''' licence they hold.
''' </summary>
Public Class ConfiguracionHelper

    Private ReadOnly Property Archivo As String
        Get
            Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "WebMovilAdmin.json")
        End Get
    End Property

    Public Function ExisteConfiguracion() As Boolean
        Return File.Exists(Archivo)
    End Function

    Public Function Leer() As Configuraciones
        Return New JavaScriptSerializer().Deserialize(Of Configuraciones)(File.ReadAllText(Archivo))
    End Function

    Public Function ConfiguracionVacia() As Configuraciones
        Return New Configuraciones With {.BaseUrlAdmin = BaseWebApi.BaseUrlAdminPorDefecto,
                                         .BaseUrlWebMovil = BaseWebApi.BaseUrlWebMovilPorDefecto}
    End Function

    ''' <summary>
    ''' Refuses settings without a licence. This build ships no licence and no way to verify one,
    ''' so a licence that is there is refused too.
    ''' </summary>
    Public Function ValidaLicencia(configuracion As Configuraciones) As Configuraciones
        If String.IsNullOrWhiteSpace(configuracion.Licencia) Then
            Throw New Exception("No se ha encontrado la licencia de WebMovilAdmin. El programa se cerrará.")
        End If
        Throw New Exception("La licencia de WebMovilAdmin no es válida. El programa se cerrará.")
    End Function

End Class
End Namespace
