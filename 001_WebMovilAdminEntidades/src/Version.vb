''' <summary>
''' Pairs the API and client version strings with a comparison result: -1 means the client must
''' update, 0 means the same version, 1 means the client is newer.
''' </summary>
Public Class Version

    Public Property VersionApi As String
    Public Property VersionWebMovilAdmin As String
    Public Property RequiereActualizar As VersionRequiereActualizar
End Class

Public Enum VersionRequiereActualizar
    ClienteRequereActualizar = -1
    MismaVersion = 0
    ClienteMasNuevo = 1
End Enum
