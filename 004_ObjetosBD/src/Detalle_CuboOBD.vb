Imports Microsoft.VisualBasic
Imports System.Data.SqlClient

''' <summary>
''' Detail row of a cube, tied to its parent only through Id_Cubo. The record holds no reference to
''' a CuboOBD, and nothing here checks that the Id exists.
''' </summary>
Public Class Detalle_CuboOBD

    Private OId_Detalle_Cubo As Integer
    Private OId_Cubo As Integer
    Private OId_Codigo_Origen As String
    Private OAcronimo As String

    Public Property Id_Detalle_Cubo() As Integer
        Get
            Return OId_Detalle_Cubo
        End Get
        Set(ByVal value As Integer)
            OId_Detalle_Cubo = value
        End Set
    End Property

    Public Property Id_Cubo() As Integer
        Get
            Return OId_Cubo
        End Get
        Set(ByVal value As Integer)
            OId_Cubo = value
        End Set
    End Property

    Public Property Id_Codigo_Origen() As String
        Get
            Return OId_Codigo_Origen
        End Get
        Set(ByVal value As String)
            OId_Codigo_Origen = value
        End Set
    End Property

    Public Property Acronimo() As String
        Get
            Return OAcronimo
        End Get
        Set(ByVal value As String)
            OAcronimo = value
        End Set
    End Property

End Class
