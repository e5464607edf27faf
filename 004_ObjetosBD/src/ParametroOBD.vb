' Holds one parameter entry as an Integer id, a description, a String value and template and
' country ids, each a direct get/set over its field with no validation.
Imports System.Data.SqlTypes

Public Class ParametroOBD
    Private OId_Parametro As Integer
    Property Id_Parametro() As Integer
        Get
            Id_Parametro = OId_Parametro
        End Get
        Set(ByVal Value As Integer)
            OId_Parametro = Value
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

    ''' <summary>
    ''' The value is text; any numeric reading needs explicit conversion, and non-numeric text then
    ''' fails with InvalidCastException. Unset, it reads Nothing.
    ''' </summary>
    Private OValor As String
    Property Valor() As String
        Get
            Valor = OValor
        End Get
        Set(ByVal Value As String)
            OValor = Value
        End Set
    End Property

    Private OId_Plantilla As Integer
    Property Id_Plantilla() As Integer
        Get
            Id_Plantilla = OId_Plantilla
        End Get
        Set(ByVal Value As Integer)
            OId_Plantilla = Value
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
End Class
