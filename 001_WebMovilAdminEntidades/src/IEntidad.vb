''' <summary>
''' Marks the entities that the grids and edit panels of the admin client show and edit.
''' </summary>
Public Interface IEntidad
End Interface
