Imports Microsoft.VisualBasic
Imports System.Data.SqlClient

''' <summary>
''' Record for one row with a description and a Url. The Url is kept as a plain String with no
''' format check, so any text, including Nothing, passes through.
''' </summary>
Public Class AyudaOBD

    Private OId_Ayuda As Integer
    Private ODescripcion As String
    Private OUrl As String
    Private OId_Pais As Integer
    ''' <summary>
    ''' Estado is a bare Integer, and this record holds no list of allowed values.
    ''' </summary>
    Private OEstado As Integer

    Public Property Id_Ayuda() As Integer
        Get
            Return OId_Ayuda
        End Get
        Set(ByVal value As Integer)
            OId_Ayuda = value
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

    Public Property Url() As String
        Get
            Return OUrl
        End Get
        Set(ByVal value As String)
            OUrl = value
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

    Public Property Estado() As Integer
        Get
            Return OEstado
        End Get
        Set(ByVal value As Integer)
            OEstado = value
        End Set
    End Property


End Class
