''' <summary>
''' Role levels with widely spaced values; Invitado is zero, the default.
''' </summary>
Public Enum Roles
    Invitado = 0
    Usuario = 1
    Admin = 4096
    SuperAdmin = 65536
End Enum
