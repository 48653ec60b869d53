' Rebinds the combo inside a ToolStripComboBox to a new item sequence with the given member names.
Imports System.Runtime.CompilerServices

Namespace Extensions
Public Module ToolStripComboBoxExtensions

    <Extension()>
    Public Sub CargaCombo(Of T)(combo As ToolStripComboBox, items As IEnumerable(Of T), displayMember As String, valueMember As String)
        ' The old source is captured first and disposed only after the new binding is in place, so
        ' the combo is never left bound to a disposed object.
        Dim dispose As IDisposable = Nothing
        If TypeOf (combo.ComboBox.DataSource) Is IDisposable Then
            dispose = DirectCast(combo.ComboBox.DataSource, IDisposable)
        End If

        combo.ComboBox.DataSource = items
        combo.ComboBox.DisplayMember = displayMember
        combo.ComboBox.ValueMember = valueMember

        If dispose IsNot Nothing Then
            dispose.Dispose()
        End If
    End Sub

End Module
End Namespace
