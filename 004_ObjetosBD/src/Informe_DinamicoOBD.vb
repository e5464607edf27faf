''' <summary>
''' Header of a dynamic report of a template. Estado 1 is active.
''' </summary>
Public Class Informe_DinamicoOBD

    Private OId_Informe_Dinamico As Integer
    Private ODescripcion As String
    ''' <summary>
    ''' The field accepts any Integer and defaults to 0, so an object never given a state does not
    ''' read as active under the rule that 1 means active.
    ''' </summary>
    Private OEstado As Integer

    Public Property Id_Informe_Dinamico() As Integer
        Get
            Return OId_Informe_Dinamico
        End Get
        Set(ByVal value As Integer)
            OId_Informe_Dinamico = value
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

    Public Property Estado() As Integer
        Get
            Return OEstado
        End Get
        Set(ByVal value As Integer)
            OEstado = value
        End Set
    End Property

End Class
