''' <summary>
''' Holds one user session: a Long user id, an Integer country id, and computer name, date and MAC
''' address as Strings. Every property stores and returns its value unchanged; the date and MAC
''' address are never parsed or format-checked, and unset strings read Nothing.
''' </summary>
Public Class Sesion_UsuarioOBD

    Private OId_Usuario As Long
    Property Id_Usuario() As Long
        Get
            Id_Usuario = OId_Usuario
        End Get
        Set(ByVal Value As Long)
            OId_Usuario = Value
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

    Private ONombreComputador As String
    Property NombreComputador() As String
        Get
            NombreComputador = ONombreComputador
        End Get
        Set(ByVal Value As String)
            ONombreComputador = Value
        End Set
    End Property

    Private OFecha As String
    Property Fecha() As String
        Get
            Fecha = OFecha
        End Get
        Set(ByVal Value As String)
            OFecha = Value
        End Set
    End Property

    Private OMac As String
    Property Mac() As String
        Get
            Mac = OMac
        End Get
        Set(ByVal Value As String)
            OMac = Value
        End Set
    End Property


End Class
