Imports Microsoft.VisualBasic
Imports System.Data.SqlClient

''' <summary>
''' One Valor per Id_Cuenta within an evaluation. Id_Evaluacion is Long while the account key is a
''' String, and Valor reads 0.0 when unset.
''' </summary>
Public Class Detalle_Evaluacion_CuentaOBD

    Private OId_Evaluacion As Long
    Private OId_Cuenta As String
    Private OValor As Double


    Public Property Id_Evaluacion() As Long
        Get
            Return OId_Evaluacion
        End Get
        Set(ByVal value As Long)
            OId_Evaluacion = value
        End Set
    End Property

    Public Property Id_Cuenta() As String
        Get
            Return OId_Cuenta
        End Get
        Set(ByVal value As String)
            OId_Cuenta = value
        End Set
    End Property

    Public Property Valor() As Double
        Get
            Return OValor
        End Get
        Set(ByVal value As Double)
            OValor = value
        End Set
    End Property

End Class
