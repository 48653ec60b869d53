Namespace Controles
  ''' <summary>
  ''' Adds no members to the Windows Forms check box it inherits.
  ''' </summary>
  Public Class CheckBox
    Inherits System.Windows.Forms.CheckBox
  End Class
End Namespace
