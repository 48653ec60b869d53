' Gets the version object from the data implementation that DatosFactory supplies and returns it
' unchanged.
Imports WebMovilAdmin.Datos
Imports WebMovilAdmin.Entidades

Namespace Reglas
Public Class Version
    Function GetVersion() As Entidades.Version
        Return DatosFactory.GetInstancia().GetVersion().GetVersion()
    End Function

End Class
End Namespace
