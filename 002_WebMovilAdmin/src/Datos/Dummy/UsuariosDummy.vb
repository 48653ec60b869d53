' In-memory login that accepts two fixed user and password pairs and issues short-lived tokens.
Imports System
Imports System.Security.Authentication
Imports WebMovilAdmin.Entidades

Namespace Datos.Dummy
  Class UsuariosDummy
    Implements IUsuarios

    Public Function GetToken(usuario As String, clave As String) As Entidades.Token Implements IUsuarios.GetToken
      ' Upper-casing both values makes the check case-insensitive; a Nothing argument throws here
      ' instead of reaching AuthenticationException.
      usuario = usuario.ToUpper
      clave = clave.ToUpper

      ' And binds tighter than Or, so a login matches only when both parts of one pair match.
      If usuario.Equals("ADMIN") And clave.Equals("A99") Or usuario.Equals("204") And clave.Equals("204") Then

        Dim token As Guid = Guid.NewGuid()

        ' A numeric user name becomes the token's id, otherwise the id is 0; the token expires ten
        ' seconds after it is issued.
        Return New Token(token.ToString,
                        If(IsNumeric(usuario), Integer.Parse(usuario), 0),
                        Now.AddSeconds(10),
                        If(usuario.Equals("ADMIN"),
                           {Roles.Admin, Roles.Usuario},
                          {Roles.Usuario}
                        )
                      )

      Else
        Throw New AuthenticationException("Usuario y/o contraseña incorrecta")
      End If

    End Function


  End Class

End Namespace
