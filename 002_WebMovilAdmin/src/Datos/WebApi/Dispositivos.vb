' Manages devices through the admin "dispositivo" resource. Insert, modify and delete call the
' inherited Post, Put and Delete with Url and no extra headers, and ignore the returned
' WebServiceResponse, so callers learn of failure only through exceptions. The listing method uses
' a WebClient GET filtered by company. It maps 404 to a plain Exception, 401 to
' AuthenticationException, and a parseable 400 to ErrorResponseException, and rethrows everything
' else.
Imports System.Text
Imports System.IO
Imports System.Web.Script.Serialization
Imports System.Net
Imports System.Security.Authentication
Imports WebMovilAdmin.Entidades
Imports WebMovilAdmin.Entidades.Respuestas

Namespace Datos.WebApi

    Public Class Dispositivos
        Inherits CommonWebApi(Of Dispositivo)
        Implements IDispositivos

        Protected Overrides ReadOnly Property Url As String
            Get
                Return Configuracion.Actual.BaseUrlAdmin + "dispositivo"
            End Get
        End Property

        Public Sub InsertarDispositivo(dispositivo As Dispositivo) Implements IDispositivos.InsertarDispositivo
            Me.Post(dispositivo, Url, Nothing)
        End Sub

        Public Sub ModificarDispositivo(dispositivo As Dispositivo) Implements IDispositivos.ModificarDispositivo
            Me.Put(dispositivo, Url, Nothing)
        End Sub

        Public Sub EliminarDispositivo(dispositivo As Dispositivo) Implements IDispositivos.EliminarDispositivo
            Me.Delete(dispositivo, Url, Nothing)
        End Sub

        Public Function GetDispositivos(idEmpresa As Integer) As IEnumerable(Of Dispositivo) Implements IDispositivos.GetDispositivos
            ' For example, idEmpresa 7 gives BaseUrlAdmin + "dispositivo/?empresa=7".
            Dim uri = New Uri(String.Format(Me.Url & "/?empresa={0}", idEmpresa))
            Dim client = New WebClient()
            ' The token header goes into client.Headers before OpenRead, because WebClient sends
            ' those headers with the request.
            WebMovilAdmin.Reglas.TokenManager.GetInstancia().AddTokenHeader(client.Headers)
            Try
                Using stream As Stream = client.OpenRead(uri)
                    Using reader As New StreamReader(stream, New UTF8Encoding())
                        Dim str = reader.ReadToEnd()

                        Dim serializer = New JavaScriptSerializer()
                        Dim resultado = serializer.Deserialize(Of IEnumerable(Of Dispositivo))(str)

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
                            ' This is raised without the WebException as its inner exception.
                            Throw New AuthenticationException("Token Vencido")
                        End If
                        If response.StatusCode = HttpStatusCode.BadRequest Then
                            Using reader As New StreamReader(response.GetResponseStream())
                                Dim str = reader.ReadToEnd()
                                Dim exResult As ErrorResponseException = Nothing

                                Try
                                    Dim serializer As JavaScriptSerializer = New JavaScriptSerializer()
                                    Dim errorResponse As ErrorResponse = serializer.Deserialize(Of ErrorResponse)(str)
                                    exResult = New ErrorResponseException(errorResponse, ex)
                                Catch
                                End Try

                                If exResult IsNot Nothing Then
                                    Throw exResult
                                End If
                            End Using
                        End If
                    End Using
                End If
                ' This is reached for statuses other than 404, 401 and 400, for an unparseable 400
                ' body, and for failures that carry no HTTP response.
                Throw
            End Try
        End Function
    End Class

End Namespace
