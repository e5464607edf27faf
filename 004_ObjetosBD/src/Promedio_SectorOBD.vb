''' <summary>
''' Holds one sector average row: a date as text, a String indicator id, a Double average, an
''' Integer evaluation count, and user, template and country ids as Integer. Promedio and
''' NumEvaluaciones are stored independently; the class does not compute the average or check it
''' against the count, so a count of 0 alongside a nonzero average is accepted. All properties are
''' plain get/set pairs with no side effects.
''' </summary>
Public Class Promedio_SectorOBD
    Private OFecha_Contable As String
    Property Fecha_Contable() As String
        Get
            Fecha_Contable = OFecha_Contable
        End Get
        Set(ByVal Value As String)
            OFecha_Contable = Value
        End Set
    End Property

    Private OId_Indicador As String
    Property Id_Indicador() As String
        Get
            Id_Indicador = OId_Indicador
        End Get
        Set(ByVal Value As String)
            OId_Indicador = Value
        End Set
    End Property

    Private OPromedio As Double
    Property Promedio() As Double
        Get
            Promedio = OPromedio
        End Get
        Set(ByVal Value As Double)
            OPromedio = Value
        End Set
    End Property

    Private ONumEvaluaciones As Integer
    Property NumEvaluaciones() As Integer
        Get
            NumEvaluaciones = ONumEvaluaciones
        End Get
        Set(ByVal Value As Integer)
            ONumEvaluaciones = Value
        End Set
    End Property

    Private OId_Usuario As Integer
    Property Id_Usuario() As Integer
        Get
            Id_Usuario = OId_Usuario
        End Get
        Set(ByVal Value As Integer)
            OId_Usuario = Value
        End Set
    End Property

    Private OId_Plantilla As Integer
    Property Id_Plantilla() As Integer
        Get
            Id_Plantilla = OId_Plantilla
        End Get
        Set(ByVal Value As Integer)
            OId_Plantilla = Value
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
