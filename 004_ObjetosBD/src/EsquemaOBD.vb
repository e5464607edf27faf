Imports Microsoft.VisualBasic
Imports System.Data.SqlClient

''' <summary>
''' One entry of a schema for a given Id_Plantilla and Id_Pais.
''' </summary>
Public Class EsquemaOBD

    Private OId_Esquema As Integer
    Private ODescripcion As String
    Private OId_Codigo As String
    Private OId_Tipo_Esquema As Integer
    ''' <summary>
    ''' Suma is an Integer, not a Boolean, so any Integer is accepted. The record does not limit it
    ''' to 0 or 1.
    ''' </summary>
    Private OSuma As Integer
    ''' <summary>
    ''' Orden is not checked for uniqueness. Two entries may share a value, and unset entries all
    ''' read 0.
    ''' </summary>
    Private OOrden As Integer
    Private OId_Plantilla As Integer
    Private OId_Pais As Integer

    Public Property Id_Esquema() As Integer
        Get
            Return OId_Esquema
        End Get
        Set(ByVal value As Integer)
            OId_Esquema = value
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

    Public Property Id_Codigo() As String
        Get
            Return OId_Codigo
        End Get
        Set(ByVal value As String)
            OId_Codigo = value
        End Set
    End Property

    Public Property Id_Tipo_Esquema() As Integer
        Get
            Return OId_Tipo_Esquema
        End Get
        Set(ByVal value As Integer)
            OId_Tipo_Esquema = value
        End Set
    End Property

    Public Property Suma() As Integer
        Get
            Return OSuma
        End Get
        Set(ByVal value As Integer)
            OSuma = value
        End Set
    End Property

    Public Property Orden() As Integer
        Get
            Return OOrden
        End Get
        Set(ByVal value As Integer)
            OOrden = value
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

End Class
