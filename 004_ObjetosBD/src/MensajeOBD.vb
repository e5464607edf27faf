Imports System.Data.SqlTypes

''' <summary>
''' Message record. Estado and Id_Tipo_Mensaje are plain Integers with no range enforced, and both
''' read 0 until assigned, so 0 cannot be told apart from never set.
''' </summary>
Public Class MensajeOBD
    ''' <summary>
    ''' Backing field for Id_Mensaje; each backing field here is only read and written through its
    ''' property with no validation, so any Integer, negatives included, is stored as given.
    ''' </summary>
    Private OId_Mensaje As Integer
    Property Id_Mensaje() As Integer
        Get
            ' The Get returns its value by assigning to the property's own name, which is Visual
            ' Basic's implicit return value, instead of using Return.
            Id_Mensaje = OId_Mensaje
        End Get
        Set(ByVal Value As Integer)
            OId_Mensaje = Value
        End Set
    End Property

    ''' <summary>
    ''' Descripcion, like Texto, is Nothing until assigned, so callers reading it must handle a null
    ''' string.
    ''' </summary>
    Private ODescripcion As String
    Property Descripcion() As String
        Get
            Descripcion = ODescripcion
        End Get
        Set(ByVal Value As String)
            ODescripcion = Value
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

    Private OId_Tipo_Mensaje As Integer
    Property Id_Tipo_Mensaje() As Integer
        Get
            Id_Tipo_Mensaje = OId_Tipo_Mensaje
        End Get
        Set(ByVal Value As Integer)
            OId_Tipo_Mensaje = Value
        End Set
    End Property

    Private OEstado As Integer
    Property Estado() As Integer
        Get
            Estado = OEstado
        End Get
        Set(ByVal Value As Integer)
            OEstado = Value
        End Set
    End Property

    ''' <summary>
    ''' Id_Pais, like Id_Mensaje, reads 0 until set, which cannot be told apart from an explicit 0.
    ''' </summary>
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
