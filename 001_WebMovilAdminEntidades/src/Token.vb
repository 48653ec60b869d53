''' <summary>
''' Holds an issued token with its company, expiry and roles. IsInRole first calls EstoyVencido,
''' which compares Vencimiento with local Now, so an expired token reports no role. Otherwise the
''' role must appear exactly in Roles.
''' </summary>
Public Class Token

    Public Sub New()

    End Sub

    Public Sub New(token As String, idEmpresa As Integer, vencimiento As DateTime, roles As IEnumerable(Of Entidades.Roles))
        Me.New()
        Me.Token = token
        Me.IdEmpresa = idEmpresa
        Me.Vencimiento = vencimiento
        Me.Roles = roles
    End Sub

    Public Property Token As String

    Public Property IdEmpresa As Integer

    Public Property Vencimiento As DateTime

    Public Property Roles As IEnumerable(Of Roles)

    Public Function IsInRole(rol As Roles) As Boolean
        If EstoyVencido() Then Return False
        Return Roles.Contains(rol)
    End Function

    Public Function EstoyVencido() As Boolean
        Return Vencimiento < Now
    End Function


End Class
