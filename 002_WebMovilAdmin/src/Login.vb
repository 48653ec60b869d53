Imports WebMovilAdmin.Extensions

''' <summary>
''' Asks for user and password and keeps the Token that the Web API gives. A failed login is
''' shown and the dialog stays open for another try.
''' </summary>
Public Class Login

    Public Property Token As Entidades.Token

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        Try
            Me.Token = New Reglas.Usuarios().Login(txtUsuario.Text, txtClave.Text)
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            Me.ShowError(ex)
        End Try
    End Sub

End Class
