' Maintenance procedures (002_CapaDatos/sql/04_mantenedores.sql) through the program's own
' CapaNegocio and CapaDatos classes, against MariaDB behind the SQL Server stand-in. All rows go
' to country 77 (and templates 77x), apart from the rest of the data.
Public Class MantenedoresTests
    Const P As Integer = 77

    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so the connection setup in Conecta
    ''' runs again before every test. No state is carried from one test to the next except what
    ''' stays in the database.
    ''' </summary>
    Public Sub New()
        Conecta()
    End Sub

    ''' <summary>
    ''' Casts each item of the Collection to T and keeps the listing's order, so Assert.Equal
    ''' against an array also checks order. An item of another type throws InvalidCastException. For
    ''' example, one PlantillaOBD with Descripcion "Plant M", Plantilla_Vigente 0 and
    ''' Id_Tipo_Cuadratura 2, read with the Plantillas projection, becomes the single string "Plant
    ''' M/0/2".
    ''' </summary>
    Private Shared Function Filas(Of T)(ByVal Lista As Collection, ByVal Fila As Func(Of T, String)) As List(Of String)
        Return Lista.Cast(Of T)().Select(Fila).ToList()
    End Function

    ' Inserts, edits and deletes one row, reading the listing back after each step.
    Private Shared Sub Ciclo(Of T)(ByVal Listar As Func(Of Collection), ByVal Fila As Func(Of T, String),
                                   ByVal Antes As String, ByVal Despues As String,
                                   ByVal Agregar As Action, ByVal Modificar As Action, ByVal Eliminar As Action)
        ' Listar is called again after every step, so each assertion reads what the procedures
        ' actually left in the tables.
        Agregar()
        Assert.Contains(Antes, Filas(Listar(), Fila))
        ' Modificar often looks up the new row's id and stores it in a variable of the calling
        ' test, and Eliminar reads that variable. So the add, edit and delete steps must keep this
        ' order.
        Modificar()
        Dim Ahora = Filas(Listar(), Fila)
        Assert.Contains(Despues, Ahora)
        ' The missing old text shows that the edit replaced the row rather than adding a second
        ' one.
        Assert.DoesNotContain(Antes, Ahora)
        Eliminar()
        Assert.DoesNotContain(Despues, Filas(Listar(), Fila))
    End Sub

    Private Shared Function Federacion(ByVal Nombre As String) As Integer
        ' Id 0 asks for a new federation.
        AgregarCN.Federacion(0, Nombre, P, 0)
        ' Finds the new federation by description under country 77. Single throws if no federation
        ' or more than one has this name, so a leftover federation with the same name makes the
        ' test fail here.
        Return ListarCN.Federacion(P).Cast(Of InstitucionOBD)().Single(Function(x) x.Descripcion = Nombre).Id_Institucion
    End Function

    ' Under a federation (PantallasTests has the federations' screen).
    <Fact>
    Public Sub Cooperativas_y_sucursales()
        Dim Fed = Federacion("Fed C")
        ' Declared outside the lambdas so that the edit step can store the id, and the delete step
        ' and the branch cycle below can read it.
        Dim Coop As Integer
        ' The projection joins the federation's description, so "Fed C" in the expected text also
        ' checks the link to Fed.
        Ciclo(Of InstitucionOBD)(Function() ListarCN.Cooperativas(P, Fed, 0, 0, 1),
            Function(x) x.Descripcion & "/" & x.Descripcion_Federacion & "/" & x.Acronimo & "/" & x.Codigo_Auxiliar,
            "Coop M/Fed C/CM/X1", "Coop M2/Fed C/CM2/X2",
            Sub() CapaDatos.CooperativaCD.Mantenedor_Cooperativas(0, "Coop M", 0, Fed, P, 1, "CM", "X1", 1),
            Sub()
                ' Single without a predicate expects exactly one cooperative under Fed with these
                ' filters.
                Coop = ListarCN.Cooperativas(P, Fed, 0, 0, 1).Cast(Of InstitucionOBD)().Single().Id_Institucion
                ModificarCN.Cooperativa(Coop, "Coop M2", 0, Fed, P, 0, "CM2", "X2")
            End Sub,
            Sub() EliminarCN.Cooperativa(Coop, "", 0, 0, P, 0, "", ""))

        Dim Suc As Integer
        ' The expected strings embed Coop. Their arguments are evaluated when this call starts,
        ' after the first cycle has already set Coop.
        Ciclo(Of InstitucionOBD)(Function() ListarCN.Sucursales(P, Fed, 0, 0, 1),
            Function(x) x.Descripcion_Sucursal & "/" & x.Id_Cooperativa & "/" & x.Acronimo,
            "Suc M/" & Coop & "/SM", "Suc M2/" & Coop & "/SM2",
            Sub() CapaDatos.SucursalCD.Mantenedor_Sucursal(0, "Suc M", Fed, Coop, P, 0, "SM", "", 1),
            Sub()
                ' Single here expects exactly one branch under Fed with these filters.
                Suc = ListarCN.Sucursales(P, Fed, 0, 0, 1).Cast(Of InstitucionOBD)().Single().Id_Institucion
                ModificarCN.Sucursal(Suc, "Suc M2", Fed, Coop, P, 0, "SM2", "")
            End Sub,
            Sub() EliminarCN.Sucursal(Suc, "", 0, 0, P, 0, "", ""))
        ' The federation is removed only after its cooperative and branch have been deleted by
        ' their cycles.
        EliminarCN.Federacion(Fed, "", P, 0)
    End Sub

    <Fact>
    Public Sub Plantillas()
        Dim Id As Integer
        ' The insert stores Plantilla_Vigente 0 and Id_Tipo_Cuadratura 2, giving "Plant M/0/2".
        ' The edit passes 1 and 1, giving "Plant M2/1/1".
        Ciclo(Of PlantillaOBD)(Function() ListarCN.Plantilla(P), Function(x) x.Descripcion & "/" & x.Plantilla_Vigente & "/" & x.Id_Tipo_Cuadratura,
            "Plant M/0/2", "Plant M2/1/1",
            Sub() CapaDatos.PlantillaCD.Mantenedor_Plantilla(0, "Plant M", 1, P, 0, 2, 1),
            Sub()
                ' The predicate limits the lookup to this row, even if other templates exist for
                ' the country.
                Id = ListarCN.Plantilla(P).Cast(Of PlantillaOBD)().Single(Function(x) x.Descripcion = "Plant M").Id_Plantilla
                ModificarCN.Plantilla(Id, "Plant M2", 1, P, 1, 1)
            End Sub,
            Sub() EliminarCN.Plantilla(Id, "", 1, P, 0, 0))
    End Sub

    ' The code tables of a template: the user types the key.
    <Fact>
    Public Sub Variables_y_parametros()
        ' These tables are keyed by the typed code, such as "V1" or "VT1", so the edit and delete
        ' steps name the code directly and need no id lookup.
        Const T As Integer = 771
        ' The edit changes the variable type from 1 to 2 and the cooperative type from 0 to 3, as
        ' the expected strings show.
        Ciclo(Of VariableOBD)(Function() ListarCN.Variables(T, P), Function(x) x.Id_Variable & "/" & x.Descripcion & "/" & x.Id_Tipo_Variable & "/" & x.Id_Tipo_Cooperativa,
            "V1/Socios/1/0", "V1/Socios 2/2/3",
            Sub() CapaDatos.VariableCD.Mantenedor_Variables("V1", "Socios", 1, T, P, 0, 1),
            Sub() ModificarCN.Variable("V1", "Socios 2", 2, T, P, 3), Sub() EliminarCN.Variable("V1", "", 0, T, P, 0))
        ' The formula is listed exactly as it was passed, for example "A101+1" becomes "A101*2".
        Ciclo(Of VarTempOBD)(Function() ListarCN.VarTemp(T, P), Function(x) x.Id_VarTemp & "/" & x.Descripcion & "/" & x.Formula,
            "VT1/Temp/A101+1", "VT1/Temp 2/A101*2",
            Sub() CapaDatos.VarTempCD.Mantenedor_VarTemp("VT1", "Temp", "A101+1", T, P, 1),
            Sub() ModificarCN.VarTemp("VT1", "Temp 2", "A101*2", T, P), Sub() EliminarCN.VarTemp("VT1", "", "", T, P))
        Ciclo(Of Variable_GlobalOBD)(Function() ListarCN.Variable_Global(T, P), Function(x) x.Id_Variable_Global & "/" & x.Descripcion,
            "VG1/Tasa", "VG1/Tasa 2",
            Sub() CapaDatos.Variable_GlobalCD.Mantenedor_Variable_Global("VG1", "Tasa", T, P, 1),
            Sub() ModificarCN.Variable_Global("VG1", "Tasa 2", T, P), Sub() EliminarCN.Variable_Global("VG1", "", T, P))

        ' Several accounts stand under parameter 1; the delete takes the one whose value it names.
        AgregarCN.Parametro(1, "Resultado del Ejercicio", "I401", T, P)
        AgregarCN.Parametro(1, "Resultado del Ejercicio", "I402", T, P)
        EliminarCN.Parametro(1, "", "I401", T, P)
        ' The array has one element, so this asserts that exactly the row valued I402 remains.
        Assert.Equal({"I402"}, Filas(Of ParametroOBD)(ListarCN.Parametro(T, P), Function(x) x.Valor))
        EliminarCN.Parametro(1, "", "I402", T, P)
        ' After both deletes, template 771 has no parameter rows left.
        Assert.Empty(ListarCN.Parametro(T, P))
    End Sub

    ' The previous-period, accumulated and average definitions (origin code, Periodo, Incluir_Evaluacion, Mes).
    <Fact>
    Public Sub Variables_de_periodo_acumuladas_y_promedio()
        ' Uses its own template id, so these listings cannot see the rows of the 771 test.
        Const T As Integer = 772
        ' Periodo goes from 1 to 2, Mes from 0 to 12, and the origin from A101 to A102.
        Ciclo(Of VarPeriodo_AnteriorOBD)(Function() ListarCN.VarPeriodo_Anterior(T, P), Function(x) x.Id_VarPeriodo_Anterior & "/" & x.Descripcion & "/" & x.Id_Origen & "/" & x.Periodo & "/" & x.Mes,
            "PA1/Ant/A101/1/0", "PA1/Ant 2/A102/2/12",
            Sub() CapaDatos.VarPeriodo_AnteriorCD.Mantenedor_Variable_Periodo_Anterior("PA1", "Ant", "A101", 1, 0, T, P, 1),
            Sub() ModificarCN.VarPeriodo_Anterior("PA1", "Ant 2", "A102", 2, 12, T, P),
            Sub() EliminarCN.VarPeriodo_Anterior("PA1", "", "", 0, 0, T, P))
        ' Incluir_Evaluacion goes from 1 to 0 and Mes from 0 to 6. The same pattern repeats in the
        ' following cycles.
        Ciclo(Of VarAcumulado_VariableOBD)(Function() ListarCN.VarAcumulado_Variable(T, P), Function(x) x.Id_VarAcumulado_Variable & "/" & x.Descripcion & "/" & x.Id_Origen & "/" & x.Periodo & "/" & x.Incluir_Evaluacion & "/" & x.Mes,
            "AV1/Acu/V1/3/1/0", "AV1/Acu 2/V2/4/0/6",
            Sub() CapaDatos.VarAcumulado_VariableCD.Mantenedor_VarAcumulado_Variable("AV1", "Acu", "V1", 3, 1, 0, T, P, 1),
            Sub() ModificarCN.VarAcumulado_Variable("AV1", "Acu 2", "V2", 4, 0, 6, T, P),
            Sub() EliminarCN.VarAcumulado_Variable("AV1", "", "", 0, 0, 0, T, P))
        Ciclo(Of VarAcumulado_VarTempOBD)(Function() ListarCN.VarAcumulado_VarTemp(T, P), Function(x) x.Id_VarAcumulado_VarTemp & "/" & x.Descripcion & "/" & x.Id_Origen & "/" & x.Periodo & "/" & x.Incluir_Evaluacion & "/" & x.Mes,
            "AT1/Acu/VT1/3/1/0", "AT1/Acu 2/VT2/4/0/6",
            Sub() CapaDatos.VarAcumulado_VarTempCD.Mantenedor_VarAcumulado_VarTemp("AT1", "Acu", "VT1", 3, 1, 0, T, P, 1),
            Sub() ModificarCN.VarAcumulado_VarTemp("AT1", "Acu 2", "VT2", 4, 0, 6, T, P),
            Sub() EliminarCN.VarAcumulado_VarTemp("AT1", "", "", 0, 0, 0, T, P))
        Ciclo(Of VarPromedio_CuentaOBD)(Function() ListarCN.VarPromedio_Cuenta(T, P), Function(x) x.Id_VarPromedio_Cuenta & "/" & x.Descripcion & "/" & x.Id_Origen & "/" & x.Periodo & "/" & x.Incluir_Evaluacion & "/" & x.Mes,
            "PC1/Pro/A101/3/1/0", "PC1/Pro 2/A102/4/0/6",
            Sub() CapaDatos.VarPromedio_CuentaCD.Mantenedor_VarPromedio_Cuenta("PC1", "Pro", "A101", 3, 1, 0, T, P, 1),
            Sub() ModificarCN.VarPromedio_Cuenta("PC1", "Pro 2", "A102", 4, 0, 6, T, P),
            Sub() EliminarCN.VarPromedio_Cuenta("PC1", "", "", 0, 0, 0, T, P))
        Ciclo(Of VarPromedio_VariableOBD)(Function() ListarCN.VarPromedio_Variable(T, P), Function(x) x.Id_VarPromedio_Variable & "/" & x.Descripcion & "/" & x.Id_Origen & "/" & x.Periodo & "/" & x.Incluir_Evaluacion & "/" & x.Mes,
            "PV1/Pro/V1/3/1/0", "PV1/Pro 2/V2/4/0/6",
            Sub() CapaDatos.VarPromedio_VariableCD.Mantenedor_VarPromedio_Variable("PV1", "Pro", "V1", 3, 1, 0, T, P, 1),
            Sub() ModificarCN.VarPromedio_Variable("PV1", "Pro 2", "V2", 4, 0, 6, T, P),
            Sub() EliminarCN.VarPromedio_Variable("PV1", "", "", 0, 0, 0, T, P))
        Ciclo(Of VarPromedio_VarTempOBD)(Function() ListarCN.VarPromedio_VarTemp(T, P), Function(x) x.Id_VarPromedio_VarTemp & "/" & x.Descripcion & "/" & x.Id_Origen & "/" & x.Periodo & "/" & x.Incluir_Evaluacion & "/" & x.Mes,
            "PT1/Pro/VT1/3/1/0", "PT1/Pro 2/VT2/4/0/6",
            Sub() CapaDatos.VarPromedio_VarTempCD.Mantenedor_VarPromedio_VarTemp("PT1", "Pro", "VT1", 3, 1, 0, T, P, 1),
            Sub() ModificarCN.VarPromedio_VarTemp("PT1", "Pro 2", "VT2", 4, 0, 6, T, P),
            Sub() EliminarCN.VarPromedio_VarTemp("PT1", "", "", 0, 0, 0, T, P))
    End Sub

    ' Rows without an operation code (or saved with code 1 when edited) are written in place.
    <Fact>
    Public Sub Zscore_volatilidad_y_valores_globales_se_reescriben()
        Const T As Integer = 773
        ' Two saves with different descriptions leave one row holding the second one, "Z2/A101/3".
        CapaDatos.ZscoreCD.Mantenedor_Zscore("Z", "A101/2", T, P)
        CapaDatos.ZscoreCD.Mantenedor_Zscore("Z2", "A101/3", T, P)
        Assert.Equal({"Z2/A101/3"}, Filas(Of ZscoreOBD)(ListarCN.Zscore(T, P), Function(x) x.Descripcion & "/" & x.Formula))

        CapaDatos.VolatilidadCD.Mantenedor_Volatilidad(1.5, 3, T, P, 1)
        ' The second call passes a trailing 2, and the listing then holds a single row with the
        ' second values: 2.25 and 4 periods.
        CapaDatos.VolatilidadCD.Mantenedor_Volatilidad(2.25, 4, T, P, 2)
        Dim Vol = ListarCN.Volatilidad(T, P).Cast(Of VolatilidadOBD)().Single()
        ' CDbl makes the comparison numeric.
        Assert.Equal(2.25, CDbl(Vol.Desviacion))
        Assert.Equal(4, Vol.Periodos)
        ' Passes zeros for the values, and the listing then has no row for template 773.
        EliminarCN.Volatilidad(0, 0, T, P)
        Assert.Empty(ListarCN.Volatilidad(T, P))

        ' The global variable is created first so that its dated values have a variable to belong
        ' to.
        CapaDatos.Variable_GlobalCD.Mantenedor_Variable_Global("VG1", "Tasa", T, P, 1)
        ModificarCN.Detalle_Variable_Globa("VG1", "20240131", 1.5, T, P)
        ' The same date is saved twice, and the single value listed afterwards is 2.5, the second
        ' one.
        ModificarCN.Detalle_Variable_Globa("VG1", "20240131", 2.5, T, P)
        ' A VB Collection is 1-based, so index 1 is the first date.
        Dim Fecha = CType(ListarCN.Listar_Fechas_Detalle_Variable_Global(T, P)(1), Detalle_Variable_GlobalOBD)
        ' The date passed in compact form comes back in Fecha as day-month-year, while
        ' Fecha_Contable is the form passed back to read the values.
        Assert.Equal("31-01-2024", Fecha.Fecha)
        Dim Valor = ListarCN.Listar_Detalle_Variable_Global(Fecha.Fecha_Contable, T, P).Cast(Of Detalle_Variable_GlobalOBD)().Single()
        Assert.Equal("VG1", Valor.Id_Variable_Global)
        Assert.Equal(2.5, Valor.Valor)
        ' Deleting the variable takes its values with it.
        EliminarCN.Variable_Global("VG1", "", T, P)
        Assert.Empty(ListarCN.Listar_Fechas_Detalle_Variable_Global(T, P))
    End Sub

    ' Needs an indicator of the template: the listing joins Indicador.
    <Fact>
    Public Sub Ponderacion_de_calificacion_se_reescribe()
        Const T As Integer = 774
        ' Removes any indicator left from an earlier run, so the insert below does not meet an
        ' existing row.
        Sql("delete from Indicador where Id_Pais = 77 and Id_Plantilla = 774")
        Sql("insert into Indicador (Id_Pais, Id_Plantilla, Id_Indicador, Descripcion) values (77, 774, 'IM1', 'Liquidez')")
        AgregarCN.Ponderacion_Calificacion("IM1", "IM1*2", 10, T, P)
        AgregarCN.Ponderacion_Calificacion("IM1", "IM1*3", 20, T, P)
        ' Defined as a function so that each call lists the rows again.
        Dim Ponderaciones = Function() Filas(Of Ponderacion_CalificacionOBD)(ListarCN.Ponderacion_Calificacion(T, P),
                                Function(x) x.Id_Indicador & "/" & x.Descripcion & "/" & x.Formula & "/" & x.Porcentaje)
        ' Descripcion "Liquidez" comes from the indicator row inserted above. The formula and
        ' percentage are those of the second save.
        Assert.Equal({"IM1/Liquidez/IM1*3/20"}, Ponderaciones())
        EliminarCN.Ponderacion_Calificacion("IM1", "", 0, T, P)
        Assert.Empty(Ponderaciones())
    End Sub

    ' Deleting a cube (ReportesTests has its screen) takes its lines with it.
    <Fact>
    Public Sub Cubo_se_borra_con_sus_lineas()
        Const T As Integer = 776
        ' The returned Collection holds the new cube at index 1, and its Id_Cubo keys the line and
        ' the delete.
        Dim Cubo = CType(AgregarCN.Cubo(0, "Cab", "|", T, P)(1), CuboOBD).Id_Cubo
        ' The line is saved with the cube id and no template or country, and it is listed below by
        ' the cube id as text.
        AgregarCN.Detalle_Cubo(0, Cubo, "A1", "a1", 1)
        EliminarCN.Cubo(Cubo, "", "", T, P)
        Assert.Empty(ListarCN.Cubo(T, P))
        Assert.Empty(ListarCN.Detalle_Cubo(CStr(Cubo)))
    End Sub

    <Fact>
    Public Sub Informes_dinamicos()
        Const T As Integer = 777
        AgregarCN.Informe_Dinamico(0, "Inf M", T, P, 1)
        Dim Inf = ListarCN.Informe_Dinamico(T, P, 1).Cast(Of Informe_DinamicoOBD)().Single().Id_Informe_Dinamico
        ' Lines saved with Orden 0 go to the end of the report.
        AgregarCN.Detalle_Informe_Dinamico(0, Inf, "Titulo", 0, "", 0)
        AgregarCN.Detalle_Informe_Dinamico(0, Inf, "Caja", 0, "A101", 0)
        ' Each call lists the lines again. The result is a 0-based List, unlike the Collections
        ' above.
        Dim Lineas = Function() ListarCN.Detalle_Informe_Dinamico(Inf).Cast(Of Detalle_Informe_DinamicoOBD)().ToList()
        ' The two lines saved with Orden 0 were numbered 1 and 2 in the order they were added.
        Assert.Equal({"Titulo//1", "Caja/A101/2"}, Lineas().Select(Function(x) x.Texto & "/" & x.Codigo & "/" & x.Orden))
        ' Edits the second line, keeping Orden 2.
        ModificarCN.Detalle_Informe_Dinamico(Lineas()(1).Id_Detalle_Informe_Dinamico, Inf, "Caja 2", 0, "A102", 2)
        EliminarCN.Detalle_Informe_Dinamico(Lineas()(0).Id_Detalle_Informe_Dinamico, Inf, "", 0, "", 1)
        ' Deleting the first line leaves the second with Orden 2, so the remaining lines are not
        ' renumbered.
        Assert.Equal({"Caja 2/A102/2"}, Lineas().Select(Function(x) x.Texto & "/" & x.Codigo & "/" & x.Orden))
        ' Saved with a trailing 0, and then listed with the same value.
        ModificarCN.Informe_Dinamico(Inf, "Inf M2", T, P, 0)
        Assert.Equal({"Inf M2"}, Filas(Of Informe_DinamicoOBD)(ListarCN.Informe_Dinamico(T, P, 0), Function(x) x.Descripcion))
        EliminarCN.Informe_Dinamico(Inf, "", T, P, 0)
        Assert.Empty(ListarCN.Informe_Dinamico(T, P, -1))
        ' The report's lines are gone along with its header.
        Assert.Empty(Lineas())
    End Sub

    ' The addressees travel as "id,id," (UI/AdmMensaje.vb, which PantallasTests runs); an edit
    ' rewrites them.
    <Fact>
    Public Sub Mensajes_llegan_a_las_instituciones_seleccionadas()
        Dim Fed = Federacion("Fed Msg")
        ' For example, a federation with id 12 travels as "12,".
        AgregarCN.Mensaje(0, "Aviso", "Texto", 2, 1, P, Fed & ",")
        Dim Msg = ListarCN.Mensaje(P).Cast(Of MensajeOBD)().Single(Function(x) x.Descripcion = "Aviso")
        ' Busca_Mensaje finds the message through its addressee, the federation.
        Assert.Equal({"Aviso/Texto"}, Filas(Of MensajeOBD)(ListarCN.Busca_Mensaje(0, Fed, P), Function(x) x.Descripcion & "/" & x.Texto))
        ' An empty addressee string removes the federation from the message, but the message
        ' itself still lists under the country.
        ModificarCN.Mensaje(Msg.Id_Mensaje, "Aviso 2", "Texto 2", 2, 1, P, "")
        Assert.Empty(ListarCN.Busca_Mensaje(0, Fed, P))
        Assert.Contains("Aviso 2/Texto 2", Filas(Of MensajeOBD)(ListarCN.Mensaje(P), Function(x) x.Descripcion & "/" & x.Texto))
        EliminarCN.Mensaje(Msg.Id_Mensaje, "", "", 0, 0, P, "")
        ' Checks by id, since descriptions need not be unique.
        Assert.DoesNotContain(Msg.Id_Mensaje, ListarCN.Mensaje(P).Cast(Of MensajeOBD)().Select(Function(x) x.Id_Mensaje))
        EliminarCN.Federacion(Fed, "", P, 0)
    End Sub

    ' Forecasts and goals return their new id (FormulariosTests and ReportesTests have their screens);
    ' a forecast is edited, an indicator goal deleted, a monitoring goal moved to another year.
    <Fact>
    Public Sub Expectativas_y_metas()
        Const T As Integer = 778, U As Integer = 7705
        Dim Inst = Federacion("Fed Metas")
        ' The save returns a Collection whose first item carries the new id. A trailing 1 adds a
        ' row, and 238 passes 2 with that id to edit it.
        Dim Exp = CType(CapaDatos.ExpectativasCD.Mantenedor_Expectativas(0, "Exp", "Com", "15-12-2024", "31-01-2025", "", "", "", "", Inst, U, T, P, 1)(1), ExpectativaOBD).Id_Expectativa
        Dim Expectativas = Function() Filas(Of ExpectativaOBD)(ListarCN.Expectativas(U, P), Function(x) x.Id_Expectativa & "/" & x.Descripcion & "/" & x.Descripcion_Institucion)
        ' Descripcion_Institucion shows that the forecast is linked to the federation Inst.
        Assert.Equal({Exp & "/Exp/Fed Metas"}, Expectativas())
        CapaDatos.ExpectativasCD.Mantenedor_Expectativas(Exp, "Exp 2", "Com", "15-12-2024", "28-02-2025", "", "", "", "", Inst, U, T, P, 2)
        Assert.Equal({Exp & "/Exp 2/Fed Metas"}, Expectativas())
        EliminarCN.Expectativas(Exp, "", "", "", "", "", "", "", "", 0, U, T, P)
        Assert.Empty(Expectativas())

        Dim Meta = CType(CapaDatos.MetasIndicadorCD.Mantenedor_MetasIndicador(0, "15-12-2024", 2030, U, Inst, 0, T, P, 1)(1), MetasIndicadorOBD).Id_MetasIndicador
        ' Buscar_MetasIndicador reports whether a goal exists for U, Inst and the year.
        Assert.True(ValidarCN.Buscar_MetasIndicador(U, Inst, 2030, T, P))
        EliminarCN.MetasIndicador(Meta, "", 0, 0, 0, 0, T, P)
        Assert.False(ValidarCN.Buscar_MetasIndicador(U, Inst, 2030, T, P))

        Dim Mon = CType(CapaDatos.MetasMonitoreoCD.Mantenedor_MetasMonitoreo(0, "15-12-2024", 2030, U, Inst, 1, 0, T, P, 1)(1), MetasMonitoreoOBD).Id_MetasMonitoreo
        ' Moves the goal from 2030 to 2031. The two searches below show the old year is empty and
        ' the new year is found.
        ModificarCN.MetasMonitoreo(Mon, "15-12-2024", 2031, U, Inst, 1, 1, T, P)
        Assert.False(ValidarCN.Buscar_MetasMonitoreo(U, Inst, 2030, T, P))
        Assert.True(ValidarCN.Buscar_MetasMonitoreo(U, Inst, 2031, T, P))
        ' The arguments after the id are passed as Nothing.
        EliminarCN.MetasMonitoreo(Mon, "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, P)
        ' The federation is deleted after its forecast and goals.
        EliminarCN.Federacion(Inst, "", P, 0)
    End Sub

    <Fact>
    Public Sub Bitacora()
        ' Resets user 7701 so the insert does not meet an existing row.
        Sql("delete from Usuario where Id_Usuario = 7701")
        Sql("insert into Usuario (Id_Usuario, Id_Pais, Login, Nombre) values (7701, 77, 'mant77', 'Usuario M')")
        CapaDatos.BitacoraCD.Graba_Bitacora(7701, 3, "Cambio M", P)
        ' Log type 3 is listed with the description "Mantención", joined with the user's login.
        Assert.Contains("mant77/Mantención/Cambio M", Filas(Of BitacoraOBD)(ListarCN.Bitacora(0, 0, 3, P, 0), Function(x) x.Login & "/" & x.Descrip_Tipo_Bitacora & "/" & x.Descripcion))
    End Sub

    ' The call as UI/AdmIndicadores_Fondo.5.vb writes it: five ranges of quoted text values.
    Private Shared Sub Fondo(ByVal Id As String, ByVal Descripcion As String, ByVal Tipo As Integer, ByVal Arbol As String, ByVal Orden As String, ByVal Nuevo As Integer)
        ' Each range is twelve values ending in a comma, so five copies are followed directly by
        ' the template id 779.
        Dim Rango = "1,'Nivel',0,'1.5',2,0,'0',2,0,'0',2,0,'0',"
        ' For example, Fondo("F11","Uno",0,"F1","1",1) builds "SP_GRABA_INDICADOR_BASE_FONDO
        ' 'F11','Uno',0,0," followed by the five ranges and then "779,77,'F1','1',1".
        EjecutarSentenciaCN.EjecutarSentencia("SP_GRABA_INDICADOR_BASE_FONDO '" & Id & "','" & Descripcion & "'," & Tipo & ",0," &
            String.Concat(Enumerable.Repeat(Rango, 5)) & "779," & P & ",'" & Arbol & "','" & Orden & "'," & Nuevo)
    End Sub

    ' A new indicator goes last under the selected one; an edit moves it to the chosen place among
    ' its siblings, and Orden carries the number of places.
    <Fact>
    Public Sub Indicadores_de_fondo_se_ubican_y_reordenan_en_el_arbol()
        ' Clears the country's whole tree, because new indicators are placed after the siblings
        ' that already exist.
        Sql("delete from Indicador_Fondo where Id_Pais = 77")
        Fondo("F1", "Raiz", 1, "", "1", 1)
        Fondo("F11", "Uno", 0, "F1", "1", 1)
        Fondo("F12", "Dos", 0, "F1", "1", 1)
        Fondo("F13", "Tres", 0, "F1", "2", 1)
        ' Trailing 0 edits F13: it now carries "Tres b" and moves to place 1 under F1.
        Fondo("F13", "Tres b", 0, "F13", "1", 0)
        Dim Arbol = ListarCN.Listar_Indicadores_Fondo(779, P).Cast(Of Indicador_FondoOBD)().ToList()
        ' After the move, F13 comes first under F1 with Nivel2 1, and F11 and F12 shift to 2 and
        ' 3. The three children each show Orden 3.
        Assert.Equal({"F1/1/10/1", "F13/2/11/3", "F11/2/12/3", "F12/2/13/3"},
                     Arbol.Select(Function(x) x.Id_Indicador & "/" & x.Nivel & "/" & x.Nivel1 & x.Nivel2 & "/" & x.Orden))
        Assert.Equal("Tres b", Arbol(1).Descripcion)
        ' 1.5 is the value that every range in Rango carries, so it is also the value read back
        ' from the fourth range.
        Assert.Equal(1.5, Arbol(1).R4_Valor1)
    End Sub
End Class
