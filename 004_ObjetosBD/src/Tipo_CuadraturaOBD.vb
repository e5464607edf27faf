' Holds one squaring-type entry as an Integer id and a description, both plain get/set pairs with
' no validation; unset, they read 0 and Nothing.
Imports System.Data.SqlTypes

Public Class Tipo_CuadraturaOBD
    Private OId_Tipo_Cuadratura As Integer
    Property Id_Tipo_Cuadratura() As Integer
        Get
            Id_Tipo_Cuadratura = OId_Tipo_Cuadratura
        End Get
        Set(ByVal Value As Integer)
            OId_Tipo_Cuadratura = Value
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
End Class
