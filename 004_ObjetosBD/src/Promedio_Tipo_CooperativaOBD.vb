''' <summary>
''' Holds one cooperative-type average row with the same fields and types as Promedio_SectorOBD:
''' date as text, String indicator id, Double average, Integer evaluation count, and user, template
''' and country ids. The average and count are separate fields that the class never derives from one
''' another or checks. As a distinct class it cannot stand in for Promedio_SectorOBD without copying
''' each property.
''' </summary>
Public Class Promedio_Tipo_CooperativaOBD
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
