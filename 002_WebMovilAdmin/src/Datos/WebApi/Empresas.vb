Imports System.Text
Imports System.IO
Imports System.Web.Script.Serialization
Imports System.Net
Imports System.Security.Authentication
Imports WebMovilAdmin.Entidades

Namespace Datos.WebApi

    Public Class Empresas
        Inherits CommonWebApi(Of Empresa)
        Implements IEmpresas

        Protected Overrides ReadOnly Property Url As String
            Get
                Return Configuracion.Actual.BaseUrlAdmin + "empresa"
            End Get
        End Property

        Public Sub InsertarEmpresa(empresa As Empresa) Implements IEmpresas.InsertarEmpresa
            Me.Post(empresa, Url, Nothing)
        End Sub

        Public Sub ModificarEmpresa(empresa As Empresa) Implements IEmpresas.ModificarEmpresa
            Me.Put(empresa, Url, Nothing)
        End Sub

        Public Sub EliminarEmpresa(empresa As Empresa) Implements IEmpresas.EliminarEmpresa
            Me.Delete(empresa, Url, Nothing)
        End Sub

        Public Function GetEmpresas() As IEnumerable(Of Empresa) Implements IEmpresas.GetEmpresas
            ' The list request has no query string, so every company the server returns is read.
            Dim uri = New Uri(Me.Url)
            Dim client = New WebClient()
            WebMovilAdmin.Reglas.TokenManager.GetInstancia().AddTokenHeader(client.Headers)
            Try
                Using stream As Stream = client.OpenRead(uri)
                    Using reader As New StreamReader(stream, New UTF8Encoding())
                        Dim str = reader.ReadToEnd()

                        Dim serializer = New JavaScriptSerializer()
                        Dim resultado = serializer.Deserialize(Of IEnumerable(Of Empresa))(str)

                        Return resultado
                    End Using
                End Using
            Catch ex As WebException
                If ex.Response IsNot Nothing AndAlso TypeOf ex.Response Is HttpWebResponse Then
                    Using response As HttpWebResponse = DirectCast(ex.Response, HttpWebResponse)
                        If response.StatusCode = HttpStatusCode.NotFound Then
                            Throw New Exception("No se han encontrado registros.", ex)
                        End If
                        If response.StatusCode = HttpStatusCode.Unauthorized Then
                            Throw New AuthenticationException("Token Vencido")
                        End If
                    End Using
                End If
                ' This is reached for every status other than 404 and 401, including 400, and for
                ' failures that carry no HTTP response.
                Throw ex
            End Try
        End Function
    End Class

End Namespace
