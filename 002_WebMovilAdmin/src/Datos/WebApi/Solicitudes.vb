' Reads requests from the admin "solicitud" resource. The class inherits the write plumbing but
' uses only Url. The query string always carries the company and may add a validity filter and a
' date range. The reply is deserialized with a raised JSON length limit. It maps 404 to a plain
' Exception and 401 to AuthenticationException, turns a 400 into an Exception whose message is the
' raw body, and rethrows everything else.
Imports System.Text
Imports System.IO
Imports System.Web.Script.Serialization
Imports System.Net
Imports System.Security.Authentication
Imports WebMovilAdmin.Entidades

Namespace Datos.WebApi

    Public Class Solicitudes
        Inherits CommonWebApi(Of Ruta)
        Implements ISolicitudes

        Protected Overrides ReadOnly Property Url As String
            Get
                Return Configuracion.Actual.BaseUrlAdmin + "solicitud"
            End Get
        End Property

        Public Function GetSolicitudes(idEmpresa As Integer, esInvalida As TodosSiNo, fechaDesde As Date?, fechaHasta As Date?) As IEnumerable(Of Solicitud) Implements ISolicitudes.GetSolicitudes
            Dim sb = New StringBuilder()
            sb.Append(Me.Url).AppendFormat("/?empresa={0}", idEmpresa)
            ' Si and No add esInvalida=True or esInvalida=False. Any other value adds no
            ' parameter. For example, company 3 with Si and no dates gives
            ' ".../solicitud/?empresa=3&esInvalida=True".
            Select Case esInvalida
                Case TodosSiNo.Si
                    sb.AppendFormat("&esInvalida={0}", Boolean.TrueString)
                Case TodosSiNo.No
                    sb.AppendFormat("&esInvalida={0}", Boolean.FalseString)
                Case Else
                    'nada
            End Select
            ' Dates use Constantes.DateTimeFormatForUrl and are appended without URL escaping.
            If fechaDesde IsNot Nothing Then
                sb.AppendFormat("&fechaDesde={0}", fechaDesde.Value.ToString(Constantes.DateTimeFormatForUrl))
            End If
            If fechaHasta IsNot Nothing Then
                sb.AppendFormat("&fechaHasta={0}", fechaHasta.Value.ToString(Constantes.DateTimeFormatForUrl))
            End If

            Dim uri = New Uri(sb.ToString)
            Dim client = New WebClient()
            WebMovilAdmin.Reglas.TokenManager.GetInstancia().AddTokenHeader(client.Headers)
            Try
                Using stream As Stream = client.OpenRead(uri)
                    Using reader As New StreamReader(stream, New UTF8Encoding())
                        Dim str = reader.ReadToEnd()
                        Dim serializer = New JavaScriptSerializer()
                        ' The default limit of 2,097,152 characters becomes 20,971,520. A longer
                        ' reply makes deserialization throw.
                        serializer.MaxJsonLength = serializer.MaxJsonLength * 10
                        Dim resultado = serializer.Deserialize(Of IEnumerable(Of Solicitud))(str)
                        Return resultado
                    End Using
                End Using
            Catch ex As WebException
                If ex.Response IsNot Nothing AndAlso TypeOf ex.Response Is HttpWebResponse Then
                    Using response As HttpWebResponse = DirectCast(ex.Response, HttpWebResponse)
                        If response.StatusCode = HttpStatusCode.NotFound Then
                            Throw New Exception("No se han encontrado registros.", ex)
                        End If
                        If response.StatusCode = HttpStatusCode.Unauthorized Then 'token vencido
                            Throw New AuthenticationException("Token Vencido")
                        End If
                        If response.StatusCode = HttpStatusCode.BadRequest Then
                            Using reader As New StreamReader(response.GetResponseStream())
                                Dim str = reader.ReadToEnd()
                                ' The server's 400 body text becomes the message, and the
                                ' WebException is not attached as the inner exception.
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
