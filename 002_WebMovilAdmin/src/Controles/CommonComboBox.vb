Namespace Controles
  ''' <summary>
  ''' Combo bound to a list of T.
  ''' </summary>
  Public Class CommonComboBox(Of T)
    Inherits ComboBox

    ''' <summary>
    ''' The selected item, or Nothing when nothing is selected.
    ''' </summary>
    Public Function GetSeleccionado() As T
      If TypeOf Me.SelectedItem Is T Then
        Return CType(Me.SelectedItem, T)
      End If
      Return Nothing
    End Function

    Public Sub SetDataSource(dataSource As Object)
      Me.DataSource = dataSource
    End Sub

  End Class
End Namespace
