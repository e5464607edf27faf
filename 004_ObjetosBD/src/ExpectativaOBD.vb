''' <summary>
''' One financial expectation of a user. The maintenance call returns only Id_Expectativa; the
''' listing fills the rest.
''' </summary>
Public Class ExpectativaOBD

    ''' <summary>
    ''' Id_Expectativa is the only member filled on an object that came back from the maintenance
    ''' call, so it is the value to read after a save; it reads 0 until something assigns it.
    ''' </summary>
    Private OId_Expectativa As Integer
    Private ODescripcion As String
    ''' <summary>
    ''' Both dates are held as plain strings with no parsing or checking in the setter. Their format
    ''' is whatever the caller stored, and any ordering or date arithmetic has to convert them
    ''' first.
    ''' </summary>
    Private OFecha_Creacion As String
    Private OFecha_Expectativa As String
    ''' <summary>
    ''' Until the listing fills the object, Id_Plantilla reads 0 and the string members read
    ''' Nothing. A 0 here may only mean the field was never filled.
    ''' </summary>
    Private OId_Plantilla As Integer
    Private ODescripcion_Institucion As String

    Public Property Id_Expectativa() As Integer
        Get
            Return OId_Expectativa
        End Get
        Set(ByVal value As Integer)
            OId_Expectativa = value
        End Set
    End Property

    Public Property Descripcion() As String
        Get
            Return ODescripcion
        End Get
        Set(ByVal value As String)
            ODescripcion = value
        End Set
    End Property

    Public Property Fecha_Creacion() As String
        Get
            Return OFecha_Creacion
        End Get
        Set(ByVal value As String)
            OFecha_Creacion = value
        End Set
    End Property

    Public Property Fecha_Expectativa() As String
        Get
            Return OFecha_Expectativa
        End Get
        Set(ByVal value As String)
            OFecha_Expectativa = value
        End Set
    End Property

    Public Property Id_Plantilla() As Integer
        Get
            Return OId_Plantilla
        End Get
        Set(ByVal value As Integer)
            OId_Plantilla = value
        End Set
    End Property

    Public Property Descripcion_Institucion() As String
        Get
            Return ODescripcion_Institucion
        End Get
        Set(ByVal value As String)
            ODescripcion_Institucion = value
        End Set
    End Property

End Class
