''' <summary>
''' Validates before accepting: PerformAceptar runs Aceptar and returns True only when the
''' overridable Validar passes, which it does by default.
''' </summary>
Public Class BaseDialogoUserControl

    Public Overridable Function PerformAceptar() As Boolean
        If (Validar()) Then
            Aceptar()
            Return True
        End If
        Return False
    End Function

    Protected Overridable Function Validar() As Boolean
        Return True
    End Function

    Protected Overridable Sub Aceptar()
    End Sub

End Class
