' Logs in by serializing a LoginRequest to JSON and POSTing it to BaseUrlAdmin +
' "login/authenticate". The reply is deserialized into a Token. No token header is added, since
' this call is the one that obtains a token. It maps 401 to AuthenticationException for bad
' credentials, 404 to a plain Exception, and a parseable 400 to ErrorResponseException, and
' rethrows everything else.
Imports System.Web.Script.Serialization
Imports System.Net
Imports System.IO
Imports System.Text
Imports WebMovilAdmin.Entidades
Imports System.Security.Authentication
Imports WebMovilAdmin.Entidades.Respuestas

Namespace Datos.WebApi

    Public Class Usuarios
        Inherits BaseWebApi
        Implements IUsuarios

        Public Function GetToken(usuario As String, clave As String) As Token Implements IUsuarios.GetToken
            Dim serializer = New JavaScriptSerializer()
            Dim loginRequest As New LoginRequest With {.Username = usuario, .Password = clave}
            Dim json As String = serializer.Serialize(loginRequest)
            ' The UTF-8 bytes are computed first so that ContentLength matches what is written. A
            ' password with accented characters is longer in bytes than in characters.
            Dim requestingData = New UTF8Encoding().GetBytes(json)

            Dim request As WebRequest = WebRequest.Create(WebMovilAdmin.Entidades.Configuracion.Actual.BaseUrlAdmin + "login/authenticate")
            request.ContentType = "application/json"
            request.Method = "POST"
            request.ContentLength = requestingData.Length
            ' This client's assembly version goes as a header named by Headers.VersionWebMovilAdmin.
            request.Headers.Add(Headers.VersionWebMovilAdmin.ToString, My.Application.Info.Version.ToString)

            Dim loginData As Stream = request.GetRequestStream
            loginData.Write(requestingData, 0, requestingData.Length)
            loginData.Close()

            Try
                Dim response As WebResponse = request.GetResponse()
                Dim dataStream As Stream = response.GetResponseStream()
                Dim reader As New StreamReader(dataStream)
                Dim responseData As String = reader.ReadToEnd

                reader.Close()
                dataStream.Close()

                ' The reply's JSON keys must match Token's properties; a reply of any other shape
                ' deserializes to a Token with those properties left unset.
                Dim result As Token = serializer.Deserialize(Of Token)(responseData)
                Return result
            Catch ex As WebException
                If ex.Response IsNot Nothing AndAlso TypeOf ex.Response Is HttpWebResponse Then
                    Using response As HttpWebResponse = DirectCast(ex.Response, HttpWebResponse)
                        If response.StatusCode = HttpStatusCode.NotFound Then
                            Throw New Exception("No se han encontrado registros.", ex)
                        End If
                        If response.StatusCode = HttpStatusCode.Unauthorized Then 'sin acceso
                            ' Here 401 means the username or password was rejected. The other
                            ' classes read 401 as an expired token instead.
                            Throw New AuthenticationException("Usuario o Contraseña inválida")
                        End If
                        If response.StatusCode = HttpStatusCode.BadRequest Then
                            Using reader As New StreamReader(response.GetResponseStream())
                                Dim str = reader.ReadToEnd()
                                Dim exResult As ErrorResponseException = Nothing

                                Try
                                    Dim serializerError As JavaScriptSerializer = New JavaScriptSerializer()
                                    Dim errorResponse As ErrorResponse = serializerError.Deserialize(Of ErrorResponse)(str)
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

                Throw
            End Try
        End Function
    End Class

End Namespace
