Imports Microsoft.VisualBasic
Imports System.Data.SqlClient

''' <summary>
''' Value of one extra variable within an evaluation, keyed by the pair Id_Evaluacion and
''' Id_Variable_Extra. Nothing here rejects a duplicate pair.
''' </summary>
Public Class Detalle_Evaluacion_Variable_ExtraOBD

    Private OId_Evaluacion As Long
    Private OId_Variable_Extra As String
    Private OValor As Double


    Public Property Id_Evaluacion() As Long
        Get
            Return OId_Evaluacion
        End Get
        Set(ByVal value As Long)
            OId_Evaluacion = value
        End Set
    End Property

    Public Property Id_Variable_Extra() As String
        Get
            Return OId_Variable_Extra
        End Get
        Set(ByVal value As String)
            OId_Variable_Extra = value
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
