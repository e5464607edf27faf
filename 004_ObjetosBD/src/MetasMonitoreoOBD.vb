' Holds one goal-monitoring record with the same fields and types as MetasIndicadorOBD: id,
' creation date as text, year, user, institution, goal-type, state and template ids, and the
' institution description. Being a separate class, an instance of one cannot be used where the
' other is expected; moving data between them means copying each property. Every property simply
' stores and returns its own field, without checks.
Imports System.Data.SqlTypes

Public Class MetasMonitoreoOBD
    Private OId_MetasMonitoreo As Integer
    Property Id_MetasMonitoreo() As Integer
        Get
            Id_MetasMonitoreo = OId_MetasMonitoreo
        End Get
        Set(ByVal Value As Integer)
            OId_MetasMonitoreo = Value
        End Set
    End Property

    ''' <summary>
    ''' Text only; not parsed, and not tied to Año.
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
    ''' Any Integer is accepted; no state values are enforced here.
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
    ''' Kept apart from Id_Institucion; changing the id leaves this text as it was.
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
