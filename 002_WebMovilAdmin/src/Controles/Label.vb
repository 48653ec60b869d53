Namespace Controles
  ''' <summary>
  ''' Es sobreescribe para implementar la interfaz ILabelAsoc
  ''' </summary>
  Public Class Label
    Inherits System.Windows.Forms.Label
    Implements ILabelAsoc

    ''' <summary>
    ''' Overloads so this property can implement ILabelAsoc.ForeColor. It only forwards to the base
    ''' value.
    ''' </summary>
    Public Overloads Property ForeColor As Color Implements ILabelAsoc.ForeColor
      Get
        Return MyBase.ForeColor
      End Get
      Set(value As Color)
        MyBase.ForeColor = value
      End Set
    End Property

  End Class
End Namespace
