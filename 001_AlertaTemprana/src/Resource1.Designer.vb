Namespace My.Resources
    ''' <summary>
    ''' The button images of the forms, kept in Resource1.resx (blank placeholders).
    ''' </summary>
    Friend Class Resource1
        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("AlertaTemprana.Resource1", GetType(Resource1).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Shared ReadOnly Property Borrar() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Borrar"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend Shared ReadOnly Property Editar() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Editar"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend Shared ReadOnly Property Grabar() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Grabar"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend Shared ReadOnly Property Nuevo() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Nuevo"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend Shared ReadOnly Property Printer() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Printer"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend Shared ReadOnly Property Refrescar() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Refrescar"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend Shared ReadOnly Property Salir() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Salir"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend Shared ReadOnly Property Volver() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Volver"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend Shared ReadOnly Property aceptar() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("aceptar"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend Shared ReadOnly Property unlock() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("unlock"), System.Drawing.Bitmap)
            End Get
        End Property
    End Class
End Namespace
