Imports Microsoft.VisualBasic
Imports System.Data.SqlClient

''' <summary>
''' Record for one cube definition. Every field is a plain value with no checks: unset Integers read
''' 0 and unset Strings read Nothing.
''' </summary>
Public Class CuboOBD

    Private OId_Cubo As Integer
    Private OCabecera As String
    ''' <summary>
    ''' Separador is a String, not a Char, so it may hold several characters or be empty. Code that
    ''' splits on it must handle both.
    ''' </summary>
    Private OSeparador As String
    Private OId_Plantilla As Integer
    Private OId_Pais As Integer
    Private OTexto As String
    ''' <summary>
    ''' Nombre_Archivo is stored as given, with no path or extension check here.
    ''' </summary>
    Private ONombre_Archivo As String
    Private ONombre_Federacion As String

    Public Property Id_Cubo() As Integer
        Get
            Return OId_Cubo
        End Get
        Set(ByVal value As Integer)
            OId_Cubo = value
        End Set
    End Property

    Public Property Cabecera() As String
        Get
            Return OCabecera
        End Get
        Set(ByVal value As String)
            OCabecera = value
        End Set
    End Property

    Public Property Separador() As String
        Get
            Return OSeparador
        End Get
        Set(ByVal value As String)
            OSeparador = value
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

    Public Property Texto() As String
        Get
            Return OTexto
        End Get
        Set(ByVal value As String)
            OTexto = value
        End Set
    End Property

    Public Property Nombre_Archivo() As String
        Get
            Return ONombre_Archivo
        End Get
        Set(ByVal value As String)
            ONombre_Archivo = value
        End Set
    End Property

    Public Property Nombre_Federacion() As String
        Get
            Return ONombre_Federacion
        End Get
        Set(ByVal value As String)
            ONombre_Federacion = value
        End Set
    End Property


End Class
