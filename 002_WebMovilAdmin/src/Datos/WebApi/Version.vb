' Reads the server's version record with a WebClient GET on the admin "version" resource. The
' request carries both the token header and the client's assembly version header, the same one the
' login sends. Error handling matches Solicitudes: 404 and 401 are mapped, a 400 becomes an
' Exception holding the raw body, and everything else is rethrown.
Imports System.Text
Imports System.IO
Imports System.Web.Script.Serialization
Imports System.Net
Imports WebMovilAdmin.Entidades
Imports System.Security.Authentication

Namespace Datos.WebApi

    Public Class Version
        Inherits CommonWebApi(Of Entidades.Version)
        Implements IVersion

        Protected Overrides ReadOnly Property Url As String
            Get
                Return Configuracion.Actual.BaseUrlAdmin + "version"
            End Get
        End Property

        Public Function GetVersion() As Entidades.Version Implements IVersion.GetVersion
            Dim uri = New Uri(Me.Url)
            Dim client = New WebClient()
            WebMovilAdmin.Reglas.TokenManager.GetInstancia().AddTokenHeader(client.Headers)
            ' This uses the same header name and value as the login request in Usuarios.GetToken.
            client.Headers.Add(Headers.VersionWebMovilAdmin.ToString, My.Application.Info.Version.ToString)

            Try
                Using stream As Stream = client.OpenRead(uri)
                    Using reader As StreamReader = New StreamReader(stream, New UTF8Encoding())
                        Dim str As String = reader.ReadToEnd()

                        Dim serializer As JavaScriptSerializer = New JavaScriptSerializer()
                        Dim resultado = serializer.Deserialize(Of Entidades.Version)(str)

                        Return resultado
                    End Using
                End Using
            Catch ex As WebException
                If Not ex.Response Is Nothing AndAlso TypeOf ex.Response Is HttpWebResponse Then
                    Using response As HttpWebResponse = DirectCast(ex.Response, HttpWebResponse)
                        If response.StatusCode = HttpStatusCode.NotFound Then
                            Throw New Exception("No se han encontrado registros.", ex)
                        End If
                        If response.StatusCode = HttpStatusCode.Unauthorized Then
                            Throw New AuthenticationException("Token Vencido")
                        End If
                        If response.StatusCode = HttpStatusCode.BadRequest Then

                            Using reader As New StreamReader(response.GetResponseStream())
                                Dim str = reader.ReadToEnd()
                                ' The raw 400 body becomes the message, and the WebException is
                                ' not attached as the inner exception.
                                Throw New Exception(str)
                            End Using
                        End If
                    End Using
                End If

                Throw ex
            End Try
        End Function
    End Class

End Namespace
