Namespace Controles
  ''' <summary>
  ''' Para colorear los grupos
  ''' </summary>
  Public Class GroupBox
    Inherits System.Windows.Forms.GroupBox

  End Class
End Namespace
