Imports WebMovilAdmin.Extensions

Namespace Controles

  Public Class ComboBox
    Inherits System.Windows.Forms.ComboBox
    Implements IHasLabelAsoc

    ''' <summary>
    ''' Nothing as the default keeps the designer from serializing an unset LabelAsoc.
    ''' </summary>
    <System.ComponentModel.DefaultValue(CType(Nothing, ILabelAsoc))>
    Public Property LabelAsoc As ILabelAsoc Implements IHasLabelAsoc.LabelAsoc

    Protected Overrides Sub OnGotFocus(e As EventArgs)
      MyBase.OnGotFocus(e)
      ' The base handler runs first, so GotFocus subscribers run before the LabelAsoc extension.
      Me.GotFocusWithLabelAsoc
    End Sub
    Protected Overrides Sub OnLostFocus(e As EventArgs)
      MyBase.OnLostFocus(e)
      ' Same order on leaving: LostFocus subscribers first, then the extension.
      Me.LostFocusWithLabelAsoc
    End Sub
  End Class

End Namespace
