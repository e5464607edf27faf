''' <summary>
''' Holds one indicator result for an evaluation: a Long evaluation id, a String indicator id, a
''' Double value, a Long answer, a Long traffic-light state with its separate text, a String result,
''' three Long counters (Rojos, Amarillos, Verdes), a note and a Long user id. Each property only
''' stores and returns its own field; nothing keeps EstadoSemaforo and TextoSemaforo in step,
''' nothing derives ResultadoIndicador from Valor, and the three counters are never summed or
''' checked here. Unset numbers read 0 and unset strings Nothing.
''' </summary>
Public Class Paso_Detalle_Evaluacion_IndicadorOBD
    Private OId_Evaluacion As Long
    Property Id_Evaluacion() As Long
        Get
            Id_Evaluacion = OId_Evaluacion
        End Get
        Set(ByVal Value As Long)
            OId_Evaluacion = Value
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

    Private OValor As Double
    Property Valor() As Double
        Get
            Valor = OValor
        End Get
        Set(ByVal Value As Double)
            OValor = Value
        End Set
    End Property

    Private ORespuesta As Long
    Property Respuesta() As Long
        Get
            Respuesta = ORespuesta
        End Get
        Set(ByVal Value As Long)
            ORespuesta = Value
        End Set
    End Property

    Private OEstadoSemaforo As Long
    Property EstadoSemaforo() As Long
        Get
            EstadoSemaforo = OEstadoSemaforo
        End Get
        Set(ByVal Value As Long)
            OEstadoSemaforo = Value
        End Set
    End Property

    Private OResultadoIndicador As String
    Property ResultadoIndicador() As String
        Get
            ResultadoIndicador = OResultadoIndicador
        End Get
        Set(ByVal Value As String)
            OResultadoIndicador = Value
        End Set
    End Property

    Private ORojos As Long
    Property Rojos() As Long
        Get
            Rojos = ORojos
        End Get
        Set(ByVal Value As Long)
            ORojos = Value
        End Set
    End Property

    Private OAmarillos As Long
    Property Amarillos() As Long
        Get
            Amarillos = OAmarillos
        End Get
        Set(ByVal Value As Long)
            OAmarillos = Value
        End Set
    End Property

    Private OVerdes As Long
    Property Verdes() As Long
        Get
            Verdes = OVerdes
        End Get
        Set(ByVal Value As Long)
            OVerdes = Value
        End Set
    End Property

    Private ONota As String
    Property Nota() As String
        Get
            Nota = ONota
        End Get
        Set(ByVal Value As String)
            ONota = Value
        End Set
    End Property

    Private OTextoSemaforo As String
    Property TextoSemaforo() As String
        Get
            TextoSemaforo = OTextoSemaforo
        End Get
        Set(ByVal Value As String)
            OTextoSemaforo = Value
        End Set
    End Property

    Private OId_Usuario As Long
    Property Id_Usuario() As Long
        Get
            Id_Usuario = OId_Usuario
        End Get
        Set(ByVal Value As Long)
            OId_Usuario = Value
        End Set
    End Property
End Class
