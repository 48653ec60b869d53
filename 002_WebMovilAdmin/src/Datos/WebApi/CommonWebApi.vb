' Sends JSON write requests for one entity type and reads back a status reply. Every public Post,
' Put and Delete overload funnels into PostPutDelete. PostPutDelete serializes the payload with
' JavaScriptSerializer, and GetPOSTResponse sends it synchronously through HttpWebRequest along
' with the caller's headers and the token manager's header. The reply body comes back through a
' callback, and a non-blank reply is deserialized into WebServiceResponse. A 404 becomes a plain
' Exception, a 400 with a readable body becomes ErrorResponseException, and every other failure is
' rethrown unchanged.
Imports System.Text
Imports System.Web.Script.Serialization
Imports System.Net
Imports System.IO

Namespace Datos.WebApi

    Public MustInherit Class CommonWebApi(Of T)
        Inherits BaseWebApi

        ''' <summary>
        ''' Each subclass builds this from Configuracion.Actual.BaseUrlAdmin plus a resource
        ''' segment. The write methods here never read it; callers pass it in as the url argument.
        ''' </summary>
        Protected MustOverride ReadOnly Property Url As String

        Protected Enum Method
            POST
            PUT
            [DELETE]
        End Enum

        Public Function Post(datosPost As T, url As String, headers As IDictionary(Of String, String)) As WebServiceResponse
            Return PostPutDelete(datosPost, Method.POST, url, headers)
        End Function

        ''' <summary>
        ''' The whole collection is serialized as one JSON array and sent in a single request.
        ''' </summary>
        Public Function Post(datosPost As IEnumerable(Of T), url As String, headers As IDictionary(Of String, String)) As WebServiceResponse
            Return PostPutDelete(datosPost, Method.POST, url, headers)
        End Function

        Public Function [Put](datosPost As T, url As String, headers As IDictionary(Of String, String)) As WebServiceResponse
            Return PostPutDelete(datosPost, Method.PUT, url, headers)
        End Function

        Public Function Delete(datosPost As T, url As String, headers As Dictionary(Of String, String)) As WebServiceResponse
            Return PostPutDelete(datosPost, Method.DELETE, url, headers)
        End Function

        ''' <summary>
        ''' The payload is typed Object so the single-entity and collection overloads can share this
        ''' path.
        ''' </summary>
        Protected Function PostPutDelete(datosPost As Object, metodo As Method, url As String, headers As IDictionary(Of String, String)) As WebServiceResponse
            Dim serializer = New JavaScriptSerializer()
            Dim data As String = Nothing
            If datosPost IsNot Nothing Then
                data = serializer.Serialize(datosPost)
            End If
            Dim webResponse As String = String.Empty
            GetPOSTResponse(New Uri(url), metodo, data, headers, Sub(x) webResponse = x)
            If String.IsNullOrWhiteSpace(webResponse) = False Then
                Return TryCast(serializer.Deserialize(webResponse, GetType(WebServiceResponse)), WebServiceResponse)
            End If
            Return Nothing
        End Function

        Private Sub GetPOSTResponse(uri As Uri, metodo As Method, data As String, headers As IDictionary(Of String, String), callback As Action(Of String))
            Dim request As HttpWebRequest = WebRequest.Create(uri)
            request.Method = metodo.ToString
            request.ContentType = "application/json; charset=utf-8"
            Dim encoding As UTF8Encoding = New UTF8Encoding()
            Dim formData As Byte() = encoding.GetBytes(data)
            ' The length must be the byte count, not the character count. For example, "ñ" is one
            ' character but two UTF-8 bytes.
            request.ContentLength = formData.Length
            ' Headers with a blank or null key are skipped; all others are added as given.
            If headers IsNot Nothing Then
                For Each header In headers
                    If Not String.IsNullOrWhiteSpace(header.Key) Then
                        request.Headers.Add(header.Key, header.Value)
                    End If
                Next
            End If
            WebMovilAdmin.Reglas.TokenManager.GetInstancia().AddTokenHeader(request.Headers)
            Using writeStream = request.GetRequestStream()
                writeStream.Write(formData, 0, formData.Length)
            End Using
            ' The reply is read synchronously, as the login does, and handed to callback as one
            ' string, so an error reply reaches the caller on its own thread.
            Try
                Using response As HttpWebResponse = request.GetResponse()
                    If callback IsNot Nothing Then
                        Using readStream = response.GetResponseStream()
                            Using reader = New StreamReader(readStream, encoding)
                                Dim result = reader.ReadToEnd()
                                callback(result)
                            End Using
                        End Using
                    End If
                End Using
            Catch webex As WebException
                If webex.Response IsNot Nothing AndAlso TypeOf webex.Response Is HttpWebResponse Then
                    Using response As HttpWebResponse = DirectCast(webex.Response, HttpWebResponse)
                        If response.StatusCode = HttpStatusCode.NotFound Then
                            Throw New Exception("No se han encontrado pedidos en la Web.", webex)
                        End If
                        If response.StatusCode = HttpStatusCode.BadRequest Then
                            Using stream As Stream = response.GetResponseStream()
                                Using reader As New StreamReader(stream, encoding)
                                    Dim str = reader.ReadToEnd()
                                    Dim exResult As Exception = Nothing

                                    ' If the error body cannot be parsed or wrapped, the failure
                                    ' is swallowed. exResult then stays Nothing, and the original
                                    ' WebException is rethrown below.
                                    Try
                                        Dim serializer = New JavaScriptSerializer()
                                        exResult = New ErrorResponseException(serializer.Deserialize(Of Entidades.Respuestas.ErrorResponse)(str), webex)
                                    Catch
                                    End Try

                                    If exResult IsNot Nothing Then
                                        Throw exResult
                                    End If
                                End Using
                            End Using
                        End If
                    End Using
                End If
                ' Throw without an operand rethrows the caught WebException. This covers statuses
                ' other than 404 and 400, and any 400 whose body did not become an
                ' ErrorResponseException.
                Throw
            End Try
        End Sub
    End Class

End Namespace
