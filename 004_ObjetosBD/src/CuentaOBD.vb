Imports Microsoft.VisualBasic
Imports System.Data.SqlClient

''' <summary>
''' Account record. Id_Cuenta is a String key, so "01" and "1" stay distinct values, and no trimming
''' or padding is applied.
''' </summary>
Public Class CuentaOBD

    Private OId_Cuenta As String
    Private ODescripcion As String
    ''' <summary>
    ''' Tipo (Integer) and Tipo_Cuenta (String) are independent fields. Setting one never changes
    ''' the other.
    ''' </summary>
    Private OTipo As Integer
    Private OId_Plantilla As Integer
    Private OId_Pais As Integer
    Private OTipo_Cuenta As String

    ''' <summary>
    ''' Four parallel Double values with no link between them. Each defaults to 0.0, so an unfilled
    ''' slot reads the same as a true zero.
    ''' </summary>
    Private OValor As Double
    Private OValor2 As Double
    Private OValor3 As Double
    Private OValor4 As Double


    Public Property Id_Cuenta() As String
        Get
            Return OId_Cuenta
        End Get
        Set(ByVal value As String)
            OId_Cuenta = value
        End Set
    End Property

    Public Property Descripcion() As String
        Get
            Return ODescripcion
        End Get
        Set(ByVal value As String)
            ODescripcion = value
        End Set
    End Property

    Public Property Tipo() As Integer
        Get
            Return OTipo
        End Get
        Set(ByVal value As Integer)
            OTipo = value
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

    Public Property Tipo_Cuenta() As String
        Get
            Return OTipo_Cuenta
        End Get
        Set(ByVal value As String)
            OTipo_Cuenta = value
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

    Public Property Valor2() As Double
        Get
            Return OValor2
        End Get
        Set(ByVal value As Double)
            OValor2 = value
        End Set
    End Property

    Public Property Valor3() As Double
        Get
            Return OValor3
        End Get
        Set(ByVal value As Double)
            OValor3 = value
        End Set
    End Property

    Public Property Valor4() As Double
        Get
            Return OValor4
        End Get
        Set(ByVal value As Double)
            OValor4 = value
        End Set
    End Property


End Class
