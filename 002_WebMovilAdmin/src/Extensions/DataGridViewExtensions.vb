' Returns the data-bound object behind a grid row as T, using the first selected row by default.
' It yields Nothing when no row is selected or the item matches neither case.
Imports System.Runtime.CompilerServices

Namespace Extensions
Public Module DataGridViewExtensions

    <Extension()>
    Public Function FilaSeleccionada(Of T)(dgv As DataGridView) As T
        If dgv.SelectedRows.Count > 0 Then
            Return FilaSeleccionada(Of T)(dgv, dgv.SelectedRows(0))
        Else
            Return Nothing
        End If
    End Function

    <Extension()>
    Public Function FilaSeleccionada(Of T)(dgv As DataGridView, row As DataGridViewRow) As T
        If TypeOf row.DataBoundItem Is T Then
            Return CType(row.DataBoundItem, T)

        ElseIf TypeOf row.DataBoundItem Is DataRowView AndAlso CType(row.DataBoundItem, DataRowView).Row IsNot Nothing AndAlso TypeOf CObj(CType(row.DataBoundItem, DataRowView).Row) Is T Then
            Return CType(Convert.ChangeType(CType(row.DataBoundItem, DataRowView).Row, GetType(T)), T)
        End If

        Return Nothing
    End Function

End Module
End Namespace
