' Holds one indicator weighting row: two String codes, Long template and country ids, six Integer
' weights from Ponderacion0 to Ponderacion5 and a description. Each property stores and returns
' only its own field, so the weights are never totalled, ordered or range-checked here.
Imports System.Data.SqlTypes

Public Class Ponderacion_IndicadorOBD
    Private OCodigo As String
    Property Codigo() As String
        Get
            Codigo = OCodigo
        End Get
        Set(ByVal Value As String)
            OCodigo = Value
        End Set
    End Property

    Private OCodigo_Ind As String
    Property Codigo_Ind() As String
        Get
            Codigo_Ind = OCodigo_Ind
        End Get
        Set(ByVal Value As String)
            OCodigo_Ind = Value
        End Set
    End Property

    ''' <summary>
    ''' Long here, unlike the Integer Id_Plantilla in Ponderacion_CalificacionOBD; moving a large
    ''' value across narrows it and can throw OverflowException.
    ''' </summary>
    Private OId_Plantilla As Long
    Property Id_Plantilla() As Long
        Get
            Id_Plantilla = OId_Plantilla
        End Get
        Set(ByVal Value As Long)
            OId_Plantilla = Value
        End Set
    End Property

    Private OId_Pais As Long
    Property Id_Pais() As Long
        Get
            Id_Pais = OId_Pais
        End Get
        Set(ByVal Value As Long)
            OId_Pais = Value
        End Set
    End Property

    ''' <summary>
    ''' Six separate Integer weights, so fractions cannot be held: converting 2.5 with CInt gives 2
    ''' and 3.5 gives 4, because Visual Basic rounds halves to the even integer.
    ''' </summary>
    Private OPonderacion0 As Integer
    Property Ponderacion0() As Integer
        Get
            Ponderacion0 = OPonderacion0
        End Get
        Set(ByVal Value As Integer)
            OPonderacion0 = Value
        End Set
    End Property

    Private OPonderacion1 As Integer
    Property Ponderacion1() As Integer
        Get
            Ponderacion1 = OPonderacion1
        End Get
        Set(ByVal Value As Integer)
            OPonderacion1 = Value
        End Set
    End Property

    Private OPonderacion2 As Integer
    Property Ponderacion2() As Integer
        Get
            Ponderacion2 = OPonderacion2
        End Get
        Set(ByVal Value As Integer)
            OPonderacion2 = Value
        End Set
    End Property

    Private OPonderacion3 As Integer
    Property Ponderacion3() As Integer
        Get
            Ponderacion3 = OPonderacion3
        End Get
        Set(ByVal Value As Integer)
            OPonderacion3 = Value
        End Set
    End Property

    Private OPonderacion4 As Integer
    Property Ponderacion4() As Integer
        Get
            Ponderacion4 = OPonderacion4
        End Get
        Set(ByVal Value As Integer)
            OPonderacion4 = Value
        End Set
    End Property

    Private OPonderacion5 As Integer
    Property Ponderacion5() As Integer
        Get
            Ponderacion5 = OPonderacion5
        End Get
        Set(ByVal Value As Integer)
            OPonderacion5 = Value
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
