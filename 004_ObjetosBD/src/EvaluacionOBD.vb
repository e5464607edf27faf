''' <summary>
''' One evaluation, or one row of an evaluation listing. Each listing fills only the fields its
''' query returns; the others keep 0 or Nothing. Fecha holds whatever date text or yyyymm period the
''' listing returns.
''' </summary>
Public Class EvaluacionOBD

    ''' <summary>
    ''' A Long, wider than the Integer ids below, so ids above Integer.MaxValue (2,147,483,647)
    ''' still fit; Listado_Evaluacion_por_Usuario fills it from the Id_Evaluacion column.
    ''' </summary>
    Private OId_Evaluacion As Long
    Private ODescripcion As String
    Private OObservacion As String
    Private OFecha As String
    ''' <summary>
    ''' Fecha_Evaluacion and Fecha_Contable are strings, so they keep the text form a listing gives
    ''' them and sort as text, not as dates.
    ''' </summary>
    Private OFecha_Evaluacion As String
    Private OFecha_Contable As String
    ''' <summary>
    ''' Mes is text while Año is a number, so comparing months compares strings: "10" sorts before
    ''' "9".
    ''' </summary>
    Private OMes As String
    Private OAño As Integer
    ''' <summary>
    ''' Estado and DescripcionEstado are set separately; nothing here keeps the code and its text in
    ''' step, and the same holds for VistoBueno and its description.
    ''' </summary>
    Private OEstado As Integer
    Private ODescripcionEstado As String
    Private OVistoBueno As Integer
    Private ODescripcionVistoBueno As String
    ''' <summary>
    ''' Id_Institucion is numeric, while the three institution fields after it are texts.
    ''' </summary>
    Private OId_Institucion As Integer
    Private ONombreInstitucion As String
    Private OTipoInstitucion As String
    Private OTipoCooperativa As String
    Private OId_Plantilla As Integer
    Private ONombrePlantilla As String
    Private ONombreUsuario As String
    ''' <summary>
    ''' Held as read; no member of this class acts on it.
    ''' </summary>
    Private OId_Tipo_Cuadratura As Integer
    ''' <summary>
    ''' A count carried as a plain integer; its meaning comes from the listing that fills it.
    ''' </summary>
    Private OContador As Integer

    ''' <summary>
    ''' Every property below is a plain get and set over its private field, with no check or
    ''' conversion, so a Nothing string is stored and returned as Nothing.
    ''' </summary>
    Public Property Id_Evaluacion() As Long
        Get
            Return OId_Evaluacion
        End Get
        Set(ByVal value As Long)
            OId_Evaluacion = value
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

    Public Property Observacion() As String
        Get
            Return OObservacion
        End Get
        Set(ByVal value As String)
            OObservacion = value
        End Set
    End Property

    ''' <summary>
    ''' Fecha stays independent of Fecha_Evaluacion and Fecha_Contable; setting one never changes
    ''' the others.
    ''' </summary>
    Public Property Fecha() As String
        Get
            Return OFecha
        End Get
        Set(ByVal value As String)
            OFecha = value
        End Set
    End Property

    Public Property Fecha_Evaluacion() As String
        Get
            Return OFecha_Evaluacion
        End Get
        Set(ByVal value As String)
            OFecha_Evaluacion = value
        End Set
    End Property

    Public Property Fecha_Contable() As String
        Get
            Return OFecha_Contable
        End Get
        Set(ByVal value As String)
            OFecha_Contable = value
        End Set
    End Property

    ''' <summary>
    ''' Mes accepts any text, such as "3" or "03"; nothing pads or checks it.
    ''' </summary>
    Public Property Mes() As String
        Get
            Return OMes
        End Get
        Set(ByVal value As String)
            OMes = value
        End Set
    End Property

    ''' <summary>
    ''' Año stays 0 until a listing sets it.
    ''' </summary>
    Public Property Año() As Integer
        Get
            Return OAño
        End Get
        Set(ByVal value As Integer)
            OAño = value
        End Set
    End Property

    Public Property Estado() As Integer
        Get
            Return OEstado
        End Get
        Set(ByVal value As Integer)
            OEstado = value
        End Set
    End Property

    Public Property DescripcionEstado() As String
        Get
            Return ODescripcionEstado
        End Get
        Set(ByVal value As String)
            ODescripcionEstado = value
        End Set
    End Property

    Public Property VistoBueno() As Integer
        Get
            Return OVistoBueno
        End Get
        Set(ByVal value As Integer)
            OVistoBueno = value
        End Set
    End Property

    Public Property DescripcionVistoBueno() As String
        Get
            Return ODescripcionVistoBueno
        End Get
        Set(ByVal value As String)
            ODescripcionVistoBueno = value
        End Set
    End Property

    Public Property Id_Institucion() As Integer
        Get
            Return OId_Institucion
        End Get
        Set(ByVal value As Integer)
            OId_Institucion = value
        End Set
    End Property

    Public Property NombreInstitucion() As String
        Get
            Return ONombreInstitucion
        End Get
        Set(ByVal value As String)
            ONombreInstitucion = value
        End Set
    End Property

    Public Property TipoInstitucion() As String
        Get
            Return OTipoInstitucion
        End Get
        Set(ByVal value As String)
            OTipoInstitucion = value
        End Set
    End Property

    Public Property TipoCooperativa() As String
        Get
            Return OTipoCooperativa
        End Get
        Set(ByVal value As String)
            OTipoCooperativa = value
        End Set
    End Property

    Public Property Id_Plantilla() As Integer
        Get
            Return OId_Plantilla
        End Get
        Set(ByVal value As Integer)
            OId_Plantilla = value
        End Set
    End Property

    Public Property NombrePlantilla() As String
        Get
            Return ONombrePlantilla
        End Get
        Set(ByVal value As String)
            ONombrePlantilla = value
        End Set
    End Property

    Public Property NombreUsuario() As String
        Get
            Return ONombreUsuario
        End Get
        Set(ByVal value As String)
            ONombreUsuario = value
        End Set
    End Property

    Public Property Id_Tipo_Cuadratura() As Integer
        Get
            Return OId_Tipo_Cuadratura
        End Get
        Set(ByVal value As Integer)
            OId_Tipo_Cuadratura = value
        End Set
    End Property

    ''' <summary>
    ''' Contador stays 0 when a listing does not return it.
    ''' </summary>
    Public Property Contador() As Integer
        Get
            Return OContador
        End Get
        Set(ByVal value As Integer)
            OContador = value
        End Set
    End Property

End Class
