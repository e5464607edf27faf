' The evaluation screens of the program (FrmAntecedentes, FrmAbrirEvaluacion, and FrmVerEvaluacion
' with its print dialogs) opened from Menu_Principal as a user works them: the form's own handlers
' are invoked, every MsgBox is answered Yes with its text kept, and the dialogs that open are worked
' as a user works them (Comun.Haz). Against MariaDB behind the SQL Server stand-in; all rows go
' to country 916: a template, as the program makes one, with no temporary variables: accounts A1 and
' P1, variable V1 and, under module M1, indicator L1 = A1 / P1 * 100 (red below 40, yellow from 40
' to 60, green from 60).

Public Class EvaluacionFormsTests
    Implements IDisposable

    Const P As Integer = 916
    Private ReadOnly Menu As Menu_Principal

    Public Sub New()
        Conecta()
        Limpia()
        Sql("INSERT INTO Plantilla (Id_Plantilla, Id_Pais, Descripcion, Plantilla_Vigente) VALUES (9161, 916, 'Plant 916', 1)")
        Sql("INSERT INTO Usuario (Id_Usuario, Id_Pais, Login, Nombre, Id_Tipo_Usuario, Id_Plantilla) VALUES (9161, 916, 'eval916', 'Eva', 1, 9161)")
        Sql("INSERT INTO Institucion (Id_Institucion, Id_Pais, Descripcion, Id_Tipo_Institucion) VALUES (9162, 916, 'Coop 916', 2)")
        Sql("INSERT INTO Cuenta (Id_Pais, Id_Plantilla, Id_Cuenta, Descripcion, Tipo) VALUES (916, 9161, 'A1', 'Activo', 1), (916, 9161, 'P1', 'Pasivo', 2)")
        Sql("INSERT INTO Variable (Id_Pais, Id_Plantilla, Id_Variable, Descripcion) VALUES (916, 9161, 'V1', 'Socios')")
        Sql("INSERT INTO Indicador (Id_Pais, Id_Plantilla, Id_Indicador, Descripcion, Tipo, Nivel, Nivel1, Nivel2) VALUES (916, 9161, 'M1', 'Liquidez', 1, 2, 1, 1)")
        Sql("INSERT INTO Indicador (Id_Pais, Id_Plantilla, Id_Indicador, Descripcion, Nivel, Nivel1, Nivel2, Nivel3, Formula, " &
            "R0_Usar, R0_Opcomparacion1, R0_Valor1, R0_Oplogico1, R2_Usar, R2_Opcomparacion1, R2_Valor1, R2_Oplogico1, R2_Opcomparacion2, R2_Valor2, R2_Oplogico2, " &
            "R4_Usar, R4_Opcomparacion1, R4_Valor1, R4_Oplogico1) VALUES (916, 9161, 'L1', 'Liquidez corriente', 3, 1, 1, 1, 'A1/P1*100', " &
            "1, 3, '40', 2, 1, 2, '40', 0, 3, '60', 2, 1, 2, '60', 2)")
        Globales.GId_Pais = P
        Globales.GId_Usuario = 9161
        Globales.GId_Tipo_Usuario = 1
        Globales.GVisualizarAdministracion = 0
        Menu = Formas.Menu_Principal
        Menu.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Menu.Close()
        Limpia()
    End Sub

    Private Shared Sub Limpia()
        Comun.Limpia(P, "Evaluacion", "Indicador", "Variable", "Cuenta", "Institucion", "Usuario", "Plantilla")
    End Sub

    ' Types a value into the value column of a sheet of FrmAntecedentes, in the row of Codigo.
    Private Shared Sub Valor(ByVal Hoja As AxFPSpread.AxvaSpread, ByVal Codigo As String, ByVal Texto As String)
        For Fila = 1 To Hoja.MaxRows
            Hoja.Row = Fila
            Hoja.Col = 1
            If Hoja.Text = Codigo Then Hoja.SetText(3, Fila, Texto)
        Next
    End Sub

    ' What FrmVerEvaluacion shows after a click on the first indicator of its index: value, state
    ' and, per period, the period, its date, the state's text and the value.
    Private Shared Function Analisis() As String
        Dim V = Formas.FrmVerEvaluacion
        Pulsa(V, "SpIndicadores_ClickEvent", New AxFPSpread._DSpreadEvents_ClickEvent(1, 1))
        Dim Grilla As AxFPSpread.AxvaSpread = V.grdRiesgo
        Dim Texto = V.txtValorRta.Text & " " & V.txtEstado.Text
        For Fila = 1 To Grilla.MaxRows
            Grilla.Row = Fila
            For Each Col In {1, 2, 4, 5}
                Grilla.Col = Col
                Texto &= If(Col = 1, " | ", " ") & Grilla.Text
            Next
        Next
        Return Texto
    End Function

    ' A new evaluation: the header without an institution gets the program's message; with one,
    ' its values are entered, saved and calculated, and the analysis shows them; going back and
    ' saving another month shows both periods.
    <Fact>
    Public Sub Evaluacion_nueva_se_graba_calcula_y_muestra_dos_periodos()
        Pulsa(Menu, "MnuNuevaEvaluacion_Click")
        Dim F = Formas.FrmAntecedentes
        Assert.Equal({"Debe Seleccionar una Institución"}, Pulsa(F, "BtSiguiente_Click"))
        F.TxtInstitucion.Text = "Coop 916"
        F.TxtInstitucion.Tag = "9162"
        F.DtFechaContable.Value = #1/31/2024#
        Pulsa(F, "BtSiguiente_Click")
        Valor(F.SpCuentas, "A1", "30")
        Valor(F.SpCuentas, "P1", "60")
        Valor(F.SpVariables, "V1", "3")
        Assert.Empty(Pulsa(F, "BtGrabar_Click"))
        Assert.False(F.Visible)
        Assert.Equal("50.00 Alerta | P1 Enero 2024 A- 50.00", Analisis())
        ' The sector's average and, on a click, the institutions averaged.
        Dim V = Formas.FrmVerEvaluacion
        V.grdRiesgo.Row = 1
        V.grdRiesgo.Col = 6
        Dim Promediadas = V.grdRiesgo.Text
        Pulsa(V, "grdRiesgo_ClickEvent", New AxFPSpread._DSpreadEvents_ClickEvent(6, 1),
              {Sub(D)
                   Promediadas &= " [" & Formas.Detalle_Promedios.TxtMensaje.Text & "]"
                   Pulsa(D, "BtSalir_Click")
               End Sub})
        Assert.Equal("50 [Coop 916]", Promediadas)

        Pulsa(Formas.FrmVerEvaluacion, "BtVolver_Click")
        Assert.True(F.Visible)
        Pulsa(F, "BtVolver_Click")
        F.DtFechaContable.Value = #2/29/2024#
        Pulsa(F, "BtSiguiente_Click")
        Valor(F.SpCuentas, "A1", "70,5")
        Pulsa(F, "BtGrabar_Click")
        Assert.Equal("117.50 Bueno | P1 Febrero 2024 V- 117.50 | P2 Enero 2024 A- 50.00", Analisis())
        Assert.Equal({"2024-01-31 A1=30 P1=60 V1=3", "2024-02-29 A1=70.5 P1=60 V1=3"}, Guardado())
    End Sub

    ' Per evaluation of the country, its date and stored accounts and variables.
    Private Shared Function Guardado() As List(Of String)
        Dim Evaluaciones = ListarCN.Lista_Evaluaciones(0, 9161, P, 0, 0, 0, 0, 0, 0, 0, 0).Cast(Of EvaluacionOBD)().OrderBy(Function(x) CDate(x.Fecha))
        Return Evaluaciones.Select(Function(E) CDate(E.Fecha).ToString("yyyy-MM-dd") & String.Concat(
            ListarCN.Listar_Valores_Cuentas_por_Evaluacion(E.Id_Evaluacion).Cast(Of CuentaOBD)().OrderBy(Function(x) x.Id_Cuenta).Select(Function(x) " " & x.Id_Cuenta & "=" & x.Valor.ToString(Globalization.CultureInfo.InvariantCulture))) & String.Concat(
            ListarCN.Listar_Variables_Evaluacion(E.Id_Evaluacion).Cast(Of VariableOBD)().Select(Function(x) " " & x.Id_Variable & "=" & x.Valor.ToString(Globalization.CultureInfo.InvariantCulture)))).ToList()
    End Function

    ' Stages A1 (P1 = 60) and saves an evaluation of the month, as FrmAntecedentes does; returns its id.
    Private Shared Function Graba(ByVal Fecha As String, ByVal A1 As Double) As Long
        Dim Cuentas As New Collection From {New Paso_Detalle_Evaluacion_CuentaOBD With {.Id_Cuenta = "A1", .Valor = A1},
                                            New Paso_Detalle_Evaluacion_CuentaOBD With {.Id_Cuenta = "P1", .Valor = 60}}
        Return CType(AgregarCN.Evaluacion(9161, 9162, "", Fecha, "Eval " & Fecha, "", 1, 9161, P, Cuentas, New Collection).Item(1), EvaluacionOBD).Id_Evaluacion
    End Function

    ' The ids in column 1 of a sheet.
    Private Shared Function Ids(ByVal Hoja As AxFPSpread.AxvaSpread) As List(Of Long)
        Dim Lista As New List(Of Long)
        For Fila = 1 To Hoja.MaxRows
            Hoja.Row = Fila
            Hoja.Col = 1
            Lista.Add(CLng(Hoja.Text))
        Next
        Return Lista
    End Function

    ' The list of the user's evaluations: a filter; opening one brings its values back into the
    ' evaluation screen and opens its analysis; closing it; deleting it takes it off the list.
    <Fact>
    Public Sub Lista_filtra_abre_cierra_y_borra()
        Dim Enero = Graba("20240131", 30), Febrero = Graba("20240229", 90)
        Pulsa(Menu, "MnuAbrirEvaluacion_Click")
        Dim L = Formas.FrmAbrirEvaluacion
        Dim Hoja As AxFPSpread.AxvaSpread = L.Sp_Evaluacion
        Assert.Equal({Febrero, Enero}, Ids(Hoja))
        L.CmbMes.SelectedIndex = 2
        Assert.Equal({Febrero}, Ids(Hoja))
        L.CmbMes.SelectedIndex = 0
        Assert.Equal({"Seleccione una Evaluación"}, Pulsa(L, "BtAbrir_Click"))

        Pulsa(L, "Sp_Evaluacion_ClickEvent", New AxFPSpread._DSpreadEvents_ClickEvent(1, 2))
        Pulsa(L, "BtAbrir_Click")
        Assert.Equal(Enero, Globales.GId_Eval)
        Dim Cuentas = Formas.FrmAntecedentes.SpCuentas
        Cuentas.Row = 2
        Cuentas.Col = 3
        Assert.Equal("30", Cuentas.Text)
        Assert.True(Formas.FrmVerEvaluacion.Visible)

        Assert.Equal({"Evaluacion cerrada"}, Pulsa(L, "BtEstado_Click"))
        Hoja.Row = 2
        Hoja.Col = 7
        Assert.Equal("Cerrada", Hoja.Text)
        Assert.Equal({"¿Esta Seguro de Borrar este registro?", "Registro Eliminado"}, Pulsa(L, "BtEliminar_Click"))
        Assert.Equal({Febrero}, Ids(Hoja))
        Assert.Empty(ListarCN.Listar_Valores_Cuentas_por_Evaluacion(Enero))
    End Sub

    ' Printing a chart of the analysis asks what to print: leaving the question prints nothing;
    ' accepting "all indicators" opens the report with the indicator, the evaluation, the chart
    ' type and that choice as its parameters.
    <Fact>
    Public Sub Imprimir_pregunta_y_abre_el_informe_con_sus_parametros()
        Globales.GId_Eval = Graba("20240131", 30)
        Globales.GId_TipoEval = 1
        Dim V = Formas.FrmVerEvaluacion
        V.Ver_Evaluacion = 1
        V.MdiParent = Menu
        V.Show()
        Pulsa(V, "SpIndicadores_ClickEvent", New AxFPSpread._DSpreadEvents_ClickEvent(1, 1))
        Dim Informes = Function() Application.OpenForms.OfType(Of FrmInformes)().ToList()

        Pulsa(V, "BtImprimir1_Click", Dialogos:={Sub(D) Pulsa(D, "BtSalir_Click")})
        Assert.Equal(-1, Globales.GSeleccionReporte)
        Assert.Empty(Informes())

        Dim Pregunta = Formas.FrmSeleccionReporte
        Pulsa(V, "BtImprimir1_Click", Dialogos:={Sub(D)
                                                    Assert.Equal("Imprimir todos los indicadores de Riesgo", Pregunta._OptInforme_1.Text)
                                                    Pregunta._OptInforme_1.Checked = True
                                                    Pulsa(D, "BtAceptar_Click")
                                                End Sub})
        Dim Informe = Informes().Single()
        Assert.Equal("Evaluación Graficos", Informe.Text)
        Assert.Equal({"Graficos_Evaluacion_2", "  0: L1", "  1: " & Globales.GId_Eval, "  2: 3", "  3: 1"},
                     Informe.CrystalReportViewer1.Text.Split({Environment.NewLine}, StringSplitOptions.None))
        Informe.Close()
    End Sub
End Class
