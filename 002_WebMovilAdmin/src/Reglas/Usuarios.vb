' Login forwards the credentials to the users data implementation from DatosFactory and returns
' its Token unchanged.
Imports WebMovilAdmin.Datos
Imports WebMovilAdmin.Entidades

Namespace Reglas
Friend Class Usuarios

    Function Login(usuario As String, clave As String) As Entidades.Token
        Return DatosFactory.GetInstancia().GetUsuarios().GetToken(usuario, clave)
    End Function

End Class
End Namespace
