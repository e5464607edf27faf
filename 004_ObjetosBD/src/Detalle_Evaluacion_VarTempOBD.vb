Imports Microsoft.VisualBasic
Imports System.Data.SqlClient

''' <summary>
''' Evaluation detail keyed by Id_VarTemp as a String. No trimming or case folding is applied, so
''' keys that differ only in spacing stay distinct.
''' </summary>
Public Class Detalle_Evaluacion_VarTempOBD

    Private OId_Evaluacion As Long
    Private OId_VarTemp As String
    Private OValor As Double


    Public Property Id_Evaluacion() As Long
        Get
            Return OId_Evaluacion
        End Get
        Set(ByVal value As Long)
            OId_Evaluacion = value
        End Set
    End Property

    Public Property Id_VarTemp() As String
        Get
            Return OId_VarTemp
        End Get
        Set(ByVal value As String)
            OId_VarTemp = value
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
