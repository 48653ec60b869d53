''' <summary>
''' Form modes: adding a record, modifying one, or only viewing it.
''' </summary>
Public Enum EstadoFormulario
    Agregar
    Modificar
    Consultar
End Enum
