''' <summary>
''' Generic holder of three Integer and four String slots with no fixed meaning of its own. Each
''' caller decides what goes where, so writer and reader must agree on which slot holds what.
''' </summary>
Public Class AuxiliaresOBD

    ''' <summary>
    ''' Unset Integer slots read 0 and unset String slots read Nothing, so 0 cannot tell "not
    ''' filled" apart from a real zero.
    ''' </summary>
    Private ONumeroEntero1 As Integer
    Private ONumeroEntero2 As Integer
    Private ONumeroEntero3 As Integer
    Private OTexto1 As String
    Private OTexto2 As String
    Private OTexto3 As String
    Private OTexto4 As String

    Public Property NumeroEntero1() As Integer
        Get
            Return ONumeroEntero1
        End Get
        Set(ByVal value As Integer)
            ONumeroEntero1 = value
        End Set
    End Property
    Public Property NumeroEntero2() As Integer
        Get
            Return ONumeroEntero2
        End Get
        Set(ByVal value As Integer)
            ONumeroEntero2 = value
        End Set
    End Property
    Public Property NumeroEntero3() As Integer
        Get
            Return ONumeroEntero3
        End Get
        Set(ByVal value As Integer)
            ONumeroEntero3 = value
        End Set
    End Property
    Public Property Texto1() As String
        Get
            Return OTexto1
        End Get
        Set(ByVal value As String)
            OTexto1 = value
        End Set
    End Property
    Public Property Texto2() As String
        Get
            Return OTexto2
        End Get
        Set(ByVal value As String)
            OTexto2 = value
        End Set
    End Property
    Public Property Texto3() As String
        Get
            Return OTexto3
        End Get
        Set(ByVal value As String)
            OTexto3 = value
        End Set
    End Property
    Public Property Texto4() As String
        Get
            Return OTexto4
        End Get
        Set(ByVal value As String)
            OTexto4 = value
        End Set
    End Property
End Class
