' Plain text box that adds an associated label through IHasLabelAsoc, defaulting to Nothing in the
' designer.
Imports WebMovilAdmin.Extensions

Namespace Controles
  Public Class TextBox
    Inherits System.Windows.Forms.TextBox
    Implements IHasLabelAsoc

    '''<inheritdoc/>
    <System.ComponentModel.DefaultValue(CType(Nothing, ILabelAsoc))>
    Public Property LabelAsoc As ILabelAsoc Implements IHasLabelAsoc.LabelAsoc

  End Class

End Namespace
