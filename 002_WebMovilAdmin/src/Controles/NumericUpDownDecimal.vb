' Right-aligned numeric box for amounts with two decimal places; Maximum is raised to
' Decimal.MaxValue, so only the default minimum of zero limits entry.
Imports WebMovilAdmin.Extensions

Namespace Controles
  Public Class NumericUpDownDecimal
    Inherits System.Windows.Forms.NumericUpDown
    Implements IHasLabelAsoc

    <System.ComponentModel.DefaultValue(CType(Nothing, ILabelAsoc))>
    Public Property LabelAsoc As ILabelAsoc Implements IHasLabelAsoc.LabelAsoc

    Public Sub New()
      Me.DecimalPlaces = 2
      Me.TextAlign = HorizontalAlignment.Right
      Me.Maximum = Decimal.MaxValue
    End Sub

  End Class
End Namespace
