' Shows the routes from Rutas().GetRutas(0) in a grid and lets the user select them. Validar
' rejects an empty selection, and Aceptar stores the selected routes in RutasSeleccionadas.
Imports WebMovilAdmin.Entidades
Imports WebMovilAdmin.Extensions
Imports WebMovilAdmin.Reglas

Public Class SeleccionarRutaUserControl

    Protected Overrides Sub OnLoad(e As System.EventArgs)
        MyBase.OnLoad(e)

        Dim listaRutas As IEnumerable(Of Ruta) = New Rutas().GetRutas(0)

        ' la carga del Grid
        dgvRutas.DataSource = listaRutas
    End Sub

    Protected Overrides Function Validar() As Boolean

        ' The base checks run first, so if they fail, no selection message is shown here.
        If MyBase.Validar = False Then
            Return False
        End If

        If dgvRutas.SelectedRows.Count = 0 Then
            Me.ShowError("Debe seleccionar una Ruta")
            dgvRutas.Focus()
            Return False
        End If

        Return True
    End Function

    Protected Overrides Sub Aceptar()
        MyBase.Aceptar()

        ' al hacer click en Aceptar, se confirman los valores
        Dim Rutas As New List(Of Ruta)
        For Each fila As DataGridViewRow In dgvRutas.SelectedRows
            Dim ruta As Ruta = dgvRutas.FilaSeleccionada(Of Ruta)(fila)
            ' Rows that give Nothing are skipped, so the list can be shorter than the selection.
            If ruta IsNot Nothing Then
                Rutas.Add(ruta)
            End If
        Next

        Me.RutasSeleccionadas = Rutas
    End Sub

    ''' <summary>
    ''' This is Nothing until Aceptar assigns it.
    ''' </summary>
    Public Property RutasSeleccionadas() As IEnumerable(Of Ruta)

End Class
