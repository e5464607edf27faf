' Holds one template record: a Long id, description, creation and modification dates as text,
' creator and modifier user ids as Long with their names as separate Strings, a Long country id, a
' current-template value, squaring-type and template-type ids, and a number. Each property reads
' and writes only its own private field, with no validation, so the record is exactly what the
' caller assigned and unset values read 0 or Nothing.
Imports System.Data.SqlTypes
Public Class PlantillaOBD
    ''' <summary>
    ''' Long here, while most other classes, such as ParametroOBD and Ponderacion_CalificacionOBD,
    ''' hold Id_Plantilla as Integer; copying 3000000000 from this class into one of those throws
    ''' OverflowException.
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
    ''' Both dates are free text; the class does not parse them or check that modification comes
    ''' after creation.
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

    Private OFecha_Modificacion As String
    Property Fecha_Modificacion() As String
        Get
            Fecha_Modificacion = OFecha_Modificacion
        End Get
        Set(ByVal Value As String)
            OFecha_Modificacion = Value
        End Set
    End Property

    ''' <summary>
    ''' The numeric user ids and the name strings Usuario_Creador and Usuario_Modificador are
    ''' independent fields; setting one never fills or checks the other.
    ''' </summary>
    Private OCreado_Usuario As Long
    Property Creado_Usuario() As Long
        Get
            Creado_Usuario = OCreado_Usuario
        End Get
        Set(ByVal Value As Long)
            OCreado_Usuario = Value
        End Set
    End Property

    Private OModificado_Usuario As Long
    Property Modificado_Usuario() As Long
        Get
            Modificado_Usuario = OModificado_Usuario
        End Get
        Set(ByVal Value As Long)
            OModificado_Usuario = Value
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
    ''' Plain Integer with no restriction to 0 or 1, and nothing here stops several templates from
    ''' carrying the same value.
    ''' </summary>
    Private OPlantilla_Vigente As Integer
    Property Plantilla_Vigente() As Integer
        Get
            Plantilla_Vigente = OPlantilla_Vigente
        End Get
        Set(ByVal Value As Integer)
            OPlantilla_Vigente = Value
        End Set
    End Property

    Private OId_Tipo_Cuadratura As Integer
    Property Id_Tipo_Cuadratura() As Integer
        Get
            Id_Tipo_Cuadratura = OId_Tipo_Cuadratura
        End Get
        Set(ByVal Value As Integer)
            OId_Tipo_Cuadratura = Value
        End Set
    End Property

    Private OUsuario_Creador As String
    Property Usuario_Creador() As String
        Get
            Usuario_Creador = OUsuario_Creador
        End Get
        Set(ByVal Value As String)
            OUsuario_Creador = Value
        End Set
    End Property

    Private OUsuario_Modificador As String
    Property Usuario_Modificador() As String
        Get
            Usuario_Modificador = OUsuario_Modificador
        End Get
        Set(ByVal Value As String)
            OUsuario_Modificador = Value
        End Set
    End Property

    Private OId_Tipo_Plantilla As Integer
    Property Id_Tipo_Plantilla() As Integer
        Get
            Id_Tipo_Plantilla = OId_Tipo_Plantilla
        End Get
        Set(ByVal Value As Integer)
            OId_Tipo_Plantilla = Value
        End Set
    End Property

    ''' <summary>
    ''' A number with no link to Id_Plantilla; the class neither generates nor checks it.
    ''' </summary>
    Private OId_Num As Integer
    Property Id_Num() As Integer
        Get
            Id_Num = OId_Num
        End Get
        Set(ByVal Value As Integer)
            OId_Num = Value
        End Set
    End Property
End Class
