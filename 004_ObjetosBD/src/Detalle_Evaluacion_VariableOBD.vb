Imports Microsoft.VisualBasic
Imports System.Data.SqlClient

''' <summary>
''' Same shape as the other evaluation detail records: a Long evaluation Id, a String variable key
''' and one Double that reads 0.0 when unset.
''' </summary>
Public Class Detalle_Evaluacion_VariableOBD

    Private OId_Evaluacion As Long
    Private OId_Variable As String
    Private OValor As Double


    Public Property Id_Evaluacion() As Long
        Get
            Return OId_Evaluacion
        End Get
        Set(ByVal value As Long)
            OId_Evaluacion = value
        End Set
    End Property

    Public Property Id_Variable() As String
        Get
            Return OId_Variable
        End Get
        Set(ByVal value As String)
            OId_Variable = value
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
