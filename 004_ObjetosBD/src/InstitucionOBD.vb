' Carries one institution record: its numeric id, description, acronym and auxiliary code, the ids
' of its cooperative type, institution type, federation, cooperative, branch and country, two
' Integer flag-like values, and text descriptions for the cooperative type, federation and branch.
' Every property is a direct get/set over a private field, with no checks and no cross-field
' logic. Unset Long and Integer fields read 0 and unset Strings read Nothing, so a 0 id cannot be
' told apart from one never assigned.
Imports System.Data.SqlTypes

Public Class InstitucionOBD
    ''' <summary>
    ''' Long here, while MetasIndicadorOBD, MetasMonitoreoOBD and Restriccion_UsuarioOBD hold
    ''' Id_Institucion as Integer; copying a value above 2147483647 into those throws
    ''' OverflowException.
    ''' </summary>
    Private OId_Institucion As Long
    Property Id_Institucion() As Long
        Get
            Id_Institucion = OId_Institucion
        End Get
        Set(ByVal Value As Long)
            OId_Institucion = Value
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
    ''' Long here but Integer in Tipo_CooperativaOBD, so moving a value from this class to that one
    ''' narrows it and can overflow.
    ''' </summary>
    Private OId_Tipo_Cooperativa As Long
    Property Id_Tipo_Cooperativa() As Long
        Get
            Id_Tipo_Cooperativa = OId_Tipo_Cooperativa
        End Get
        Set(ByVal Value As Long)
            OId_Tipo_Cooperativa = Value
        End Set
    End Property

    Private OId_Tipo_Institucion As Integer
    Property Id_Tipo_Institucion() As Integer
        Get
            Id_Tipo_Institucion = OId_Tipo_Institucion
        End Get
        Set(ByVal Value As Integer)
            OId_Tipo_Institucion = Value
        End Set
    End Property

    Private OId_Federacion As Integer
    Property Id_Federacion() As Integer
        Get
            Id_Federacion = OId_Federacion
        End Get
        Set(ByVal Value As Integer)
            OId_Federacion = Value
        End Set
    End Property

    Private OId_Cooperativa As Integer
    Property Id_Cooperativa() As Integer
        Get
            Id_Cooperativa = OId_Cooperativa
        End Get
        Set(ByVal Value As Integer)
            OId_Cooperativa = Value
        End Set
    End Property

    Private OId_Sucursal As Integer
    Property Id_Sucursal() As Integer
        Get
            Id_Sucursal = OId_Sucursal
        End Get
        Set(ByVal Value As Integer)
            OId_Sucursal = Value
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

    ''' <summary>
    ''' Kept as Integer rather than Boolean, so any integer is accepted; the class does not restrict
    ''' it to 0 or 1.
    ''' </summary>
    Private OPermitir_Bloqueo As Integer
    Property Permitir_Bloqueo() As Integer
        Get
            Permitir_Bloqueo = OPermitir_Bloqueo
        End Get
        Set(ByVal Value As Integer)
            OPermitir_Bloqueo = Value
        End Set
    End Property

    Private OAcronimo As String
    Property Acronimo() As String
        Get
            Acronimo = OAcronimo
        End Get
        Set(ByVal Value As String)
            OAcronimo = Value
        End Set
    End Property

    Private OCodigo_Auxiliar As String
    Property Codigo_Auxiliar() As String
        Get
            Codigo_Auxiliar = OCodigo_Auxiliar
        End Get
        Set(ByVal Value As String)
            OCodigo_Auxiliar = Value
        End Set
    End Property

    ''' <summary>
    ''' These description fields are stored independently of their ids: setting Id_Federacion,
    ''' Id_Sucursal or Id_Tipo_Cooperativa does not update the matching text, so the two can drift
    ''' apart unless both are set together.
    ''' </summary>
    Private ODescripcion_TipoCooperativas As String
    Property Descripcion_TipoCooperativas() As String
        Get
            Descripcion_TipoCooperativas = ODescripcion_TipoCooperativas
        End Get
        Set(ByVal Value As String)
            ODescripcion_TipoCooperativas = Value
        End Set
    End Property

    Private ODescripcion_Federacion As String
    Property Descripcion_Federacion() As String
        Get
            Descripcion_Federacion = ODescripcion_Federacion
        End Get
        Set(ByVal Value As String)
            ODescripcion_Federacion = Value
        End Set
    End Property

    Private ODescripcion_Sucursal As String
    Property Descripcion_Sucursal() As String
        Get
            Descripcion_Sucursal = ODescripcion_Sucursal
        End Get
        Set(ByVal Value As String)
            ODescripcion_Sucursal = Value
        End Set
    End Property

    ''' <summary>
    ''' Also an unrestricted Integer; it has no link to Permitir_Bloqueo inside the class.
    ''' </summary>
    Private OPermitido As Integer
    Property Permitido() As Integer
        Get
            Permitido = OPermitido
        End Get
        Set(ByVal Value As Integer)
            OPermitido = Value
        End Set
    End Property
End Class
