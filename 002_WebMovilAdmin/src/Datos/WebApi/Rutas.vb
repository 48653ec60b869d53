Imports System.Text
Imports System.IO
Imports System.Web.Script.Serialization
Imports System.Net
Imports System.Security.Authentication
Imports WebMovilAdmin.Entidades

Namespace Datos.WebApi

    ''' <summary>
    ''' Read-only access to one company's routes. The inherited Post/Put/Delete are not wrapped
    ''' here.
    ''' </summary>
    Public Class Rutas
        Inherits CommonWebApi(Of Ruta)
        Implements IRutas

        ''' <summary>
        ''' GetRutas builds its query on this path, and no separator is added between BaseUrlAdmin
        ''' and "ruta", so any needed slash must come from the configured base.
        ''' </summary>
        Protected Overrides ReadOnly Property Url As String
            Get
                Return Configuracion.Actual.BaseUrlAdmin + "ruta"
            End Get
        End Property

        Public Function GetRutas(idEmpresa As Integer) As IEnumerable(Of Ruta) Implements IRutas.GetRutas
            ' For example, idEmpresa 3 gives ".../ruta/?empresa=3".
            Dim uri = New Uri(String.Format(Me.Url & "/?empresa={0}", idEmpresa))
            Dim client = New WebClient()
            ' The token header has to be on the client before OpenRead sends the request; a
            ' rejected token comes back as the 401 handled below.
            WebMovilAdmin.Reglas.TokenManager.GetInstancia().AddTokenHeader(client.Headers)

            Try
                ' OpenRead throws a WebException for non-success status codes, so only a
                ' successful response reaches the deserializer, which reads the whole UTF-8 body
                ' as a JSON array of Ruta.
                Using stream As Stream = client.OpenRead(uri)
                    Using reader As New StreamReader(stream, New UTF8Encoding())
                        Dim str = reader.ReadToEnd()
                        Dim serializer = New JavaScriptSerializer()
                        Dim resultado = serializer.Deserialize(Of IEnumerable(Of Ruta))(str)
                        Return resultado
                    End Using
                End Using
            Catch ex As WebException
                ' Only failures that carry an HTTP response are mapped to specific exceptions;
                ' network errors with no response skip this block.
                If ex.Response IsNot Nothing AndAlso TypeOf ex.Response Is HttpWebResponse Then
                    ' The Using block disposes the error response once its status code has been
                    ' checked or its body read.
                    Using response As HttpWebResponse = DirectCast(ex.Response, HttpWebResponse)
                        ' A 404 becomes an exception, so an empty route list reaches callers as an
                        ' error.
                        If response.StatusCode = HttpStatusCode.NotFound Then
                            Throw New Exception("No se han encontrado registros.", ex)
                        End If
                        If response.StatusCode = HttpStatusCode.Unauthorized Then 'token vencido
                            Throw New AuthenticationException("Token Vencido")
                        End If
                        ' The raw 400 body becomes the exception message; it is not parsed as
                        ' ErrorResponse.
                        If response.StatusCode = HttpStatusCode.BadRequest Then
                            Using reader As New StreamReader(response.GetResponseStream())
                                Dim str = reader.ReadToEnd()
                                Throw New Exception(str)
                            End Using
                        End If
                    End Using
                End If
                ' Status codes other than 404, 401 and 400, and failures with no HTTP response,
                ' are rethrown here as the original WebException.
                Throw ex
            End Try
        End Function
    End Class

End Namespace
