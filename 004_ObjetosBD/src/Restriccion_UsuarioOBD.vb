''' <summary>
''' Holds one user-to-institution pairing with a country id, all Integer, each a bare get/set; unset
''' fields read 0 and duplicates are not detected here.
''' </summary>
Public Class Restriccion_UsuarioOBD
    Private OId_Usuario As Integer
    Property Id_Usuario() As Integer
        Get
            Id_Usuario = OId_Usuario
        End Get
        Set(ByVal Value As Integer)
            OId_Usuario = Value
        End Set
    End Property

    Private OId_Institucion As Integer
    Property Id_Institucion() As Integer
        Get
            Id_Institucion = OId_Institucion
        End Get
        Set(ByVal Value As Integer)
            OId_Institucion = Value
        End Set
    End Property

    Private OId_Pais As Integer
    Property Id_Pais() As Integer
        Get
            Id_Pais = OId_Pais
        End Get
        Set(ByVal Value As Integer)
            OId_Pais = Value
        End Set
    End Property
End Class
