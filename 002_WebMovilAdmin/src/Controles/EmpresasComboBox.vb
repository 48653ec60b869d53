Imports WebMovilAdmin.Entidades

Namespace Controles
  ''' <summary>
  ''' Combo of Empresa entities. The grids read GetSeleccionado().IdEmpresa from it.
  ''' </summary>
  Public Class EmpresasComboBox
    Inherits CommonComboBox(Of Empresa)
  End Class
End Namespace
