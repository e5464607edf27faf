Imports Microsoft.VisualBasic
Imports System.Data.SqlClient

''' <summary>
''' One dated value of a global variable. Fecha_Contable, Fecha and FechaTxt are three independent
''' Strings. Setting one never fills or checks the others, and none is parsed as a date here.
''' </summary>
Public Class Detalle_Variable_GlobalOBD
    
    Private OId_Variable_Global As String
    Private OFecha_Contable As String
    ''' <summary>
    ''' Valor defaults to 0.0, so an unset value cannot be told from a stored zero.
    ''' </summary>
    Private OValor As Double
    Private OId_Plantilla As Integer
    Private OId_Pais As Integer

    Private OFecha As String
    Private OFechaTxt As String

    Public Property Id_Variable_Global() As String
        Get
            Return OId_Variable_Global
        End Get
        Set(ByVal value As String)
            OId_Variable_Global = value
        End Set
    End Property

    Public Property Fecha_Contable() As String
        Get
            Return OFecha_Contable
        End Get
        Set(ByVal value As String)
            OFecha_Contable = value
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

    Public Property Id_Plantilla() As Integer
        Get
            Return OId_Plantilla
        End Get
        Set(ByVal value As Integer)
            OId_Plantilla = value
        End Set
    End Property

    Public Property Id_Pais() As Integer
        Get
            Return OId_Pais
        End Get
        Set(ByVal value As Integer)
            OId_Pais = value
        End Set
    End Property

    Public Property Fecha() As String
        Get
            Return OFecha
        End Get
        Set(ByVal value As String)
            OFecha = value
        End Set
    End Property

    Public Property FechaTxt() As String
        Get
            Return OFechaTxt
        End Get
        Set(ByVal value As String)
            OFechaTxt = value
        End Set
    End Property

End Class
