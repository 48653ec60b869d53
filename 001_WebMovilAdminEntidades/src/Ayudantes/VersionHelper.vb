' Converts a dotted version string into one Long so that versions compare numerically.
Namespace Ayudantes
Public Class VersionHelper

    Public Shared Function VersionStringLong(version As String) As Long

        Dim ret As Long = 0
        Dim versiones() As String = version.Split("."c)
        Dim numero As Long = 1

        ' Part i is weighted by 1000^(3-i), so "1.2.3" gives 1002003000. Missing or non-numeric
        ' parts add nothing.
        For i As Integer = 3 To 0 Step -1
            If versiones.Length > i AndAlso IsNumeric(versiones(i)) Then
                ret += Long.Parse(versiones(i)) * numero
            End If
            numero = numero * 1000
        Next

        Return ret

    End Function

End Class
End Namespace
