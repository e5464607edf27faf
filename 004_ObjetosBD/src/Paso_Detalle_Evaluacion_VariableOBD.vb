''' <summary>
''' Holds one variable value for an evaluation: a Long evaluation id, a String variable id, a Double
''' value and a Long user id, all plain get/set pairs with no validation or side effects.
''' </summary>
Public Class Paso_Detalle_Evaluacion_VariableOBD
    Private OId_Evaluacion As Long
    Property Id_Evaluacion() As Long
        Get
            Id_Evaluacion = OId_Evaluacion
        End Get
        Set(ByVal Value As Long)
            OId_Evaluacion = Value
        End Set
    End Property

    Private OId_Variable As String
    Property Id_Variable() As String
        Get
            Id_Variable = OId_Variable
        End Get
        Set(ByVal Value As String)
            OId_Variable = Value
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
