''' <summary>
''' Log entry record. Fecha, Fecha2 and Hora are Strings, so no date or time format is enforced
''' here, and comparing them as text orders by characters, not by time.
''' </summary>
Public Class BitacoraOBD

    Private OId_Bitacora As Integer
    Private OId_Usuario As Integer
    ''' <summary>
    ''' Example: as text, "10/01" sorts before "9/01" because "1" precedes "9".
    ''' </summary>
    Private OFecha As String
    Private OId_Tipo_Bitacora As Integer
    Private ODescripcion As String
    Private OId_Pais As Integer
    ''' <summary>
    ''' Mes and Año are kept apart from Fecha and nothing ties them together, so a record can carry
    ''' a Mes that disagrees with its Fecha string.
    ''' </summary>
    Private OMes As Integer
    Private OAño As Integer
    Private OHora As String
    ''' <summary>
    ''' Descrip_Tipo_Bitacora and Login sit beside the Id fields as separate values. Setting
    ''' Id_Tipo_Bitacora or Id_Usuario does not update them.
    ''' </summary>
    Private ODescrip_Tipo_Bitacora As String
    Private OLogin As String
    Private OFecha2 As String

    Public Property Id_Bitacora() As Integer
        Get
            Return OId_Bitacora
        End Get
        Set(ByVal value As Integer)
            OId_Bitacora = value
        End Set
    End Property

    Public Property Id_Usuario() As Integer
        Get
            Return OId_Usuario
        End Get
        Set(ByVal value As Integer)
            OId_Usuario = value
        End Set
    End Property

    Public Property Fecha() As String
        Get
            Return OFecha
        End Get
        Set(ByVal value As String)
            OFecha = value
        End Set
    End Property

    Public Property Id_Tipo_Bitacora() As Integer
        Get
            Return OId_Tipo_Bitacora
        End Get
        Set(ByVal value As Integer)
            OId_Tipo_Bitacora = value
        End Set
    End Property

    Public Property Descripcion() As String
        Get
            Return ODescripcion
        End Get
        Set(ByVal value As String)
            ODescripcion = value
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

    Public Property Mes() As Integer
        Get
            Return OMes
        End Get
        Set(ByVal value As Integer)
            OMes = value
        End Set
    End Property

    Public Property Año() As Integer
        Get
            Return OAño
        End Get
        Set(ByVal value As Integer)
            OAño = value
        End Set
    End Property

    Public Property Hora() As String
        Get
            Return OHora
        End Get
        Set(ByVal value As String)
            OHora = value
        End Set
    End Property

    Public Property Descrip_Tipo_Bitacora() As String
        Get
            Return ODescrip_Tipo_Bitacora
        End Get
        Set(ByVal value As String)
            ODescrip_Tipo_Bitacora = value
        End Set
    End Property

    Public Property Login() As String
        Get
            Return OLogin
        End Get
        Set(ByVal value As String)
            OLogin = value
        End Set
    End Property

    Public Property Fecha2() As String
        Get
            Return OFecha2
        End Get
        Set(ByVal value As String)
            OFecha2 = value
        End Set
    End Property


End Class
