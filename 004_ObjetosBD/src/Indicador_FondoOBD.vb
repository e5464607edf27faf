''' <summary>
''' One indicator of the "Fondo" tree with its five ranges R0 to R4. Each range has a use flag, a
''' description and four comparisons (operator and value) joined by three logical operators.
''' </summary>
Public Class Indicador_FondoOBD

    ''' <summary>
    ''' Holds the identifier string and starts as Nothing until Id_Indicador is set; nothing in the
    ''' class checks it for emptiness or uniqueness.
    ''' </summary>
    Private OId_Indicador As String
    Private ODescripcion As String
    ''' <summary>
    ''' Nivel1 to Nivel4 and Nivel are independent Integer fields: setting one never changes
    ''' another, so any consistency among them must be kept by the code that fills the object.
    ''' </summary>
    Private ONivel1 As Integer
    Private ONivel2 As Integer
    Private ONivel3 As Integer
    Private ONivel4 As Integer
    Private ONivel As Integer
    ''' <summary>
    ''' Tipo and TipoRango are bare Integer codes: any value, negatives included, is accepted, and
    ''' an object never given one reads 0, the same as one explicitly set to 0.
    ''' </summary>
    Private OTipo As Integer
    Private OTipoRango As Integer
    ''' <summary>
    ''' Each range's use flag is an Integer rather than a Boolean, so it can carry values other than
    ''' 0 and 1; an unset flag reads 0.
    ''' </summary>
    Private OR0_Usar As Integer
    ''' <summary>
    ''' Range descriptions start as Nothing, not as an empty string; VB's &amp; operator treats
    ''' Nothing as empty, but calling a String method such as Trim on it throws a
    ''' NullReferenceException.
    ''' </summary>
    Private OR0_Descripcion As String
    ''' <summary>
    ''' Nothing but the shared digit ties Opcomparacion n to Valor n, and Oplogico n is declared
    ''' between comparison n and comparison n+1; copying a range field by field must keep those
    ''' digits aligned.
    ''' </summary>
    Private OR0_Opcomparacion1 As Integer
    ''' <summary>
    ''' An unset Double value reads 0.0, so it cannot be told apart from a threshold deliberately
    ''' set to zero; a decimal such as 0.1 is stored only approximately in a Double.
    ''' </summary>
    Private OR0_Valor1 As Double
    Private OR0_Oplogico1 As Integer
    Private OR0_Opcomparacion2 As Integer
    Private OR0_Valor2 As Double
    Private OR0_Oplogico2 As Integer
    Private OR0_Opcomparacion3 As Integer
    Private OR0_Valor3 As Double
    Private OR0_Oplogico3 As Integer
    Private OR0_Opcomparacion4 As Integer
    ''' <summary>
    ''' The fourth comparison is the last field of the range; no Oplogico4 follows it.
    ''' </summary>
    Private OR0_Valor4 As Double
    ''' <summary>
    ''' R1 to R4 repeat R0's layout field for field; some names differ only in letter case, such as
    ''' OR1_OPComparacion1 against OR0_Opcomparacion1, and VB treats identifiers that differ only in
    ''' case as the same name.
    ''' </summary>
    Private OR1_Usar As Integer
    Private OR1_Descripcion As String
    Private OR1_OPComparacion1 As Integer
    Private OR1_Valor1 As Double
    Private OR1_Oplogico1 As Integer
    Private OR1_OpComparacion2 As Integer
    Private OR1_Valor2 As Double
    Private OR1_Oplogico2 As Integer
    Private OR1_Opcomparacion3 As Integer
    Private OR1_Valor3 As Double
    Private OR1_Oplogico3 As Integer
    Private OR1_Opcomparacion4 As Integer
    Private OR1_Valor4 As Double
    ''' <summary>
    ''' Same layout as R0: use flag, description, then the numbered comparisons, values and logical
    ''' operators.
    ''' </summary>
    Private OR2_Usar As Integer
    Private OR2_Descripcion As String
    Private OR2_OpComparacion1 As Integer
    Private OR2_Valor1 As Double
    Private OR2_Oplogico1 As Integer
    Private OR2_Opcomparacion2 As Integer
    Private OR2_Valor2 As Double
    Private OR2_Oplogico2 As Integer
    Private OR2_Opcomparacion3 As Integer
    Private OR2_Valor3 As Double
    Private OR2_Oplogico3 As Integer
    Private OR2_Opcomparacion4 As Integer
    Private OR2_Valor4 As Double
    ''' <summary>
    ''' Same layout as R0; here both OR3_OPComparacion1 and OR3_OpComparacion2 carry a capital
    ''' letter that R0's names lack.
    ''' </summary>
    Private OR3_Usar As Integer
    Private OR3_Descripcion As String
    Private OR3_OPComparacion1 As Integer
    Private OR3_Valor1 As Double
    Private OR3_Oplogico1 As Integer
    Private OR3_OpComparacion2 As Integer
    Private OR3_Valor2 As Double
    Private OR3_Oplogico2 As Integer
    Private OR3_Opcomparacion3 As Integer
    Private OR3_Valor3 As Double
    Private OR3_Oplogico3 As Integer
    Private OR3_Opcomparacion4 As Integer
    Private OR3_Valor4 As Double
    ''' <summary>
    ''' Last of the five ranges; same layout as R0, with comparison 1 spelled OpComparacion.
    ''' </summary>
    Private OR4_Usar As Integer
    Private OR4_Descripcion As String
    Private OR4_OpComparacion1 As Integer
    Private OR4_Valor1 As Double
    Private OR4_Oplogico1 As Integer
    Private OR4_Opcomparacion2 As Integer
    Private OR4_Valor2 As Double
    Private OR4_Oplogico2 As Integer
    Private OR4_Opcomparacion3 As Integer
    Private OR4_Valor3 As Double
    Private OR4_Oplogico3 As Integer
    Private OR4_Opcomparacion4 As Integer
    Private OR4_Valor4 As Double
    ''' <summary>
    ''' Orden is an Integer with no uniqueness check, so two indicators can hold the same value; how
    ''' ties are ordered is left to whoever sorts.
    ''' </summary>
    Private OOrden As Integer

    ''' <summary>
    ''' Every property in the class is a plain pass-through: the getter returns its field and the
    ''' setter stores the value unchanged, with no validation, event or change tracking, so a read
    ''' yields exactly the last value written or the type's default.
    ''' </summary>
    Public Property Id_Indicador() As String
        Get
            Return OId_Indicador
        End Get
        Set(ByVal value As String)
            ' A Nothing or empty string is stored as given.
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

    ''' <summary>
    ''' Writing Nivel1 leaves Nivel and the other levels untouched.
    ''' </summary>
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

    ''' <summary>
    ''' Nivel is stored separately from Nivel1 to Nivel4 and is never computed from them.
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
    ''' Any Integer is accepted; there is no enumeration restricting it.
    ''' </summary>
    Public Property Tipo() As Integer
        Get
            Return OTipo
        End Get
        Set(ByVal value As Integer)
            OTipo = value
        End Set
    End Property

    ''' <summary>
    ''' Stored as given; the class defines no meaning for its values.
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
    ''' Because the flag is an Integer, a caller testing it with "If R0_Usar Then" treats 2 or -1 as
    ''' set, since CBool of any non-zero Integer is True, while a caller comparing it to 1 does not.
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
    ''' Returns Nothing when never assigned.
    ''' </summary>
    Public Property R0_Descripcion() As String
        Get
            Return OR0_Descripcion
        End Get
        Set(ByVal value As String)
            OR0_Descripcion = value
        End Set
    End Property

    ''' <summary>
    ''' The operator is kept as an Integer code; the class maps no code to an actual comparison and
    ''' evaluates nothing.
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
    ''' Assigning an Integer or Decimal converts implicitly to Double, so 0.1D becomes the nearest
    ''' Double rather than exactly one tenth.
    ''' </summary>
    Public Property R0_Valor1() As Double
        Get
            Return OR0_Valor1
        End Get
        Set(ByVal value As Double)
            OR0_Valor1 = value
        End Set
    End Property

    ''' <summary>
    ''' Joins comparison 1 and comparison 2 of range R0; stored as a code and never applied here.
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

    Public Property R0_Valor2() As Double
        Get
            Return OR0_Valor2
        End Get
        Set(ByVal value As Double)
            OR0_Valor2 = value
        End Set
    End Property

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

    Public Property R0_Valor3() As Double
        Get
            Return OR0_Valor3
        End Get
        Set(ByVal value As Double)
            OR0_Valor3 = value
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
    ''' The fourth comparison of R0 has no logical operator after it.
    ''' </summary>
    Public Property R0_Opcomparacion4() As Integer
        Get
            Return OR0_Opcomparacion4
        End Get
        Set(ByVal value As Integer)
            OR0_Opcomparacion4 = value
        End Set
    End Property

    ''' <summary>
    ''' Defaults to 0.0 like every other value field.
    ''' </summary>
    Public Property R0_Valor4() As Double
        Get
            Return OR0_Valor4
        End Get
        Set(ByVal value As Double)
            OR0_Valor4 = value
        End Set
    End Property

    ''' <summary>
    ''' R1's flag is independent of R0's: setting one range's flag affects no other range.
    ''' </summary>
    Public Property R1_Usar() As Integer
        Get
            Return OR1_Usar
        End Get
        Set(ByVal value As Integer)
            OR1_Usar = value
        End Set
    End Property

    Public Property R1_Descripcion() As String
        Get
            Return OR1_Descripcion
        End Get
        Set(ByVal value As String)
            OR1_Descripcion = value
        End Set
    End Property

    ''' <summary>
    ''' Spelled OPComparacion; reflection's Type.GetProperty with default binding flags matches
    ''' names case-sensitively, so a lookup by "R1_Opcomparacion1" would not find this property.
    ''' </summary>
    Public Property R1_OPComparacion1() As Integer
        Get
            Return OR1_OPComparacion1
        End Get
        Set(ByVal value As Integer)
            OR1_OPComparacion1 = value
        End Set
    End Property

    Public Property R1_Valor1() As Double
        Get
            Return OR1_Valor1
        End Get
        Set(ByVal value As Double)
            OR1_Valor1 = value
        End Set
    End Property

    Public Property R1_Oplogico1() As Integer
        Get
            Return OR1_Oplogico1
        End Get
        Set(ByVal value As Integer)
            OR1_Oplogico1 = value
        End Set
    End Property

    ''' <summary>
    ''' Spelled OpComparacion, unlike R0_Opcomparacion2; the case difference matters only for
    ''' case-sensitive lookups by name.
    ''' </summary>
    Public Property R1_OpComparacion2() As Integer
        Get
            Return OR1_OpComparacion2
        End Get
        Set(ByVal value As Integer)
            OR1_OpComparacion2 = value
        End Set
    End Property

    Public Property R1_Valor2() As Double
        Get
            Return OR1_Valor2
        End Get
        Set(ByVal value As Double)
            OR1_Valor2 = value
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

    ''' <summary>
    ''' Lower-case "comparacion" here, as in R0, unlike comparisons 1 and 2 of R1.
    ''' </summary>
    Public Property R1_Opcomparacion3() As Integer
        Get
            Return OR1_Opcomparacion3
        End Get
        Set(ByVal value As Integer)
            OR1_Opcomparacion3 = value
        End Set
    End Property

    Public Property R1_Valor3() As Double
        Get
            Return OR1_Valor3
        End Get
        Set(ByVal value As Double)
            OR1_Valor3 = value
        End Set
    End Property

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

    Public Property R1_Valor4() As Double
        Get
            Return OR1_Valor4
        End Get
        Set(ByVal value As Double)
            OR1_Valor4 = value
        End Set
    End Property

    ''' <summary>
    ''' Third range's flag; an Integer like the others, defaulting to 0.
    ''' </summary>
    Public Property R2_Usar() As Integer
        Get
            Return OR2_Usar
        End Get
        Set(ByVal value As Integer)
            OR2_Usar = value
        End Set
    End Property

    Public Property R2_Descripcion() As String
        Get
            Return OR2_Descripcion
        End Get
        Set(ByVal value As String)
            OR2_Descripcion = value
        End Set
    End Property

    ''' <summary>
    ''' Spelled OpComparacion, while R2's comparisons 2 to 4 use Opcomparacion.
    ''' </summary>
    Public Property R2_OpComparacion1() As Integer
        Get
            Return OR2_OpComparacion1
        End Get
        Set(ByVal value As Integer)
            OR2_OpComparacion1 = value
        End Set
    End Property

    Public Property R2_Valor1() As Double
        Get
            Return OR2_Valor1
        End Get
        Set(ByVal value As Double)
            OR2_Valor1 = value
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

    Public Property R2_Valor2() As Double
        Get
            Return OR2_Valor2
        End Get
        Set(ByVal value As Double)
            OR2_Valor2 = value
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

    Public Property R2_Valor3() As Double
        Get
            Return OR2_Valor3
        End Get
        Set(ByVal value As Double)
            OR2_Valor3 = value
        End Set
    End Property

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

    Public Property R2_Valor4() As Double
        Get
            Return OR2_Valor4
        End Get
        Set(ByVal value As Double)
            OR2_Valor4 = value
        End Set
    End Property

    ''' <summary>
    ''' Fourth range's flag; an Integer like the others, defaulting to 0.
    ''' </summary>
    Public Property R3_Usar() As Integer
        Get
            Return OR3_Usar
        End Get
        Set(ByVal value As Integer)
            OR3_Usar = value
        End Set
    End Property

    Public Property R3_Descripcion() As String
        Get
            Return OR3_Descripcion
        End Get
        Set(ByVal value As String)
            OR3_Descripcion = value
        End Set
    End Property

    ''' <summary>
    ''' Spelled OPComparacion, the same as R1's first comparison and unlike R0, R2 and R4.
    ''' </summary>
    Public Property R3_OPComparacion1() As Integer
        Get
            Return OR3_OPComparacion1
        End Get
        Set(ByVal value As Integer)
            OR3_OPComparacion1 = value
        End Set
    End Property

    Public Property R3_Valor1() As Double
        Get
            Return OR3_Valor1
        End Get
        Set(ByVal value As Double)
            OR3_Valor1 = value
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

    ''' <summary>
    ''' Spelled OpComparacion, matching R1_OpComparacion2.
    ''' </summary>
    Public Property R3_OpComparacion2() As Integer
        Get
            Return OR3_OpComparacion2
        End Get
        Set(ByVal value As Integer)
            OR3_OpComparacion2 = value
        End Set
    End Property

    Public Property R3_Valor2() As Double
        Get
            Return OR3_Valor2
        End Get
        Set(ByVal value As Double)
            OR3_Valor2 = value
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

    Public Property R3_Valor3() As Double
        Get
            Return OR3_Valor3
        End Get
        Set(ByVal value As Double)
            OR3_Valor3 = value
        End Set
    End Property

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

    Public Property R3_Valor4() As Double
        Get
            Return OR3_Valor4
        End Get
        Set(ByVal value As Double)
            OR3_Valor4 = value
        End Set
    End Property

    ''' <summary>
    ''' Last range's flag; an Integer like the others, defaulting to 0.
    ''' </summary>
    Public Property R4_Usar() As Integer
        Get
            Return OR4_Usar
        End Get
        Set(ByVal value As Integer)
            OR4_Usar = value
        End Set
    End Property

    Public Property R4_Descripcion() As String
        Get
            Return OR4_Descripcion
        End Get
        Set(ByVal value As String)
            OR4_Descripcion = value
        End Set
    End Property

    ''' <summary>
    ''' Spelled OpComparacion, the same as R2's first comparison.
    ''' </summary>
    Public Property R4_OpComparacion1() As Integer
        Get
            Return OR4_OpComparacion1
        End Get
        Set(ByVal value As Integer)
            OR4_OpComparacion1 = value
        End Set
    End Property

    Public Property R4_Valor1() As Double
        Get
            Return OR4_Valor1
        End Get
        Set(ByVal value As Double)
            OR4_Valor1 = value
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

    Public Property R4_Valor2() As Double
        Get
            Return OR4_Valor2
        End Get
        Set(ByVal value As Double)
            OR4_Valor2 = value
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

    Public Property R4_Valor3() As Double
        Get
            Return OR4_Valor3
        End Get
        Set(ByVal value As Double)
            OR4_Valor3 = value
        End Set
    End Property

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

    ''' <summary>
    ''' Last value of the last range; stored unchanged like every other value.
    ''' </summary>
    Public Property R4_Valor4() As Double
        Get
            Return OR4_Valor4
        End Get
        Set(ByVal value As Double)
            OR4_Valor4 = value
        End Set
    End Property

    ''' <summary>
    ''' Returns whatever was last set, with 0 for an object that never received an order.
    ''' </summary>
    Public Property Orden() As Integer
        Get
            Return OOrden
        End Get
        Set(ByVal value As Integer)
            OOrden = value
        End Set
    End Property

End Class
