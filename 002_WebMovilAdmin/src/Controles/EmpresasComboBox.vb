' Company combo whose items show their NombreEmpresa property as text.
Imports WebMovilAdmin.Entidades

Namespace Controles
  Public Class EmpresasComboBox
    Inherits CommonComboBox(Of Empresa)

    Public Sub New()
      Me.DisplayMember = "NombreEmpresa"
    End Sub
  End Class
End Namespace
