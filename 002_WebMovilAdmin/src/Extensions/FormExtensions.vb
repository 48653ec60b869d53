' Shows error and yes/no question message boxes owned by the given window. The caption is that
' form's title, or the title of the form that contains the given control, and is otherwise blank.
Imports System.Runtime.CompilerServices

Namespace Extensions
Public Module FormExtensions

    ''' <summary>
    ''' DebuggerNonUserCode lets the debugger step over these helpers.
    ''' </summary>
    <Extension()>
    <DebuggerNonUserCode()>
    Public Function ShowError(frm As IWin32Window, ex As Exception) As DialogResult
        ' Only the exception's Message is shown, not its stack trace or inner exceptions.
        Return ShowError(frm, ex.Message)
    End Function

    <Extension()>
    <DebuggerNonUserCode()>
    Public Function ShowError(frm As IWin32Window, mensaje As String) As DialogResult
        Dim caption As String = ""
        If TypeOf (frm) Is Form Then
            caption = CType(frm, Form).Text
        ElseIf TypeOf (frm) Is Control Then
            caption = CType(frm, Control).FindForm().Text
        End If
        Return MessageBox.Show(frm, mensaje, caption, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
    End Function

    <Extension()>
    <DebuggerNonUserCode()>
    Public Function ShowPregunta(frm As IWin32Window, mensaje As String) As DialogResult
        Dim caption As String = ""
        If TypeOf (frm) Is Form Then
            caption = CType(frm, Form).Text
        ElseIf TypeOf (frm) Is Control Then
            caption = CType(frm, Control).FindForm().Text
        End If
        ' Yes is the default button, so pressing Enter answers Yes.
        Return MessageBox.Show(frm, mensaje, caption, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
    End Function

End Module
End Namespace
