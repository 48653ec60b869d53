''' <summary>
''' Two header identifiers: the token and the WebMovilAdmin client version.
''' </summary>
Public Enum Headers
    Token
    VersionWebMovilAdmin
End Enum
