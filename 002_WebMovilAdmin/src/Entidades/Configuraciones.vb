' Plain settings record with a license string, a company id and two base URLs.
Namespace Entidades
Public Class Configuraciones
    Public Property Licencia() As String
    Public Property IdEmpresa() As Long
    Public Property BaseUrlAdmin() As String
    Public Property BaseUrlWebMovil() As String
End Class
End Namespace
