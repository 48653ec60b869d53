' Turns a control's associated label red when it gains focus and restores the label when focus
' leaves. Controls without a label are ignored.
Imports System.Runtime.CompilerServices
Imports WebMovilAdmin.Controles

Namespace Extensions
Public Module IHasLabelAsocExtensions

    <Extension()>
    Public Sub GotFocusWithLabelAsoc(control As IHasLabelAsoc)
        If Not control.LabelAsoc Is Nothing Then
            control.LabelAsoc.ForeColor = Color.Red
        End If
    End Sub

    <Extension()>
    Public Sub LostFocusWithLabelAsoc(control As IHasLabelAsoc)
        If Not control.LabelAsoc Is Nothing Then
            ' An empty Color makes the label inherit its parent's color again.
            control.LabelAsoc.ForeColor = Nothing
        End If
    End Sub

End Module
End Namespace
