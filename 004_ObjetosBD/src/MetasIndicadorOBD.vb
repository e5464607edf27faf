' Holds one goals record: its id, a creation date as text, a year, the user, institution,
' goal-type, state and template ids, and the institution's description. All properties are direct
' get/set pairs over private fields, with no validation or side effects, so unset numbers read 0
' and unset strings read Nothing.
Imports System.Data.SqlTypes

Public Class MetasIndicadorOBD
    Private OId_MetasIndicador As Integer
    Property Id_MetasIndicador() As Integer
        Get
            Id_MetasIndicador = OId_MetasIndicador
        End Get
        Set(ByVal Value As Integer)
            OId_MetasIndicador = Value
        End Set
    End Property

    ''' <summary>
    ''' The creation date is free text; the class never parses it or derives Año from it, so the two
    ''' are not kept consistent automatically.
    ''' </summary>
    Private OFecha_Creacion As String
    Property Fecha_Creacion() As String
        Get
            Fecha_Creacion = OFecha_Creacion
        End Get
        Set(ByVal Value As String)
            OFecha_Creacion = Value
        End Set
    End Property

    Private OAño As Integer
    Property Año() As Integer
        Get
            Año = OAño
        End Get
        Set(ByVal Value As Integer)
            OAño = Value
        End Set
    End Property

    Private OId_Usuario As Integer
    Property Id_Usuario() As Integer
        Get
            Id_Usuario = OId_Usuario
        End Get
        Set(ByVal Value As Integer)
            OId_Usuario = Value
        End Set
    End Property

    Private OId_Institucion As Integer
    Property Id_Institucion() As Integer
        Get
            Id_Institucion = OId_Institucion
        End Get
        Set(ByVal Value As Integer)
            OId_Institucion = Value
        End Set
    End Property

    Private OId_Tipo_Metas As Integer
    Property Id_Tipo_Metas() As Integer
        Get
            Id_Tipo_Metas = OId_Tipo_Metas
        End Get
        Set(ByVal Value As Integer)
            OId_Tipo_Metas = Value
        End Set
    End Property

    ''' <summary>
    ''' Estado accepts any Integer; the class defines no allowed set of values.
    ''' </summary>
    Private OEstado As Integer
    Property Estado() As Integer
        Get
            Estado = OEstado
        End Get
        Set(ByVal Value As Integer)
            OEstado = Value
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

    ''' <summary>
    ''' The institution description is stored separately from Id_Institucion and is not refreshed
    ''' when that id changes.
    ''' </summary>
    Private ODescripcion_Institucion As String
    Property Descripcion_Institucion() As String
        Get
            Descripcion_Institucion = ODescripcion_Institucion
        End Get
        Set(ByVal Value As String)
            ODescripcion_Institucion = Value
        End Set
    End Property
End Class
