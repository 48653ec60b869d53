Public Class Empresa
    Implements IEntidad

    Public Property IdEmpresa As Integer
    Public Property NombreEmpresa As String
    ''' <summary>
    ''' Nullable, so an unknown count stays distinct from zero.
    ''' </summary>
    Public Property CantidadDispositivos As Int32?
    Public Property HabilitadaParaGestion As Boolean   'La empresa tiene configurado el uso del Gestiones
End Class
