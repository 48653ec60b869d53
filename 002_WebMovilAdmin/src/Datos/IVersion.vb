' Data-access contract that takes no parameters and returns one Entidades.Version object.
Imports WebMovilAdmin.Entidades

Namespace Datos
Public Interface IVersion
    Function GetVersion() As Entidades.Version
End Interface
End Namespace
