''' <summary>
''' Carries the new form state with AfterEstadoChanged each time Estado is assigned.
''' </summary>
Public Class EstadoChangedEventArgs
    Public Property Estado As EstadoFormulario
End Class
