' Strongly typed access to the icons in My Project\Resources.resx.
Namespace My.Resources

    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("WebMovilAdmin.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property agregar() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("agregar"), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property modificar() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("modificar"), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property eliminar() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("eliminar"), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property aceptar() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("aceptar"), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property cancelar() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("cancelar"), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property refrescar() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("refrescar"), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property cerrar_sesion() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("cerrar_sesion"), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property salir() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("salir"), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property icono() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("icono"), System.Drawing.Icon)
            End Get
        End Property

    End Module
End Namespace
