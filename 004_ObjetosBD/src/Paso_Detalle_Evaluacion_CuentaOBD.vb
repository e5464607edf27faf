''' <summary>
''' Holds one account value for an evaluation: a Long evaluation id, a String account id, a Double
''' value and a Long user id, each a bare get/set with no validation, so unset numbers read 0 and
''' the account id reads Nothing.
''' </summary>
Public Class Paso_Detalle_Evaluacion_CuentaOBD
    Private OId_Evaluacion As Long
    Property Id_Evaluacion() As Long
        Get
            Id_Evaluacion = OId_Evaluacion
        End Get
        Set(ByVal Value As Long)
            OId_Evaluacion = Value
        End Set
    End Property

    Private OId_Cuenta As String
    Property Id_Cuenta() As String
        Get
            Id_Cuenta = OId_Cuenta
        End Get
        Set(ByVal Value As String)
            OId_Cuenta = Value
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
