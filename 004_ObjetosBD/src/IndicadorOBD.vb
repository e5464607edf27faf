''' <summary>
''' One indicator of a template, or one indicator row of an evaluation's analysis. Nivel is the
''' depth in the indicator tree and Nivel1 to Nivel4 the position at each depth (0 below the
''' indicator's own depth). Tipo 0 is a base indicator and 1 a derived one; TipoRango 1 is a
''' question answered with a Respuesta instead of a formula. R0 to R5 are its ranges: a use flag
''' and up to four comparisons (operator, value, variable or answer) joined by logical operators.
''' </summary>
Public Class IndicadorOBD

    ''' <summary>
    ''' Unlike Id_Expectativa, the indicator key is text rather than a number, so it is stored and
    ''' compared as a string. It reads Nothing until assigned, and no member derives it from the
    ''' Nivel fields.
    ''' </summary>
    Private OId_Indicador As String
    Private ODescripcion As String
    Private OComentario As String
    ''' <summary>
    ''' Formula and Pregunta are independent text slots, and neither setter clears the other. Which
    ''' one applies is decided by TipoRango outside this class, so an object can carry both strings
    ''' at once.
    ''' </summary>
    Private OFormula As String
    Private OPregunta As String
    ''' <summary>
    ''' Nivel and Nivel1 to Nivel4 together place the indicator in the tree. For example, an
    ''' indicator at depth 2 that is the first child of the third top-level node holds Nivel 2,
    ''' Nivel1 3, Nivel2 1, Nivel3 0 and Nivel4 0.
    ''' </summary>
    Private ONivel As Integer
    Private ONivel1 As Integer
    Private ONivel2 As Integer
    Private ONivel3 As Integer
    Private ONivel4 As Integer
    ''' <summary>
    ''' Tipo, Subtipo and TipoRango are separate integers with no cross-checks. Because Integer
    ''' fields start at 0, an object whose Tipo and TipoRango are never set reads as a base
    ''' indicator that is not a question.
    ''' </summary>
    Private OTipo As Integer
    Private OSubtipo As Integer
    Private OTipoRango As Integer
    ''' <summary>
    ''' The two bounds are Doubles starting at 0.0. Neither setter compares them with the other, so
    ''' Rango1 may end up greater than Rango2 if a caller stores them that way.
    ''' </summary>
    Private ORango1 As Double
    Private ORango2 As Double
    ''' <summary>
    ''' Respuesta is the numeric answer used when TipoRango is 1. The three string members beside it
    ''' carry text that goes with an answer, and they are filled independently of the number.
    ''' </summary>
    Private ORespuesta As Integer
    Private ODescripcion_Respuesta As String
    Private OConjunto_Respuesta As String
    Private OTexto_Respuesta As String
    ''' <summary>
    ''' Valor holds the computed or entered value as a Double. A value never set reads 0.0, which
    ''' cannot be told apart from a real zero result.
    ''' </summary>
    Private OValor As Double
    ''' <summary>
    ''' EstadoSemaforo is a numeric state and TextoSemaforo its text. The class keeps no link
    ''' between them, so whoever fills one must fill the other to keep them consistent.
    ''' </summary>
    Private OEstadoSemaforo As Integer
    Private OTextoSemaforo As String
    Private ONota As String
    ''' <summary>
    ''' The two averages are Doubles, and the Inst_Prom_ strings carry text alongside them. As with
    ''' Valor, an average that was never filled reads 0.0.
    ''' </summary>
    Private OPromedio_Sector As Double
    Private OPromedio_Tipo_Institucion As Double
    Private OInst_Prom_Sector As String
    Private OInst_Prom_Tipo_Institucion As String
    ''' <summary>
    ''' Fecha_Formato is kept as already formatted text, so no date conversion happens here.
    ''' </summary>
    Private OFecha_Formato As String
    ''' <summary>
    ''' Each range block R0 to R5 has 20 fields: one use flag, four comparisons of four fields each
    ''' (16), and three logical operators. Six blocks of 20 give the 120 range fields that follow.
    ''' </summary>
    Private OR0_Usar As Integer
    ''' <summary>
    ''' A comparison is an operator code plus three possible operands: a literal in Valor, a
    ''' variable name in Variable, or an answer number in Respuesta. All three are stored, and which
    ''' one counts is decided by the code that reads the range.
    ''' </summary>
    Private OR0_Opcomparacion1 As Integer
    ''' <summary>
    ''' The literal is stored as String, not Double. A numeric bound arrives as text and must be
    ''' converted by whoever evaluates the range.
    ''' </summary>
    Private OR0_Valor1 As String
    Private OR0_Variable1 As String
    Private OR0_Respuesta1 As Integer
    ''' <summary>
    ''' OplogicoN joins comparison N to comparison N+1. Four comparisons need only three joins, so
    ''' no Oplogico4 exists in any block.
    ''' </summary>
    Private OR0_Oplogico1 As Integer
    Private OR0_Opcomparacion2 As Integer
    Private OR0_Valor2 As String
    Private OR0_Variable2 As String
    Private OR0_Respuesta2 As Integer
    Private OR0_Oplogico2 As Integer
    Private OR0_Opcomparacion3 As Integer
    Private OR0_Valor3 As String
    Private OR0_Variable3 As String
    Private OR0_Respuesta3 As Integer
    Private OR0_Oplogico3 As Integer
    Private OR0_Opcomparacion4 As Integer
    Private OR0_Valor4 As String
    Private OR0_Variable4 As String
    Private OR0_Respuesta4 As Integer
    ''' <summary>
    ''' The R1 block repeats R0's layout field for field, in the same order: flag, then comparison,
    ''' value, variable, answer, and operator, repeated.
    ''' </summary>
    Private OR1_Usar As Integer
    Private OR1_Opcomparacion1 As Integer
    Private OR1_Valor1 As String
    Private OR1_Variable1 As String
    Private OR1_Respuesta1 As Integer
    Private OR1_Oplogico1 As Integer
    Private OR1_Opcomparacion2 As Integer
    Private OR1_Valor2 As String
    Private OR1_Variable2 As String
    Private OR1_Respuesta2 As Integer
    Private OR1_Oplogico2 As Integer
    Private OR1_Opcomparacion3 As Integer
    Private OR1_Valor3 As String
    Private OR1_Variable3 As String
    Private OR1_Respuesta3 As Integer
    Private OR1_Oplogico3 As Integer
    Private OR1_Opcomparacion4 As Integer
    Private OR1_Valor4 As String
    Private OR1_Variable4 As String
    Private OR1_Respuesta4 As Integer
    ''' <summary>
    ''' R2 follows the same 20-field layout. When a range uses only two comparisons, comparisons 3
    ''' and 4 keep their defaults of 0 and Nothing.
    ''' </summary>
    Private OR2_Usar As Integer
    Private OR2_Opcomparacion1 As Integer
    Private OR2_Valor1 As String
    Private OR2_Variable1 As String
    Private OR2_Respuesta1 As Integer
    Private OR2_Oplogico1 As Integer
    Private OR2_Opcomparacion2 As Integer
    Private OR2_Valor2 As String
    Private OR2_Variable2 As String
    Private OR2_Respuesta2 As Integer
    Private OR2_Oplogico2 As Integer
    Private OR2_Opcomparacion3 As Integer
    Private OR2_Valor3 As String
    Private OR2_Variable3 As String
    Private OR2_Respuesta3 As Integer
    Private OR2_Oplogico3 As Integer
    Private OR2_Opcomparacion4 As Integer
    Private OR2_Valor4 As String
    Private OR2_Variable4 As String
    Private OR2_Respuesta4 As Integer
    ''' <summary>
    ''' R3 has the same layout. Its integer members start at 0 and its string members start at
    ''' Nothing until the loader assigns them.
    ''' </summary>
    Private OR3_Usar As Integer
    Private OR3_Opcomparacion1 As Integer
    Private OR3_Valor1 As String
    Private OR3_Variable1 As String
    Private OR3_Respuesta1 As Integer
    Private OR3_Oplogico1 As Integer
    Private OR3_Opcomparacion2 As Integer
    Private OR3_Valor2 As String
    Private OR3_Variable2 As String
    Private OR3_Respuesta2 As Integer
    Private OR3_Oplogico2 As Integer
    Private OR3_Opcomparacion3 As Integer
    Private OR3_Valor3 As String
    Private OR3_Variable3 As String
    Private OR3_Respuesta3 As Integer
    Private OR3_Oplogico3 As Integer
    Private OR3_Opcomparacion4 As Integer
    Private OR3_Valor4 As String
    Private OR3_Variable4 As String
    Private OR3_Respuesta4 As Integer
    ''' <summary>
    ''' R4 has the same layout as R0. Nothing in the class ties one block's values to another's, so
    ''' ranges can overlap or leave gaps.
    ''' </summary>
    Private OR4_Usar As Integer
    Private OR4_Opcomparacion1 As Integer
    Private OR4_Valor1 As String
    Private OR4_Variable1 As String
    Private OR4_Respuesta1 As Integer
    Private OR4_Oplogico1 As Integer
    Private OR4_Opcomparacion2 As Integer
    Private OR4_Valor2 As String
    Private OR4_Variable2 As String
    Private OR4_Respuesta2 As Integer
    Private OR4_Oplogico2 As Integer
    Private OR4_Opcomparacion3 As Integer
    Private OR4_Valor3 As String
    Private OR4_Variable3 As String
    Private OR4_Respuesta3 As Integer
    Private OR4_Oplogico3 As Integer
    Private OR4_Opcomparacion4 As Integer
    Private OR4_Valor4 As String
    Private OR4_Variable4 As String
    Private OR4_Respuesta4 As Integer
    ''' <summary>
    ''' R5 is the sixth and last block. Like the others, its comparison 4 has no trailing logical
    ''' operator.
    ''' </summary>
    Private OR5_Usar As Integer
    Private OR5_Opcomparacion1 As Integer
    Private OR5_Valor1 As String
    Private OR5_Variable1 As String
    Private OR5_Respuesta1 As Integer
    Private OR5_Oplogico1 As Integer
    Private OR5_Opcomparacion2 As Integer
    Private OR5_Valor2 As String
    Private OR5_Variable2 As String
    Private OR5_Respuesta2 As Integer
    Private OR5_Oplogico2 As Integer
    Private OR5_Opcomparacion3 As Integer
    Private OR5_Valor3 As String
    Private OR5_Variable3 As String
    Private OR5_Respuesta3 As Integer
    Private OR5_Oplogico3 As Integer
    Private OR5_Opcomparacion4 As Integer
    Private OR5_Valor4 As String
    Private OR5_Variable4 As String
    Private OR5_Respuesta4 As Integer

    ''' <summary>
    ''' Every property below is a direct pass-through to its field. There is no trimming, range
    ''' check or null handling, so a getter returns exactly what the last setter stored, or the type
    ''' default if none ran.
    ''' </summary>
    Public Property Id_Indicador() As String
        Get
            Return OId_Indicador
        End Get
        Set(ByVal value As String)
            OId_Indicador = value
        End Set
    End Property

    ''' <summary>
    ''' Descripcion and Comentario are free text read back unchanged. Either one may be Nothing on
    ''' an object that only had some members filled.
    ''' </summary>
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

    ''' <summary>
    ''' The formula is returned verbatim, so any parsing or variable lookup is done by its consumer.
    ''' </summary>
    Public Property Formula() As String
        Get
            Return OFormula
        End Get
        Set(ByVal value As String)
            OFormula = value
        End Set
    End Property

    ''' <summary>
    ''' Pregunta holds the question text. It matters for TipoRango 1 indicators, though the setter
    ''' accepts a value for any indicator.
    ''' </summary>
    Public Property Pregunta() As String
        Get
            Return OPregunta
        End Get
        Set(ByVal value As String)
            OPregunta = value
        End Set
    End Property

    ''' <summary>
    ''' Nivel is not recomputed from Nivel1 to Nivel4. If a caller changes one, it has to keep the
    ''' other consistent with the rule that positions below the depth are 0.
    ''' </summary>
    Public Property Nivel() As Integer
        Get
            Return ONivel
        End Get
        Set(ByVal value As Integer)
            ONivel = value
        End Set
    End Property

    ''' <summary>
    ''' Nivel1 is the top-level position. For a depth-1 indicator it is the only non-zero position,
    ''' for example Nivel 1 and Nivel1 4 with Nivel2 to Nivel4 all 0.
    ''' </summary>
    Public Property Nivel1() As Integer
        Get
            Return ONivel1
        End Get
        Set(ByVal value As Integer)
            ONivel1 = value
        End Set
    End Property

    ''' <summary>
    ''' For an indicator at depth 2 or more, Nivel2 is its position under its Nivel1 parent. For a
    ''' depth-1 indicator it stays 0.
    ''' </summary>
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

    ''' <summary>
    ''' Nivel4 is non-zero only for indicators at the deepest level, for example Nivel 4 with Nivel1
    ''' 2, Nivel2 1, Nivel3 5 and Nivel4 3.
    ''' </summary>
    Public Property Nivel4() As Integer
        Get
            Return ONivel4
        End Get
        Set(ByVal value As Integer)
            ONivel4 = value
        End Set
    End Property

    ''' <summary>
    ''' Tipo separates base indicators (0) from derived ones (1). Other integers are accepted
    ''' without complaint.
    ''' </summary>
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

    ''' <summary>
    ''' TipoRango 1 switches the indicator to a question answered through Respuesta. Any other
    ''' value, including the default 0, leaves it formula-based.
    ''' </summary>
    Public Property TipoRango() As Integer
        Get
            Return OTipoRango
        End Get
        Set(ByVal value As Integer)
            OTipoRango = value
        End Set
    End Property

    ''' <summary>
    ''' Rango1 is returned as stored, with no rounding, so comparisons against it see the full
    ''' Double value.
    ''' </summary>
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

    ''' <summary>
    ''' Respuesta defaults to 0. Code that reads it on a question indicator cannot tell from the
    ''' value alone whether an answer was ever assigned.
    ''' </summary>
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

    ''' <summary>
    ''' Conjunto_Respuesta is text that travels with the answer members. The class never checks that
    ''' Respuesta belongs to it.
    ''' </summary>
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

    ''' <summary>
    ''' Valor is read back as the exact Double stored, so any formatting for display happens outside
    ''' this class.
    ''' </summary>
    Public Property Valor() As Double
        Get
            Return OValor
        End Get
        Set(ByVal value As Double)
            OValor = value
        End Set
    End Property

    ''' <summary>
    ''' The state is an integer code with no range enforced. Its pairing with TextoSemaforo exists
    ''' only by convention of the callers.
    ''' </summary>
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

    ''' <summary>
    ''' Promedio_Sector and Promedio_Tipo_Institucion are compared with Valor by callers. The class
    ''' itself does not compute either average.
    ''' </summary>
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

    ''' <summary>
    ''' Fecha_Formato returns the stored text unchanged, so its format depends entirely on whoever
    ''' filled it.
    ''' </summary>
    Public Property Fecha_Formato() As String
        Get
            Return OFecha_Formato
        End Get
        Set(ByVal value As String)
            OFecha_Formato = value
        End Set
    End Property

    ''' <summary>
    ''' R0_Usar is the use flag of the first range. Its meaning for values other than those a caller
    ''' stores is decided outside this class, and it reads 0 until set.
    ''' </summary>
    Public Property R0_Usar() As Integer
        Get
            Return OR0_Usar
        End Get
        Set(ByVal value As Integer)
            OR0_Usar = value
        End Set
    End Property

    ''' <summary>
    ''' Opcomparacion1 is an operator code read back as stored. An unknown code is not rejected
    ''' here.
    ''' </summary>
    Public Property R0_Opcomparacion1() As Integer
        Get
            Return OR0_Opcomparacion1
        End Get
        Set(ByVal value As Integer)
            OR0_Opcomparacion1 = value
        End Set
    End Property

    ''' <summary>
    ''' R0_Valor1 returns the literal as text, for example a stored "10.5" comes back as the string
    ''' "10.5". Numeric conversion is the reader's job.
    ''' </summary>
    Public Property R0_Valor1() As String
        Get
            Return OR0_Valor1
        End Get
        Set(ByVal value As String)
            OR0_Valor1 = value
        End Set
    End Property

    Public Property R0_Variable1() As String
        Get
            Return OR0_Variable1
        End Get
        Set(ByVal value As String)
            OR0_Variable1 = value
        End Set
    End Property

    Public Property R0_Respuesta1() As Integer
        Get
            Return OR0_Respuesta1
        End Get
        Set(ByVal value As Integer)
            OR0_Respuesta1 = value
        End Set
    End Property

    ''' <summary>
    ''' R0_Oplogico1 links comparison 1 with comparison 2 of range 0. With comparisons 1 and 2
    ''' filled and 3 and 4 left at 0 and Nothing, only this operator of the three matters.
    ''' </summary>
    Public Property R0_Oplogico1() As Integer
        Get
            Return OR0_Oplogico1
        End Get
        Set(ByVal value As Integer)
            OR0_Oplogico1 = value
        End Set
    End Property

    Public Property R0_Opcomparacion2() As Integer
        Get
            Return OR0_Opcomparacion2
        End Get
        Set(ByVal value As Integer)
            OR0_Opcomparacion2 = value
        End Set
    End Property

    Public Property R0_Valor2() As String
        Get
            Return OR0_Valor2
        End Get
        Set(ByVal value As String)
            OR0_Valor2 = value
        End Set
    End Property

    Public Property R0_Variable2() As String
        Get
            Return OR0_Variable2
        End Get
        Set(ByVal value As String)
            OR0_Variable2 = value
        End Set
    End Property

    Public Property R0_Respuesta2() As Integer
        Get
            Return OR0_Respuesta2
        End Get
        Set(ByVal value As Integer)
            OR0_Respuesta2 = value
        End Set
    End Property

    ''' <summary>
    ''' R0_Oplogico2 links comparison 2 with comparison 3. It is only meaningful when comparison 3
    ''' has an operator and an operand filled.
    ''' </summary>
    Public Property R0_Oplogico2() As Integer
        Get
            Return OR0_Oplogico2
        End Get
        Set(ByVal value As Integer)
            OR0_Oplogico2 = value
        End Set
    End Property

    Public Property R0_Opcomparacion3() As Integer
        Get
            Return OR0_Opcomparacion3
        End Get
        Set(ByVal value As Integer)
            OR0_Opcomparacion3 = value
        End Set
    End Property

    Public Property R0_Valor3() As String
        Get
            Return OR0_Valor3
        End Get
        Set(ByVal value As String)
            OR0_Valor3 = value
        End Set
    End Property

    Public Property R0_Variable3() As String
        Get
            Return OR0_Variable3
        End Get
        Set(ByVal value As String)
            OR0_Variable3 = value
        End Set
    End Property

    Public Property R0_Respuesta3() As Integer
        Get
            Return OR0_Respuesta3
        End Get
        Set(ByVal value As Integer)
            OR0_Respuesta3 = value
        End Set
    End Property

    Public Property R0_Oplogico3() As Integer
        Get
            Return OR0_Oplogico3
        End Get
        Set(ByVal value As Integer)
            OR0_Oplogico3 = value
        End Set
    End Property

    ''' <summary>
    ''' Comparison 4 is the last slot of a range, and no operator follows it.
    ''' </summary>
    Public Property R0_Opcomparacion4() As Integer
        Get
            Return OR0_Opcomparacion4
        End Get
        Set(ByVal value As Integer)
            OR0_Opcomparacion4 = value
        End Set
    End Property

    Public Property R0_Valor4() As String
        Get
            Return OR0_Valor4
        End Get
        Set(ByVal value As String)
            OR0_Valor4 = value
        End Set
    End Property

    Public Property R0_Variable4() As String
        Get
            Return OR0_Variable4
        End Get
        Set(ByVal value As String)
            OR0_Variable4 = value
        End Set
    End Property

    ''' <summary>
    ''' R0_Respuesta4 closes the R0 block. The next property starts R1 with the same 20-member
    ''' pattern.
    ''' </summary>
    Public Property R0_Respuesta4() As Integer
        Get
            Return OR0_Respuesta4
        End Get
        Set(ByVal value As Integer)
            OR0_Respuesta4 = value
        End Set
    End Property

    ''' <summary>
    ''' R1_Usar reads 0 until assigned, like every use flag in the six blocks.
    ''' </summary>
    Public Property R1_Usar() As Integer
        Get
            Return OR1_Usar
        End Get
        Set(ByVal value As Integer)
            OR1_Usar = value
        End Set
    End Property

    Public Property R1_Opcomparacion1() As Integer
        Get
            Return OR1_Opcomparacion1
        End Get
        Set(ByVal value As Integer)
            OR1_Opcomparacion1 = value
        End Set
    End Property

    Public Property R1_Valor1() As String
        Get
            Return OR1_Valor1
        End Get
        Set(ByVal value As String)
            OR1_Valor1 = value
        End Set
    End Property

    Public Property R1_Variable1() As String
        Get
            Return OR1_Variable1
        End Get
        Set(ByVal value As String)
            OR1_Variable1 = value
        End Set
    End Property

    Public Property R1_Respuesta1() As Integer
        Get
            Return OR1_Respuesta1
        End Get
        Set(ByVal value As Integer)
            OR1_Respuesta1 = value
        End Set
    End Property

    ''' <summary>
    ''' R1_Oplogico1 joins R1 comparisons 1 and 2 in the same way as in R0. The blocks share no
    ''' values.
    ''' </summary>
    Public Property R1_Oplogico1() As Integer
        Get
            Return OR1_Oplogico1
        End Get
        Set(ByVal value As Integer)
            OR1_Oplogico1 = value
        End Set
    End Property

    Public Property R1_Opcomparacion2() As Integer
        Get
            Return OR1_Opcomparacion2
        End Get
        Set(ByVal value As Integer)
            OR1_Opcomparacion2 = value
        End Set
    End Property

    Public Property R1_Valor2() As String
        Get
            Return OR1_Valor2
        End Get
        Set(ByVal value As String)
            OR1_Valor2 = value
        End Set
    End Property

    Public Property R1_Variable2() As String
        Get
            Return OR1_Variable2
        End Get
        Set(ByVal value As String)
            OR1_Variable2 = value
        End Set
    End Property

    Public Property R1_Respuesta2() As Integer
        Get
            Return OR1_Respuesta2
        End Get
        Set(ByVal value As Integer)
            OR1_Respuesta2 = value
        End Set
    End Property

    Public Property R1_Oplogico2() As Integer
        Get
            Return OR1_Oplogico2
        End Get
        Set(ByVal value As Integer)
            OR1_Oplogico2 = value
        End Set
    End Property

    Public Property R1_Opcomparacion3() As Integer
        Get
            Return OR1_Opcomparacion3
        End Get
        Set(ByVal value As Integer)
            OR1_Opcomparacion3 = value
        End Set
    End Property

    Public Property R1_Valor3() As String
        Get
            Return OR1_Valor3
        End Get
        Set(ByVal value As String)
            OR1_Valor3 = value
        End Set
    End Property

    Public Property R1_Variable3() As String
        Get
            Return OR1_Variable3
        End Get
        Set(ByVal value As String)
            OR1_Variable3 = value
        End Set
    End Property

    Public Property R1_Respuesta3() As Integer
        Get
            Return OR1_Respuesta3
        End Get
        Set(ByVal value As Integer)
            OR1_Respuesta3 = value
        End Set
    End Property

    ''' <summary>
    ''' R1_Oplogico3 is the last join in the block, between comparisons 3 and 4.
    ''' </summary>
    Public Property R1_Oplogico3() As Integer
        Get
            Return OR1_Oplogico3
        End Get
        Set(ByVal value As Integer)
            OR1_Oplogico3 = value
        End Set
    End Property

    Public Property R1_Opcomparacion4() As Integer
        Get
            Return OR1_Opcomparacion4
        End Get
        Set(ByVal value As Integer)
            OR1_Opcomparacion4 = value
        End Set
    End Property

    Public Property R1_Valor4() As String
        Get
            Return OR1_Valor4
        End Get
        Set(ByVal value As String)
            OR1_Valor4 = value
        End Set
    End Property

    Public Property R1_Variable4() As String
        Get
            Return OR1_Variable4
        End Get
        Set(ByVal value As String)
            OR1_Variable4 = value
        End Set
    End Property

    Public Property R1_Respuesta4() As Integer
        Get
            Return OR1_Respuesta4
        End Get
        Set(ByVal value As Integer)
            OR1_Respuesta4 = value
        End Set
    End Property

    ''' <summary>
    ''' R2 starts here. Its properties mirror R0 and R1 name for name, with only the R2 prefix
    ''' changed.
    ''' </summary>
    Public Property R2_Usar() As Integer
        Get
            Return OR2_Usar
        End Get
        Set(ByVal value As Integer)
            OR2_Usar = value
        End Set
    End Property

    Public Property R2_Opcomparacion1() As Integer
        Get
            Return OR2_Opcomparacion1
        End Get
        Set(ByVal value As Integer)
            OR2_Opcomparacion1 = value
        End Set
    End Property

    Public Property R2_Valor1() As String
        Get
            Return OR2_Valor1
        End Get
        Set(ByVal value As String)
            OR2_Valor1 = value
        End Set
    End Property

    Public Property R2_Variable1() As String
        Get
            Return OR2_Variable1
        End Get
        Set(ByVal value As String)
            OR2_Variable1 = value
        End Set
    End Property

    ''' <summary>
    ''' An answer operand is an Integer, unlike the string Valor and Variable operands, so a
    ''' comparison against an answer holds a number rather than text.
    ''' </summary>
    Public Property R2_Respuesta1() As Integer
        Get
            Return OR2_Respuesta1
        End Get
        Set(ByVal value As Integer)
            OR2_Respuesta1 = value
        End Set
    End Property

    Public Property R2_Oplogico1() As Integer
        Get
            Return OR2_Oplogico1
        End Get
        Set(ByVal value As Integer)
            OR2_Oplogico1 = value
        End Set
    End Property

    Public Property R2_Opcomparacion2() As Integer
        Get
            Return OR2_Opcomparacion2
        End Get
        Set(ByVal value As Integer)
            OR2_Opcomparacion2 = value
        End Set
    End Property

    Public Property R2_Valor2() As String
        Get
            Return OR2_Valor2
        End Get
        Set(ByVal value As String)
            OR2_Valor2 = value
        End Set
    End Property

    Public Property R2_Variable2() As String
        Get
            Return OR2_Variable2
        End Get
        Set(ByVal value As String)
            OR2_Variable2 = value
        End Set
    End Property

    Public Property R2_Respuesta2() As Integer
        Get
            Return OR2_Respuesta2
        End Get
        Set(ByVal value As Integer)
            OR2_Respuesta2 = value
        End Set
    End Property

    Public Property R2_Oplogico2() As Integer
        Get
            Return OR2_Oplogico2
        End Get
        Set(ByVal value As Integer)
            OR2_Oplogico2 = value
        End Set
    End Property

    Public Property R2_Opcomparacion3() As Integer
        Get
            Return OR2_Opcomparacion3
        End Get
        Set(ByVal value As Integer)
            OR2_Opcomparacion3 = value
        End Set
    End Property

    Public Property R2_Valor3() As String
        Get
            Return OR2_Valor3
        End Get
        Set(ByVal value As String)
            OR2_Valor3 = value
        End Set
    End Property

    Public Property R2_Variable3() As String
        Get
            Return OR2_Variable3
        End Get
        Set(ByVal value As String)
            OR2_Variable3 = value
        End Set
    End Property

    Public Property R2_Respuesta3() As Integer
        Get
            Return OR2_Respuesta3
        End Get
        Set(ByVal value As Integer)
            OR2_Respuesta3 = value
        End Set
    End Property

    ''' <summary>
    ''' R2_Oplogico3 links comparison 3 to comparison 4 of range 2. Leaving it at 0 does not clear
    ''' comparison 4's fields.
    ''' </summary>
    Public Property R2_Oplogico3() As Integer
        Get
            Return OR2_Oplogico3
        End Get
        Set(ByVal value As Integer)
            OR2_Oplogico3 = value
        End Set
    End Property

    Public Property R2_Opcomparacion4() As Integer
        Get
            Return OR2_Opcomparacion4
        End Get
        Set(ByVal value As Integer)
            OR2_Opcomparacion4 = value
        End Set
    End Property

    Public Property R2_Valor4() As String
        Get
            Return OR2_Valor4
        End Get
        Set(ByVal value As String)
            OR2_Valor4 = value
        End Set
    End Property

    Public Property R2_Variable4() As String
        Get
            Return OR2_Variable4
        End Get
        Set(ByVal value As String)
            OR2_Variable4 = value
        End Set
    End Property

    Public Property R2_Respuesta4() As Integer
        Get
            Return OR2_Respuesta4
        End Get
        Set(ByVal value As Integer)
            OR2_Respuesta4 = value
        End Set
    End Property

    ''' <summary>
    ''' R3 starts here with its use flag. Setting the flag does not fill or reset any of the block's
    ''' comparisons.
    ''' </summary>
    Public Property R3_Usar() As Integer
        Get
            Return OR3_Usar
        End Get
        Set(ByVal value As Integer)
            OR3_Usar = value
        End Set
    End Property

    Public Property R3_Opcomparacion1() As Integer
        Get
            Return OR3_Opcomparacion1
        End Get
        Set(ByVal value As Integer)
            OR3_Opcomparacion1 = value
        End Set
    End Property

    Public Property R3_Valor1() As String
        Get
            Return OR3_Valor1
        End Get
        Set(ByVal value As String)
            OR3_Valor1 = value
        End Set
    End Property

    ''' <summary>
    ''' Variable holds a variable name as text. The name is not resolved or validated when it is
    ''' stored.
    ''' </summary>
    Public Property R3_Variable1() As String
        Get
            Return OR3_Variable1
        End Get
        Set(ByVal value As String)
            OR3_Variable1 = value
        End Set
    End Property

    Public Property R3_Respuesta1() As Integer
        Get
            Return OR3_Respuesta1
        End Get
        Set(ByVal value As Integer)
            OR3_Respuesta1 = value
        End Set
    End Property

    Public Property R3_Oplogico1() As Integer
        Get
            Return OR3_Oplogico1
        End Get
        Set(ByVal value As Integer)
            OR3_Oplogico1 = value
        End Set
    End Property

    Public Property R3_Opcomparacion2() As Integer
        Get
            Return OR3_Opcomparacion2
        End Get
        Set(ByVal value As Integer)
            OR3_Opcomparacion2 = value
        End Set
    End Property

    Public Property R3_Valor2() As String
        Get
            Return OR3_Valor2
        End Get
        Set(ByVal value As String)
            OR3_Valor2 = value
        End Set
    End Property

    Public Property R3_Variable2() As String
        Get
            Return OR3_Variable2
        End Get
        Set(ByVal value As String)
            OR3_Variable2 = value
        End Set
    End Property

    Public Property R3_Respuesta2() As Integer
        Get
            Return OR3_Respuesta2
        End Get
        Set(ByVal value As Integer)
            OR3_Respuesta2 = value
        End Set
    End Property

    Public Property R3_Oplogico2() As Integer
        Get
            Return OR3_Oplogico2
        End Get
        Set(ByVal value As Integer)
            OR3_Oplogico2 = value
        End Set
    End Property

    Public Property R3_Opcomparacion3() As Integer
        Get
            Return OR3_Opcomparacion3
        End Get
        Set(ByVal value As Integer)
            OR3_Opcomparacion3 = value
        End Set
    End Property

    Public Property R3_Valor3() As String
        Get
            Return OR3_Valor3
        End Get
        Set(ByVal value As String)
            OR3_Valor3 = value
        End Set
    End Property

    Public Property R3_Variable3() As String
        Get
            Return OR3_Variable3
        End Get
        Set(ByVal value As String)
            OR3_Variable3 = value
        End Set
    End Property

    Public Property R3_Respuesta3() As Integer
        Get
            Return OR3_Respuesta3
        End Get
        Set(ByVal value As Integer)
            OR3_Respuesta3 = value
        End Set
    End Property

    ''' <summary>
    ''' As in every block, three operators for four comparisons: Oplogico3 is the final join of R3.
    ''' </summary>
    Public Property R3_Oplogico3() As Integer
        Get
            Return OR3_Oplogico3
        End Get
        Set(ByVal value As Integer)
            OR3_Oplogico3 = value
        End Set
    End Property

    Public Property R3_Opcomparacion4() As Integer
        Get
            Return OR3_Opcomparacion4
        End Get
        Set(ByVal value As Integer)
            OR3_Opcomparacion4 = value
        End Set
    End Property

    Public Property R3_Valor4() As String
        Get
            Return OR3_Valor4
        End Get
        Set(ByVal value As String)
            OR3_Valor4 = value
        End Set
    End Property

    Public Property R3_Variable4() As String
        Get
            Return OR3_Variable4
        End Get
        Set(ByVal value As String)
            OR3_Variable4 = value
        End Set
    End Property

    Public Property R3_Respuesta4() As Integer
        Get
            Return OR3_Respuesta4
        End Get
        Set(ByVal value As Integer)
            OR3_Respuesta4 = value
        End Set
    End Property

    ''' <summary>
    ''' R4 starts here. Its members default to 0 and Nothing like the earlier ranges.
    ''' </summary>
    Public Property R4_Usar() As Integer
        Get
            Return OR4_Usar
        End Get
        Set(ByVal value As Integer)
            OR4_Usar = value
        End Set
    End Property

    Public Property R4_Opcomparacion1() As Integer
        Get
            Return OR4_Opcomparacion1
        End Get
        Set(ByVal value As Integer)
            OR4_Opcomparacion1 = value
        End Set
    End Property

    Public Property R4_Valor1() As String
        Get
            Return OR4_Valor1
        End Get
        Set(ByVal value As String)
            OR4_Valor1 = value
        End Set
    End Property

    Public Property R4_Variable1() As String
        Get
            Return OR4_Variable1
        End Get
        Set(ByVal value As String)
            OR4_Variable1 = value
        End Set
    End Property

    Public Property R4_Respuesta1() As Integer
        Get
            Return OR4_Respuesta1
        End Get
        Set(ByVal value As Integer)
            OR4_Respuesta1 = value
        End Set
    End Property

    Public Property R4_Oplogico1() As Integer
        Get
            Return OR4_Oplogico1
        End Get
        Set(ByVal value As Integer)
            OR4_Oplogico1 = value
        End Set
    End Property

    Public Property R4_Opcomparacion2() As Integer
        Get
            Return OR4_Opcomparacion2
        End Get
        Set(ByVal value As Integer)
            OR4_Opcomparacion2 = value
        End Set
    End Property

    ''' <summary>
    ''' R4_Valor2 is the literal operand of the second comparison, stored as text exactly as given.
    ''' </summary>
    Public Property R4_Valor2() As String
        Get
            Return OR4_Valor2
        End Get
        Set(ByVal value As String)
            OR4_Valor2 = value
        End Set
    End Property

    Public Property R4_Variable2() As String
        Get
            Return OR4_Variable2
        End Get
        Set(ByVal value As String)
            OR4_Variable2 = value
        End Set
    End Property

    Public Property R4_Respuesta2() As Integer
        Get
            Return OR4_Respuesta2
        End Get
        Set(ByVal value As Integer)
            OR4_Respuesta2 = value
        End Set
    End Property

    Public Property R4_Oplogico2() As Integer
        Get
            Return OR4_Oplogico2
        End Get
        Set(ByVal value As Integer)
            OR4_Oplogico2 = value
        End Set
    End Property

    Public Property R4_Opcomparacion3() As Integer
        Get
            Return OR4_Opcomparacion3
        End Get
        Set(ByVal value As Integer)
            OR4_Opcomparacion3 = value
        End Set
    End Property

    Public Property R4_Valor3() As String
        Get
            Return OR4_Valor3
        End Get
        Set(ByVal value As String)
            OR4_Valor3 = value
        End Set
    End Property

    Public Property R4_Variable3() As String
        Get
            Return OR4_Variable3
        End Get
        Set(ByVal value As String)
            OR4_Variable3 = value
        End Set
    End Property

    Public Property R4_Respuesta3() As Integer
        Get
            Return OR4_Respuesta3
        End Get
        Set(ByVal value As Integer)
            OR4_Respuesta3 = value
        End Set
    End Property

    ''' <summary>
    ''' R4_Oplogico3 joins R4 comparisons 3 and 4, the last pair in the block.
    ''' </summary>
    Public Property R4_Oplogico3() As Integer
        Get
            Return OR4_Oplogico3
        End Get
        Set(ByVal value As Integer)
            OR4_Oplogico3 = value
        End Set
    End Property

    Public Property R4_Opcomparacion4() As Integer
        Get
            Return OR4_Opcomparacion4
        End Get
        Set(ByVal value As Integer)
            OR4_Opcomparacion4 = value
        End Set
    End Property

    Public Property R4_Valor4() As String
        Get
            Return OR4_Valor4
        End Get
        Set(ByVal value As String)
            OR4_Valor4 = value
        End Set
    End Property

    Public Property R4_Variable4() As String
        Get
            Return OR4_Variable4
        End Get
        Set(ByVal value As String)
            OR4_Variable4 = value
        End Set
    End Property

    Public Property R4_Respuesta4() As Integer
        Get
            Return OR4_Respuesta4
        End Get
        Set(ByVal value As Integer)
            OR4_Respuesta4 = value
        End Set
    End Property

    ''' <summary>
    ''' R5_Usar begins the sixth and final range. After its 20 members the class has no further
    ''' fields.
    ''' </summary>
    Public Property R5_Usar() As Integer
        Get
            Return OR5_Usar
        End Get
        Set(ByVal value As Integer)
            OR5_Usar = value
        End Set
    End Property

    Public Property R5_Opcomparacion1() As Integer
        Get
            Return OR5_Opcomparacion1
        End Get
        Set(ByVal value As Integer)
            OR5_Opcomparacion1 = value
        End Set
    End Property

    Public Property R5_Valor1() As String
        Get
            Return OR5_Valor1
        End Get
        Set(ByVal value As String)
            OR5_Valor1 = value
        End Set
    End Property

    Public Property R5_Variable1() As String
        Get
            Return OR5_Variable1
        End Get
        Set(ByVal value As String)
            OR5_Variable1 = value
        End Set
    End Property

    Public Property R5_Respuesta1() As Integer
        Get
            Return OR5_Respuesta1
        End Get
        Set(ByVal value As Integer)
            OR5_Respuesta1 = value
        End Set
    End Property

    ''' <summary>
    ''' R5_Oplogico1 joins comparisons 1 and 2 of the last range, with the same meaning as in the
    ''' earlier blocks.
    ''' </summary>
    Public Property R5_Oplogico1() As Integer
        Get
            Return OR5_Oplogico1
        End Get
        Set(ByVal value As Integer)
            OR5_Oplogico1 = value
        End Set
    End Property

    Public Property R5_Opcomparacion2() As Integer
        Get
            Return OR5_Opcomparacion2
        End Get
        Set(ByVal value As Integer)
            OR5_Opcomparacion2 = value
        End Set
    End Property

    Public Property R5_Valor2() As String
        Get
            Return OR5_Valor2
        End Get
        Set(ByVal value As String)
            OR5_Valor2 = value
        End Set
    End Property

    Public Property R5_Variable2() As String
        Get
            Return OR5_Variable2
        End Get
        Set(ByVal value As String)
            OR5_Variable2 = value
        End Set
    End Property

    Public Property R5_Respuesta2() As Integer
        Get
            Return OR5_Respuesta2
        End Get
        Set(ByVal value As Integer)
            OR5_Respuesta2 = value
        End Set
    End Property

    Public Property R5_Oplogico2() As Integer
        Get
            Return OR5_Oplogico2
        End Get
        Set(ByVal value As Integer)
            OR5_Oplogico2 = value
        End Set
    End Property

    Public Property R5_Opcomparacion3() As Integer
        Get
            Return OR5_Opcomparacion3
        End Get
        Set(ByVal value As Integer)
            OR5_Opcomparacion3 = value
        End Set
    End Property

    Public Property R5_Valor3() As String
        Get
            Return OR5_Valor3
        End Get
        Set(ByVal value As String)
            OR5_Valor3 = value
        End Set
    End Property

    Public Property R5_Variable3() As String
        Get
            Return OR5_Variable3
        End Get
        Set(ByVal value As String)
            OR5_Variable3 = value
        End Set
    End Property

    Public Property R5_Respuesta3() As Integer
        Get
            Return OR5_Respuesta3
        End Get
        Set(ByVal value As Integer)
            OR5_Respuesta3 = value
        End Set
    End Property

    ''' <summary>
    ''' R5_Oplogico3 is the last logical operator of the class, between R5 comparisons 3 and 4.
    ''' </summary>
    Public Property R5_Oplogico3() As Integer
        Get
            Return OR5_Oplogico3
        End Get
        Set(ByVal value As Integer)
            OR5_Oplogico3 = value
        End Set
    End Property

    Public Property R5_Opcomparacion4() As Integer
        Get
            Return OR5_Opcomparacion4
        End Get
        Set(ByVal value As Integer)
            OR5_Opcomparacion4 = value
        End Set
    End Property

    Public Property R5_Valor4() As String
        Get
            Return OR5_Valor4
        End Get
        Set(ByVal value As String)
            OR5_Valor4 = value
        End Set
    End Property

    Public Property R5_Variable4() As String
        Get
            Return OR5_Variable4
        End Get
        Set(ByVal value As String)
            OR5_Variable4 = value
        End Set
    End Property

    ''' <summary>
    ''' R5_Respuesta4 is the final member: the answer operand of the fourth comparison of range 5,
    ''' read back as stored.
    ''' </summary>
    Public Property R5_Respuesta4() As Integer
        Get
            Return OR5_Respuesta4
        End Get
        Set(ByVal value As Integer)
            OR5_Respuesta4 = value
        End Set
    End Property

End Class
