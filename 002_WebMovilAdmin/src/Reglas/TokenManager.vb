' Keeps the signed-in user's Token for the whole process in one lazily created instance.
' CheckToken forces a login when there is no token or the token has expired. It raises
' LoginConfirmed on success and exits the application on cancel. The same token then drives role
' checks and the JSON request header, and Logout clears it so the next CheckToken prompts again.
Imports System.Web.Script.Serialization
Imports WebMovilAdmin.Entidades

Namespace Reglas
Friend Class TokenManager
    ' Singleton
    Private Shared _instancia As TokenManager
    Private Shared _lockObject As New Object()
    Public Shared Function GetInstancia() As TokenManager
        ' The second null check inside the lock stops two threads from each creating an instance.
        If (_instancia Is Nothing) Then
            SyncLock _lockObject
                If _instancia Is Nothing Then
                    _instancia = New TokenManager()
                End If
            End SyncLock
        End If

        Return _instancia
    End Function


    Public Event LoginConfirmed(sender As Object, e As EventArgs)

    Private Property Token As Entidades.Token

    Private Sub New()

    End Sub

    Public Sub CheckToken(context As Form)

        If (Token Is Nothing) Then
            ' Si el token es Nothing, mostramos el formulario de Login.
            Using f As Login = New Login()
                If (f.ShowDialog(context) = DialogResult.OK) Then
                    Token = f.Token
                    RaiseEvent LoginConfirmed(Me, Nothing)
                Else
                    Application.Exit()
                End If
            End Using
            Exit Sub
        End If
        ' El token no es nothing....
        ' Me fijo si está vigente...
        If (Token.EstoyVencido()) Then
            Token = Nothing
            ' With the token cleared, this recursive call takes the login branch above.
            CheckToken(context)
        End If

    End Sub

    Public Sub Logout()
        Token = Nothing

    End Sub

    Friend Function IsInRole(rol As Roles) As Boolean
        If (Token Is Nothing) Then Return False
        Return Token.IsInRole(rol)
    End Function

    Public Sub AddTokenHeader(headers As Net.WebHeaderCollection)
        Dim js As JavaScriptSerializer = New JavaScriptSerializer()
        Dim Value As String = js.Serialize(Token)
        headers.Add(Entidades.Headers.Token.ToString(), Value)

    End Sub
End Class
End Namespace
