Namespace Controles
  ''' <summary>
  ''' Adds no members to the Windows Forms button it inherits.
  ''' </summary>
  Public Class Button
    Inherits System.Windows.Forms.Button
  End Class
End Namespace
