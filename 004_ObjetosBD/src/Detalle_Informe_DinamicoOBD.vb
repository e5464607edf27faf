Imports Microsoft.VisualBasic
Imports System.Data.SqlClient

''' <summary>
''' One line of a dynamic report layout, linked to its report only through Id_Informe_Dinamico.
''' </summary>
Public Class Detalle_Informe_DinamicoOBD

    Private OId_Detalle_Informe_Dinamico As Integer
    Private OId_Informe_Dinamico As Integer
    Private OTexto As String
    Private OGrupo As Integer
    Private OCodigo As String
    ''' <summary>
    ''' Orden and Grupo are plain Integers, and this record does not sort or group anything. Unset
    ''' values read 0, so rows left unset share order 0 and fall in the same group.
    ''' </summary>
    Private OOrden As Integer


    Public Property Id_Detalle_Informe_Dinamico() As Integer
        Get
            Return OId_Detalle_Informe_Dinamico
        End Get
        Set(ByVal value As Integer)
            OId_Detalle_Informe_Dinamico = value
        End Set
    End Property

    Public Property Id_Informe_Dinamico() As Integer
        Get
            Return OId_Informe_Dinamico
        End Get
        Set(ByVal value As Integer)
            OId_Informe_Dinamico = value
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

    Public Property Grupo() As Integer
        Get
            Return OGrupo
        End Get
        Set(ByVal value As Integer)
            OGrupo = value
        End Set
    End Property

    Public Property Codigo() As String
        Get
            Return OCodigo
        End Get
        Set(ByVal value As String)
            OCodigo = value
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


End Class
