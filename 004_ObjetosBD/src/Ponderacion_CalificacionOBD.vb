' Holds one weighting entry for an indicator: a String indicator id, a formula as text, a Double
' percentage, template and country ids and a description, each a direct get/set with no
' validation.
Imports System.Data.SqlTypes

Public Class Ponderacion_CalificacionOBD
    Private OId_Indicador As String
    Property Id_Indicador() As String
        Get
            Id_Indicador = OId_Indicador
        End Get
        Set(ByVal Value As String)
            OId_Indicador = Value
        End Set
    End Property

    ''' <summary>
    ''' The formula is stored as text only; this class never evaluates or checks it.
    ''' </summary>
    Private OFormula As String
    Property Formula() As String
        Get
            Formula = OFormula
        End Get
        Set(ByVal Value As String)
            OFormula = Value
        End Set
    End Property

    ''' <summary>
    ''' Any Double is accepted; the class does not bound it to 0 to 100 or to 0 to 1.
    ''' </summary>
    Private OPorcentaje As Double
    Property Porcentaje() As Double
        Get
            Porcentaje = OPorcentaje
        End Get
        Set(ByVal Value As Double)
            OPorcentaje = Value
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
