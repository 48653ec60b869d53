' Holds the shared Configuraciones instance. Inicializar builds it from the stored settings, or
' from an empty set when none exist, and then passes it through ValidaLicencia.
Imports WebMovilAdmin.Ayudantes

Namespace Entidades
Public Class Configuracion
    Private Shared _instancia As Configuraciones

    ''' <summary>
    ''' Returns Nothing until Inicializar has run.
    ''' </summary>
    Public Shared ReadOnly Property Actual() As Configuraciones
        Get
            Return _instancia
        End Get
    End Property

    Public Shared Sub Inicializar()
        Dim helper As New ConfiguracionHelper()
        _instancia = helper.ValidaLicencia(If(helper.ExisteConfiguracion(), helper.Leer(), helper.ConfiguracionVacia()))
    End Sub
End Class
End Namespace
