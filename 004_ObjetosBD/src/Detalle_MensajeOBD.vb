''' <summary>
''' Links one message to a recipient by Ids only.
''' </summary>
Public Class Detalle_MensajeOBD

    Private OId_Detalle_Mensaje As Long
    Private OId_Mensaje As Integer
    ''' <summary>
    ''' Id_Usuario and Id_Institucion are Long here, while BitacoraOBD holds Id_Usuario as Integer.
    ''' Moving a value above 2,147,483,647 into that record overflows.
    ''' </summary>
    Private OId_Usuario As Long
    Private OId_Institucion As Long
    Private OId_Pais As Integer

    Public Property Id_Detalle_Mensaje() As Long
        Get
            Return OId_Detalle_Mensaje
        End Get
        Set(ByVal value As Long)
            OId_Detalle_Mensaje = value
        End Set
    End Property

    Public Property Id_Mensaje() As Integer
        Get
            Return OId_Mensaje
        End Get
        Set(ByVal value As Integer)
            OId_Mensaje = value
        End Set
    End Property

    Public Property Id_Usuario() As Long
        Get
            Return OId_Usuario
        End Get
        Set(ByVal value As Long)
            OId_Usuario = value
        End Set
    End Property

    Public Property Id_Institucion() As Long
        Get
            Return OId_Institucion
        End Get
        Set(ByVal value As Long)
            OId_Institucion = value
        End Set
    End Property

    Public Property Id_Pais() As Integer
        Get
            Return OId_Pais
        End Get
        Set(ByVal value As Integer)
            OId_Pais = value
        End Set
    End Property

End Class
