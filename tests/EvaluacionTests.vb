' Evaluation procedures (002_CapaDatos/sql/05_evaluacion.sql) through the program's own classes,
' against MariaDB behind the SQL Server stand-in. Each test builds its own template in country
' 505: accounts A1 P1 I1, variable V1, temporary variable VT1 = A1 - P1, and under a derived
' module M two base indicators, IND1 = VT1 / A1 * 100 and IND2 = I1 / V1, with ranges. Saving an
' evaluation, its analysis and its deletion are EvaluacionFormsTests'.

Public Class EvaluacionTests
    Const P As Integer = 505
    Const U As Integer = 5051

    Public Sub New()
        Conecta()
    End Sub

    ' Saves an indicator through ModificarCN (Indicador_Base or Indicador_Derivado): the given
    ' arguments by name, the rest as a new indicator from the editor (no range, no green limits,
    ' logical operators "none"). Each range is "k op value [y|o op value]", e.g. "2 >= 10 y < 20".
    Private Shared Sub Indicador(ByVal Metodo As String, ByVal Plantilla As Integer, ByVal Id As String, ByVal Padre As String,
                                 ByVal Formula As String, ByVal ParamArray Rangos() As String)
        Dim Valores As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase) From {
            {"Id_Indicador", Id}, {"Descripcion", Id}, {"Formula", Formula}, {"Id_Plantilla", Plantilla}, {"Id_Pais", P},
            {"Id_Indicador_Precedente", Padre}, {"Id_Indicador_Presedente", Padre}, {"Orden", 99}, {"Nuevo", 1},
            {"Rango1", -999}, {"Rango2", -999}}
        Dim Ops = New List(Of String) From {"=", ">", ">=", "<", "<="}
        For Each Rango In Rangos
            Dim t = Rango.Split(" "c)
            Valores("R" & t(0) & "_Usar") = 1
            Valores("R" & t(0) & "_Opcomparacion1") = Ops.IndexOf(t(1))
            Valores("R" & t(0) & "_Valor1") = t(2)
            If t.Length > 3 Then
                Valores("R" & t(0) & "_Oplogico1") = If(t(3) = "y", 0, 1)
                Valores("R" & t(0) & "_Opcomparacion2") = Ops.IndexOf(t(4))
                Valores("R" & t(0) & "_Valor2") = t(5)
            End If
        Next
        Dim M = GetType(ModificarCN).GetMethod(Metodo)
        M.Invoke(Nothing, M.GetParameters().Select(Function(x) Convert.ChangeType(
            If(Valores.ContainsKey(x.Name), Valores(x.Name), If(x.Name Like "*Oplogico*", 2, If(x.ParameterType Is GetType(String), "", 0))),
            x.ParameterType, Globalization.CultureInfo.InvariantCulture)).ToArray())
    End Sub

    Private Shared Function Plantilla() As Integer
        Dim Nombre = "Eval " & Guid.NewGuid().ToString("N")
        CapaDatos.PlantillaCD.Mantenedor_Plantilla(0, Nombre, U, P, 1, 1, 1)
        Dim Id = CInt(ListarCN.Plantilla(P).Cast(Of PlantillaOBD)().Single(Function(x) x.Descripcion = Nombre).Id_Plantilla)
        AgregarCN.Cuenta("A1", "Activo", 1, Id, P)
        AgregarCN.Cuenta("P1", "Pasivo", 2, Id, P)
        AgregarCN.Cuenta("I1", "Ingresos", 4, Id, P)
        CapaDatos.VariableCD.Mantenedor_Variables("V1", "Socios", 0, Id, P, 0, 1)
        CapaDatos.VarTempCD.Mantenedor_VarTemp("VT1", "Patrimonio", "A1 - P1", Id, P, 1)
        Indicador("Indicador_Derivado", Id, "R", "", "")
        Indicador("Indicador_Derivado", Id, "M", "R", "", "0 < 50", "4 >= 50")
        Indicador("Indicador_Base", Id, "IND1", "M", "VT1 / A1 * 100", "0 < 10", "2 >= 10 y < 20", "5 >= 20")
        Indicador("Indicador_Base", Id, "IND2", "M", "I1 / V1", "0 < 1", "4 >= 1")
        ModificarCN.Ponderacion_Indicador("0", "0", "25", "25", "50", "50", "M", "IND1", Id, P)
        ModificarCN.Ponderacion_Indicador("0", "0", "25", "25", "50", "50", "M", "IND2", Id, P)
        Return Id
    End Function

    Private Shared Function Institucion(ByVal Plantilla As Integer, ByVal Nombre As String) As Integer
        CapaDatos.CooperativaCD.Mantenedor_Cooperativas(0, Nombre & Plantilla, 0, 0, P, 0, "", "", 1)
        Return ListarCN.Cooperativas(P, 0, 0, 0, 1).Cast(Of InstitucionOBD)().Single(Function(x) x.Descripcion = Nombre & Plantilla).Id_Institucion
    End Function

    ' Stages the values and saves the evaluation, as the evaluation screen does; returns its id.
    Private Shared Function Graba(ByVal Plantilla As Integer, ByVal Inst As Integer, ByVal Fecha As String,
                                  ByVal A1 As Double, ByVal P1 As Double, ByVal I1 As Double, ByVal V1 As Double) As Long
        Dim Cuentas As New Collection, Variables As New Collection
        For Each C In {("A1", A1), ("P1", P1), ("I1", I1)}
            Cuentas.Add(New Paso_Detalle_Evaluacion_CuentaOBD With {.Id_Cuenta = C.Item1, .Valor = C.Item2})
        Next
        Variables.Add(New Paso_Detalle_Evaluacion_VariableOBD With {.Id_Variable = "V1", .Valor = V1})
        Return CType(AgregarCN.Evaluacion(U, Inst, "", Fecha, "Eval " & Fecha, "", 1, Plantilla, P, Cuentas, Variables).Item(1), EvaluacionOBD).Id_Evaluacion
    End Function

    ' The program's calculation, UI/Evaluaciones.vb Evaluar_Formulas, as the evaluation screen runs
    ' it for GId_Eval.
    Private Shared Sub Evaluar_Formulas(ByVal Eval As Long, ByVal Plantilla As Integer)
        Globales.GId_Eval = Eval
        Globales.GId_Usuario = U
        Globales.GId_Pais = P
        Evaluaciones.Evaluar_Formulas(New Label, Plantilla)
    End Sub

    ' What FrmVerEvaluacion shows of one indicator: value, state and its text per period.
    Private Shared Function Periodos(ByVal Eval As Long, ByVal Id As String) As List(Of String)
        Return ListarCN.Muestra_Analisis_por_Indicador(Eval, 1, Id).Cast(Of IndicadorOBD)().Select(
            Function(x) x.Fecha_Formato & " " & Math.Round(x.Valor, 4).ToString(Globalization.CultureInfo.InvariantCulture) & " " & x.EstadoSemaforo & " " & x.TextoSemaforo).ToList()
    End Function

    <Fact>
    Public Sub Reevaluacion_tras_cambiar_la_formula()
        Dim Pl = Plantilla()
        Dim Marzo = Graba(Pl, Institucion(Pl, "Coop R"), "20240331", 1000, 850, 50, 100)
        Evaluar_Formulas(Marzo, Pl)
        ModificarCN.VarTemp("VT1", "Patrimonio", "(A1 - P1) * 2", Pl, P)

        ' AdmGeneracionCubo lists the months, then the evaluations of a month to process again.
        Dim Mes = CType(ListarCN.Listado_Fecha_Evaluaciones(Pl, P).Item(1), EvaluacionOBD)
        Assert.Equal("202403 Marzo 2024", Mes.Fecha & " " & Mes.Mes & " " & Mes.Año)
        Assert.Contains(Marzo, ListarCN.Listado_Reevaluacion(Mes.Fecha, Pl, P, 1).Cast(Of EvaluacionOBD)().Select(Function(x) x.Id_Evaluacion))
        Validacion_Evaluacion.Proceso_Reevaluacion(Marzo)
        Assert.Equal({"Marzo 2024 30 5 V+"}, Periodos(Marzo, "IND1"))
    End Sub

    <Fact>
    Public Sub Consolidacion_suma_las_instituciones()
        Dim Pl = Plantilla()
        Dim A = Institucion(Pl, "Coop CA"), B = Institucion(Pl, "Coop CB")
        Evaluar_Formulas(Graba(Pl, A, "20240430", 1200, 900, 300, 100), Pl)
        Dim EvalB = Graba(Pl, B, "20240430", 1000, 1000, 10, 0)
        Evaluar_Formulas(EvalB, Pl)
        ' I1 / V1 with no members is a division by zero: an error, not a state.
        Assert.Equal({"Abril 2024 0 -1 Error"}, Periodos(EvalB, "IND2"))

        Assert.Equal(2, ListarCN.Listar_Instituciones_Consolidacion("20240430", Pl, P, 0, 0, U).Count)
        Dim Consolidada = CType(CapaDatos.EvaluacionCD.Crea_Consolidacion("Total", "20240430", A & "," & B & ",", U, P, Pl, "Cooperativas").Item(1), EvaluacionOBD).Id_Evaluacion
        Assert.Equal({"A1 2200", "I1 310", "P1 1900"}, ListarCN.Listar_Valores_Cuentas_por_Evaluacion(Consolidada).Cast(Of CuentaOBD)().Select(
            Function(x) x.Id_Cuenta & " " & x.Valor).OrderBy(Function(x) x).ToArray())
        Assert.Equal({"Abril 2024 13.6364 2 A-"}, Periodos(Consolidada, "IND1"))
        Assert.Equal({"Abril 2024 3.1 4 V-"}, Periodos(Consolidada, "IND2"))
        ' The module weighs its indicators' states: 25 for yellow, 50 for green.
        Assert.Equal({"Abril 2024 75 4 V-"}, Periodos(Consolidada, "M"))
    End Sub

    ' An approved evaluation can't be reopened; approval needs a closed one.
    <Fact>
    Public Sub Estado_y_visto_bueno()
        Dim Pl = Plantilla()
        Dim Marzo = Graba(Pl, Institucion(Pl, "Coop E"), "20240331", 1000, 850, 50, 100)
        Dim Estado = Function() CType(Validacion_Evaluacion.Cambia_Estado_Evaluacion(Marzo).Item(1), AuxiliaresOBD).NumeroEntero1
        Dim VistoBueno = Function() CType(Validacion_Evaluacion.Cambia_VistoBueno_Evaluacion(Marzo).Item(1), AuxiliaresOBD).Texto1

        Assert.Contains("cerrada", VistoBueno())
        Assert.Equal(0, Estado())
        Assert.Equal("Evaluacion con visto bueno", VistoBueno())
        Assert.Equal(1, Estado())
        Assert.Equal(1, ListarCN.Lista_Evaluaciones(1, U, P, 2, 2024, 3, 0, 0, 2, Pl, 0).Count)
    End Sub
End Class
