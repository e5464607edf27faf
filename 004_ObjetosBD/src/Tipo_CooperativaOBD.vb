' Holds one cooperative-type entry: an Integer id, description, country id and a counter, each a
' direct get/set over its field.
Imports System.Data.SqlTypes

Public Class Tipo_CooperativaOBD

    Private OId_Tipo_Cooperativa As Integer
    Property Id_Tipo_Cooperativa() As Integer
        Get
            Id_Tipo_Cooperativa = OId_Tipo_Cooperativa
        End Get
        Set(ByVal Value As Integer)
            OId_Tipo_Cooperativa = Value
        End Set
    End Property

    Private ODescripcion As String
    Property Descripcion() As String
        Get
            Descripcion = ODescripcion
        End Get
        Set(ByVal Value As String)
            ODescripcion = Value
        End Set
    End Property

    Private OId_Pais As Integer
    Property Id_Pais() As Integer
        Get
            Id_Pais = OId_Pais
        End Get
        Set(ByVal Value As Integer)
            OId_Pais = Value
        End Set
    End Property

    ''' <summary>
    ''' The counter is only stored; the class never increments or computes it, so it reads 0 until
    ''' assigned.
    ''' </summary>
    Private OContador As Integer
    Property Contador() As Integer
        Get
            Contador = OContador
        End Get
        Set(ByVal Value As Integer)
            OContador = Value
        End Set
    End Property

End Class
