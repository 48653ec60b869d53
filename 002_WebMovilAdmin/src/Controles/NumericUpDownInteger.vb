Imports WebMovilAdmin.Extensions

Namespace Controles
  Public Class NumericUpDownInteger
    Inherits System.Windows.Forms.NumericUpDown
    Implements IHasLabelAsoc

    <System.ComponentModel.DefaultValue(CType(Nothing, ILabelAsoc))>
    Public Property LabelAsoc As ILabelAsoc Implements IHasLabelAsoc.LabelAsoc

    Public Sub New()
      Me.DecimalPlaces = 0
      Me.TextAlign = HorizontalAlignment.Right
      ' The default Maximum of 100 is lifted to Integer.MaxValue. DecimalPlaces 0 keeps the values
      ' whole and Minimum stays 0.
      Me.Maximum = Integer.MaxValue
    End Sub
  End Class
End Namespace
