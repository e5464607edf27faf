''' <summary>
''' Holds one value for an evaluation keyed by a String Id_VarTemp: a Long evaluation id, the Double
''' value and a Long user id, each a plain get/set over its field without checks, so unset numbers
''' read 0.
''' </summary>
Public Class Paso_Detalle_Evaluacion_VarTempOBD
    Private OId_Evaluacion As Long
    Property Id_Evaluacion() As Long
        Get
            Id_Evaluacion = OId_Evaluacion
        End Get
        Set(ByVal Value As Long)
            OId_Evaluacion = Value
        End Set
    End Property

    Private OId_VarTemp As String
    Property Id_VarTemp() As String
        Get
            Id_VarTemp = OId_VarTemp
        End Get
        Set(ByVal Value As String)
            OId_VarTemp = Value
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
