' Date picker that shows the date and 24-hour time to the second, offers a nullable view of its
' value, and calls the label-association helpers when it gains or loses focus.
Imports WebMovilAdmin.Extensions

Namespace Controles

  Public Class DateTimePicker
    Inherits System.Windows.Forms.DateTimePicker
    Implements IHasLabelAsoc

    <System.ComponentModel.DefaultValue(CType(Nothing, ILabelAsoc))>
    Public Property LabelAsoc As ILabelAsoc Implements IHasLabelAsoc.LabelAsoc

    Public Sub New()
      Me.Format = DateTimePickerFormat.Custom
      Me.CustomFormat = "dd/MM/yyyy HH:mm:ss"
    End Sub
    Public ReadOnly Property ValueAsNullable As Date?
      Get

        ' An unchecked box reads as no date, whatever Value holds.
        If Me.Checked Then
          Return Me.Value
        Else
          Return Nothing
        End If
      End Get
    End Property


    Protected Overrides Sub OnGotFocus(e As EventArgs)
      MyBase.OnGotFocus(e)
      Me.GotFocusWithLabelAsoc
    End Sub
    Protected Overrides Sub OnLostFocus(e As EventArgs)
      MyBase.OnLostFocus(e)
      Me.LostFocusWithLabelAsoc
    End Sub
  End Class

End Namespace
