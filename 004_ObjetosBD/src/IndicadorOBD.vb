''' <summary>
''' One indicator of a template, or one indicator row of an evaluation's analysis. Nivel is the
''' depth in the indicator tree and Nivel1 to Nivel4 the position at each depth (0 below the
''' indicator's own depth). Tipo 0 is a base indicator and 1 a derived one; TipoRango 1 is a
''' question answered with a Respuesta instead of a formula.
''' </summary>
Public Class IndicadorOBD

    Private OId_Indicador As String
    Private ODescripcion As String
    Private OComentario As String
    Private OFormula As String
    Private OPregunta As String
    Private ONivel As Integer
    Private ONivel1 As Integer
    Private ONivel2 As Integer
    Private ONivel3 As Integer
    Private ONivel4 As Integer
    Private OTipo As Integer
    Private OSubtipo As Integer
    Private OTipoRango As Integer
    Private ORango1 As Double
    Private ORango2 As Double
    Private ORespuesta As Integer
    Private ODescripcion_Respuesta As String
    Private OConjunto_Respuesta As String
    Private OTexto_Respuesta As String
    Private OValor As Double
    Private OEstadoSemaforo As Integer
    Private OTextoSemaforo As String
    Private ONota As String
    Private OPromedio_Sector As Double
    Private OPromedio_Tipo_Institucion As Double
    Private OInst_Prom_Sector As String
    Private OInst_Prom_Tipo_Institucion As String
    Private OFecha_Formato As String

    Public Property Id_Indicador() As String
        Get
            Return OId_Indicador
        End Get
        Set(ByVal value As String)
            OId_Indicador = value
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

    Public Property Comentario() As String
        Get
            Return OComentario
        End Get
        Set(ByVal value As String)
            OComentario = value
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

    Public Property Pregunta() As String
        Get
            Return OPregunta
        End Get
        Set(ByVal value As String)
            OPregunta = value
        End Set
    End Property

    Public Property Nivel() As Integer
        Get
            Return ONivel
        End Get
        Set(ByVal value As Integer)
            ONivel = value
        End Set
    End Property

    Public Property Nivel1() As Integer
        Get
            Return ONivel1
        End Get
        Set(ByVal value As Integer)
            ONivel1 = value
        End Set
    End Property

    Public Property Nivel2() As Integer
        Get
            Return ONivel2
        End Get
        Set(ByVal value As Integer)
            ONivel2 = value
        End Set
    End Property

    Public Property Nivel3() As Integer
        Get
            Return ONivel3
        End Get
        Set(ByVal value As Integer)
            ONivel3 = value
        End Set
    End Property

    Public Property Nivel4() As Integer
        Get
            Return ONivel4
        End Get
        Set(ByVal value As Integer)
            ONivel4 = value
        End Set
    End Property

    Public Property Tipo() As Integer
        Get
            Return OTipo
        End Get
        Set(ByVal value As Integer)
            OTipo = value
        End Set
    End Property

    Public Property Subtipo() As Integer
        Get
            Return OSubtipo
        End Get
        Set(ByVal value As Integer)
            OSubtipo = value
        End Set
    End Property

    Public Property TipoRango() As Integer
        Get
            Return OTipoRango
        End Get
        Set(ByVal value As Integer)
            OTipoRango = value
        End Set
    End Property

    Public Property Rango1() As Double
        Get
            Return ORango1
        End Get
        Set(ByVal value As Double)
            ORango1 = value
        End Set
    End Property

    Public Property Rango2() As Double
        Get
            Return ORango2
        End Get
        Set(ByVal value As Double)
            ORango2 = value
        End Set
    End Property

    Public Property Respuesta() As Integer
        Get
            Return ORespuesta
        End Get
        Set(ByVal value As Integer)
            ORespuesta = value
        End Set
    End Property

    Public Property Descripcion_Respuesta() As String
        Get
            Return ODescripcion_Respuesta
        End Get
        Set(ByVal value As String)
            ODescripcion_Respuesta = value
        End Set
    End Property

    Public Property Conjunto_Respuesta() As String
        Get
            Return OConjunto_Respuesta
        End Get
        Set(ByVal value As String)
            OConjunto_Respuesta = value
        End Set
    End Property

    Public Property Texto_Respuesta() As String
        Get
            Return OTexto_Respuesta
        End Get
        Set(ByVal value As String)
            OTexto_Respuesta = value
        End Set
    End Property

    Public Property Valor() As Double
        Get
            Return OValor
        End Get
        Set(ByVal value As Double)
            OValor = value
        End Set
    End Property

    Public Property EstadoSemaforo() As Integer
        Get
            Return OEstadoSemaforo
        End Get
        Set(ByVal value As Integer)
            OEstadoSemaforo = value
        End Set
    End Property

    Public Property TextoSemaforo() As String
        Get
            Return OTextoSemaforo
        End Get
        Set(ByVal value As String)
            OTextoSemaforo = value
        End Set
    End Property

    Public Property Nota() As String
        Get
            Return ONota
        End Get
        Set(ByVal value As String)
            ONota = value
        End Set
    End Property

    Public Property Promedio_Sector() As Double
        Get
            Return OPromedio_Sector
        End Get
        Set(ByVal value As Double)
            OPromedio_Sector = value
        End Set
    End Property

    Public Property Promedio_Tipo_Institucion() As Double
        Get
            Return OPromedio_Tipo_Institucion
        End Get
        Set(ByVal value As Double)
            OPromedio_Tipo_Institucion = value
        End Set
    End Property

    Public Property Inst_Prom_Sector() As String
        Get
            Return OInst_Prom_Sector
        End Get
        Set(ByVal value As String)
            OInst_Prom_Sector = value
        End Set
    End Property

    Public Property Inst_Prom_Tipo_Institucion() As String
        Get
            Return OInst_Prom_Tipo_Institucion
        End Get
        Set(ByVal value As String)
            OInst_Prom_Tipo_Institucion = value
        End Set
    End Property

    Public Property Fecha_Formato() As String
        Get
            Return OFecha_Formato
        End Get
        Set(ByVal value As String)
            OFecha_Formato = value
        End Set
    End Property

End Class
