''' <summary>
''' Value of one indicator in one evaluation, with the rating formula that uses it.
''' </summary>
Public Class Informe_CalificacionOBD

    ''' <summary>
    ''' Id_Indicador below is a String like Indicador_FondoOBD.Id_Indicador, so the two compare
    ''' directly, while the evaluation key is a Long.
    ''' </summary>
    Private OId_Evaluacion As Long
    Private OId_Indicador As String
    Private OValor As Double
    ''' <summary>
    ''' The formula is kept only as text: nothing in the class parses or evaluates it, and Valor is
    ''' never derived from it.
    ''' </summary>
    Private OFormula As String
    Private OIndicador_Informe As String

    Public Property Id_Evaluacion() As Long
        Get
            Return OId_Evaluacion
        End Get
        Set(ByVal value As Long)
            OId_Evaluacion = value
        End Set
    End Property

    Public Property Id_Indicador() As String
        Get
            Return OId_Indicador
        End Get
        Set(ByVal value As String)
            OId_Indicador = value
        End Set
    End Property

    ''' <summary>
    ''' An unset value reads 0.0, the same as a measured zero.
    ''' </summary>
    Public Property Valor() As Double
        Get
            Return OValor
        End Get
        Set(ByVal value As Double)
            OValor = value
        End Set
    End Property

    Public Property Formula() As String
        Get
            Return OFormula
        End Get
        Set(ByVal value As String)
            OFormula = value
        End Set
    End Property

    Public Property Indicador_Informe() As String
        Get
            Return OIndicador_Informe
        End Get
        Set(ByVal value As String)
            OIndicador_Informe = value
        End Set
    End Property

End Class
