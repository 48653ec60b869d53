Imports WebMovilAdmin.Entidades.Respuestas

Namespace Respuestas
Public Class ErrorResponse

    Public Sub New()

    End Sub

    Public Sub New(codigoError As ErrorResponseList, mensajeError As String)
        Me.New()
        ' Stored as the plain integer, so responses carry the number and not the enum name.
        Me.CodigoError = CInt(codigoError)
        Me.MensajeError = mensajeError
    End Sub

    Public Property CodigoError As Int32

    Public Property MensajeError As String
End Class

''' <summary>
'''   Constantes para los errores
''' </summary>
Public Enum ErrorResponseList
    '---------------
    '  1000 Comunes
    '---------------
    EmpresaInvalida = 1001
    DispositivoInvalido = 1002
    ''' <summary>
    ''' Common codes stay in the 10XX range with the company and device codes.
    ''' </summary>
    NullReference = 1051

    '---------------
    '   11XX Cobranzas
    '---------------
    CobranzaNoEncontradaGuid = 1101   'No encontrada con IdRequest

    '---------------
    '   12XX Pedidos
    '---------------
    PedidoNoEncontradaGuid = 1201   'No encontrada con IdRequest

    '---------------
    '   26XX Conflictos de Integridad
    '---------------
    'Constraints in SQL Server are:

    '    Unique Constraints (2627)
    'And Duplicate Keys (2601)
    'Duplicate Key is when create index with Unique property And Unique Constraint is when create constraint.

    CobranzaPk = 2627   'Ya existe número de PK.  No se permite duplicar el PK

    '---------------
    '   5XXX Seguridad
    '---------------
    DispositivoVinculadoOtraEmpresa = 5001  'El dispositivo no pertenece a la empresa
    ''' <summary>
    ''' Codes go out as plain integers, so each value must stay unique across all ranges.
    ''' </summary>
    CantidadDispositivosExcedida = 5002

    VersionClienteNoSuministrada = 10001   'No se ha suministrado una version de WebMovilAdmin.  Requerida.
    ''' <summary>
    ''' Sent when the client is older; matches VersionRequiereActualizar.ClienteRequereActualizar.
    ''' </summary>
    ClienteRequiereActualizar = 10002
End Enum

End Namespace
