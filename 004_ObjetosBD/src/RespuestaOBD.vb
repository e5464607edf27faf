' Holds one answer option: a Long id, a description, and Long template and country ids, each read
' and written directly with no checks.
Imports System.Data.SqlTypes

Public Class RespuestaOBD
    Private OId_Respuesta As Long
    Property Id_Respuesta() As Long
        Get
            Id_Respuesta = OId_Respuesta
        End Get
        Set(ByVal Value As Long)
            OId_Respuesta = Value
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
    ''' Template and country ids are Long here, while Paso_Detalle_Evaluacion_IndicadorOBD keeps
    ''' Respuesta as Long too, so these values pass between them without narrowing.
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
End Class
