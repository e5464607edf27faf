''' <summary>
''' Holds one log-type entry, an Integer id and a description, both plain get/set pairs with no
''' validation.
''' </summary>
Public Class Tipo_BitacoraOBD
    Private OId_Tipo_Bitacora As Integer
    Property Id_Tipo_Bitacora() As Integer
        Get
            Id_Tipo_Bitacora = OId_Tipo_Bitacora
        End Get
        Set(ByVal Value As Integer)
            OId_Tipo_Bitacora = Value
        End Set
    End Property

    Private ODescripcion As String
    Property Descripcion() As String
        Get
            Descripcion = ODescripcion
        End Get
        Set(ByVal Value As String)
            ODescripcion = Value
        End Set
    End Property
End Class
