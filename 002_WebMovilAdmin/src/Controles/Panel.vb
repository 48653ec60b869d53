Namespace Controles
  ''' <summary>
  ''' De estar desuso
  ''' </summary>
  Public Class Panel
    Inherits System.Windows.Forms.Panel
  End Class
End Namespace
