' Contract, visible only inside this assembly, that exchanges a user name and password for a
' Token.
Imports WebMovilAdmin.Entidades

Namespace Datos
Friend Interface IUsuarios
    Function GetToken(usuario As String, clave As String) As Token
End Interface
    
End Namespace
