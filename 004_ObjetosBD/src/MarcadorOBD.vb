' Holds one marker record: a String id and code, two descriptions, three message texts, a type id,
' user, template and country ids, and a value and text, both kept as Strings. Each property is a
' bare get/set over its own field with no validation, so values pass through exactly as assigned
' and unset strings read Nothing.
Imports System.Data.SqlTypes

Public Class MarcadorOBD

    ''' <summary>
    ''' The id is text, not a number, so leading zeros and letters are preserved and comparisons are
    ''' string comparisons.
    ''' </summary>
    Private OId_Marcador As String
    Property Id_Marcador() As String
        Get
            Id_Marcador = OId_Marcador
        End Get
        Set(ByVal Value As String)
            OId_Marcador = Value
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
    ''' Msg1 to Msg3 are three independent slots; the class keeps no count of how many are in use
    ''' and does not treat an empty one specially.
    ''' </summary>
    Private OMsg1 As String
    Property Msg1() As String
        Get
            Msg1 = OMsg1
        End Get
        Set(ByVal Value As String)
            OMsg1 = Value
        End Set
    End Property

    Private OMsg2 As String
    Property Msg2() As String
        Get
            Msg2 = OMsg2
        End Get
        Set(ByVal Value As String)
            OMsg2 = Value
        End Set
    End Property

    Private OMsg3 As String
    Property Msg3() As String
        Get
            Msg3 = OMsg3
        End Get
        Set(ByVal Value As String)
            OMsg3 = Value
        End Set
    End Property

    Private OId_Codigo As String
    Property Id_Codigo() As String
        Get
            Id_Codigo = OId_Codigo
        End Get
        Set(ByVal Value As String)
            OId_Codigo = Value
        End Set
    End Property

    Private OId_Tipo_Marcador As Integer
    Property Id_Tipo_Marcador() As Integer
        Get
            Id_Tipo_Marcador = OId_Tipo_Marcador
        End Get
        Set(ByVal Value As Integer)
            OId_Tipo_Marcador = Value
        End Set
    End Property

    ''' <summary>
    ''' Long here, while several other classes such as MetasIndicadorOBD and Promedio_SectorOBD hold
    ''' Id_Usuario as Integer; a value above 2147483647 cannot be copied into those without
    ''' OverflowException.
    ''' </summary>
    Private OId_Usuario As Long
    Property Id_Usuario() As Long
        Get
            Id_Usuario = OId_Usuario
        End Get
        Set(ByVal Value As Long)
            OId_Usuario = Value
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

    Private ODescripcion2 As String
    Property Descripcion2() As String
        Get
            Descripcion2 = ODescripcion2
        End Get
        Set(ByVal Value As String)
            ODescripcion2 = Value
        End Set
    End Property

    ''' <summary>
    ''' Valor is a String even if it holds a number; reading it as a number needs explicit
    ''' conversion, and converting non-numeric text such as "abc" with CDbl throws
    ''' InvalidCastException.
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

    Private OTexto As String
    Property Texto() As String
        Get
            Texto = OTexto
        End Get
        Set(ByVal Value As String)
            OTexto = Value
        End Set
    End Property

End Class
