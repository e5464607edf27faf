''' <summary>
''' One interface text of a language: Codigo is the number the forms look texts up by.
''' </summary>
Public Class IdiomaOBD

    Private OCodigo As Integer
    Private OTexto As String

    Public Property Codigo() As Integer
        Get
            Return OCodigo
        End Get
        Set(ByVal value As Integer)
            OCodigo = value
        End Set
    End Property

    Public Property Texto() As String
        Get
            Return OTexto
        End Get
        Set(ByVal value As String)
            OTexto = value
        End Set
    End Property

End Class
