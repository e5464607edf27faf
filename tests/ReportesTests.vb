' The report, cube, monitoring-scheme and goal screens of the program (001_AlertaTemprana), opened
' from Menu_Principal's own menu handlers with the globals set as the start sets them; each button's
' handler invoked and every MsgBox answered Yes with its text kept. What a report hands FrmInformes
' is read from the Crystal stand-in (report name and parameter values). Against MariaDB behind the
' SQL Server stand-in; all rows go to country 79.

Public Class ReportesTests
    Implements IDisposable

    ''' <summary>
    ''' Country id for every row the fixture writes. Limpia passes it to Comun.Limpia along with the
    ''' tables used here, and the reports expect it as the literal 79.
    ''' </summary>
    Const P As Integer = 79
    ''' <summary>
    ''' User id. The constructor inserts this user, sets it as the current user, and the chart test
    ''' expects it as report parameter 1 and as the Id_Usuario of the rows in
    ''' Informe_Evaluacion_Graficos.
    ''' </summary>
    Const U As Integer = 7901
    ''' <summary>
    ''' Template, federation, cooperative and dynamic-report ids. Each is read back with Single()
    ''' after its insert, so the constructor throws if country 79 already holds another such row.
    ''' </summary>
    Private T, Fed, Coop, Informe As Integer
    ''' <summary>
    ''' Evaluation ids returned by Evaluacion. The dynamic reports list Ev2 (March) before Ev1
    ''' (December), matching ListFecha's newest-first order.
    ''' </summary>
    Private Ev1, Ev2 As Long
    ''' <summary>
    ''' Read once per test. All month labels, evaluation dates and cube file names derive from it:
    ''' with Año = N the evaluations fall on N-1-12-31 and N-03-31.
    ''' </summary>
    Private ReadOnly Año As Integer = Today.Year
    ''' <summary>
    ''' Main window shown by the constructor. Every test reaches its screen through this window's
    ''' menu handlers, and Dispose closes it.
    ''' </summary>
    Private ReadOnly Menu As Menu_Principal

    ''' <summary>
    ''' Order matters: Limpia runs before the inserts because each id is found with Single(). The
    ''' template comes before the user row, which takes T. The federation comes before the
    ''' cooperative, which takes Fed. The globals are set before the menu is shown.
    ''' </summary>
    Public Sub New()
        Conecta()
        Limpia()
        CapaDatos.PlantillaCD.Mantenedor_Plantilla(0, "Plant Rep", 1, P, 1, 1, 1)
        T = ListarCN.Plantilla(P).Cast(Of PlantillaOBD)().Single().Id_Plantilla
        ' The user is tied to template T through parameter @0. Mapa_del_cubo later rewrites this
        ' row to add a second template.
        Sql("INSERT INTO Usuario (Id_Usuario, Id_Pais, Login, Nombre, Id_Tipo_Usuario, Id_Plantilla, Estado) VALUES (7901, 79, 'rep79', 'Rep', 1, @0, 1)", T)
        AgregarCN.Federacion(0, "Fed Rep", P, 0)
        Fed = ListarCN.Federacion(P).Cast(Of InstitucionOBD)().Single().Id_Institucion
        ' "IMF-R" reappears as the prefix of the generated cube file names and as the first field
        ' of each exported line.
        CapaDatos.CooperativaCD.Mantenedor_Cooperativas(0, "Coop Rep", 0, Fed, P, 0, "CR", "IMF-R", 1)
        Coop = ListarCN.Cooperativas(P, Fed, 0, 0, 1).Cast(Of InstitucionOBD)().Single().Id_Institucion
        ' Account A100 of template T. The cube screen lists it as "A100.- Caja", and the chart
        ' tests expect it as the first child of the tree's "Activos" node.
        AgregarCN.Cuenta("A100", "Caja", 1, T, P)
        ' Indicator I1 of template T. It shows as "I1.- Liquidez" in the cube variables and as the
        ' first child of "Indicadores".
        Sql("INSERT INTO Indicador (Id_Pais, Id_Plantilla, Id_Indicador, Descripcion, Nivel, Nivel1) VALUES (79, @0, 'I1', 'Liquidez', 1, 1)", T)
        AgregarCN.Informe_Dinamico(0, "Inf Rep", T, P, 1)
        ' Expected as parameter 0 of both dynamic reports.
        Informe = ListarCN.Informe_Dinamico(T, P, 1).Cast(Of Informe_DinamicoOBD)().Single().Id_Informe_Dinamico
        ' December of last year, approved, and March of this year.
        Ev1 = Evaluacion(P, T, Coop, U, (Año - 1) & "-12-31", 1000, 7.5, VistoBueno:=1)
        ' Not approved, unlike Ev1. The cube export's first option therefore writes only the
        ' December file. The values 7.5 and 1000 (Ev1) and 8 and 1200 (Ev2) are the indicator and
        ' account values read back by the chart test.
        Ev2 = Evaluacion(P, T, Coop, U, Año & "-03-31", 1200, 8)
        Globales.GId_Pais = P
        Globales.GId_Usuario = U
        ' Type 1 sees the "Todas" federation entry. Tests that switch to type 2 rely on Dispose
        ' resetting this to 0.
        Globales.GId_Tipo_Usuario = 1
        ' With 1, the goal list shows Nueva and Eliminar. The goal test sets 0 to check that both
        ' are hidden.
        Globales.GIngresoMetasEstadosFinancieros = 1
        Globales.GVisualizarAdministracion = 0
        Menu = Formas.Menu_Principal
        ' The menu must be shown for child screens to open inside it. The goal test checks that
        ' Datos_IngresoMetasMonitoreo's MdiParent is this menu.
        Menu.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' ToList copies the list first, because closing a form removes it from OpenForms while the
        ' loop would still be enumerating. Viewers remain open when a test fails before Reporte
        ' closes them.
        For Each Abierta In Application.OpenForms.OfType(Of FrmInformes)().ToList()
            Abierta.Close()
        Next
        Menu.Close()
        ' Resets only the globals that individual tests change. The country and user stay as the
        ' next constructor sets them anyway.
        Globales.GId_Tipo_Usuario = 0 : Globales.GId_Institucion = 0 : Globales.GIngresoMetasEstadosFinancieros = 0
        Limpia()
    End Sub

    ''' <summary>
    ''' Shared because both the constructor and Dispose call it. A test that writes to a table not
    ''' named here leaves rows behind for country 79.
    ''' </summary>
    Private Shared Sub Limpia()
        Comun.Limpia(P, "Evaluacion", "Informe_Evaluacion_Graficos", "Cubo", "Esquema", "Esquema_MetasIndicador", "MetasMonitoreo",
                     "MetasIndicador", "Informe_Dinamico", "Indicador", "Cuenta", "Institucion", "Usuario", "Plantilla")
    End Sub

    ' The report the last FrmInformes shows (its name and parameters, one line each), closing it.
    Private Shared Function Reporte() As String
        ' Last() throws when no viewer is open, so a report check fails outright if the button
        ' opened nothing.
        Dim Visor = Application.OpenForms.OfType(Of FrmInformes)().Last()
        ' Each name or parameter line is joined with "|" and double spaces are removed. This gives
        ' one-line strings such as "Informe_Volatilidad|0: <Ev2>|1: A100".
        Dim Texto = Visor.CrystalReportViewer1.Text.Replace(Environment.NewLine, "|").Replace("  ", "")
        ' Closing the viewer means a second Reporte call in the same test reads the next report,
        ' not this one again.
        Visor.Close()
        Return Texto
    End Function

    ''' <summary>
    ''' Sets every item, not just the listed ones: an item is checked only if its text is in Textos.
    ''' After both months are checked, Marca(Lista, "Marzo N") leaves only March.
    ''' </summary>
    Private Shared Sub Marca(ByVal Lista As CheckedListBox, ByVal ParamArray Textos() As String)
        For I = 0 To Lista.Items.Count - 1
            Lista.SetItemChecked(I, Textos.Contains(Lista.Items(I).ToString()))
        Next
    End Sub

    <Fact>
    Public Sub Informe_dinamico_de_una_institucion()
        Pulsa(Menu, "MnuInformeDinamico_Click")
        Dim Datos = Formas.Datos_Reporte_Dinamico
        ' The id goes in Tag as a string and the name in Text. Llena_Lista then fills ListFecha
        ' with this cooperative's evaluation months.
        Datos.TxtInstitucion.Tag = CStr(Coop)
        Datos.TxtInstitucion.Text = "Coop Rep"
        Pulsa(Datos, "Llena_Lista")
        Assert.Equal({"Marzo " & Año, "Diciembre " & (Año - 1)}, Datos.ListFecha.Items.Cast(Of String)())
        Marca(Datos.ListFecha, "Marzo " & Año, "Diciembre " & (Año - 1))
        ' Without a chosen report, printing only shows the message; no viewer opens.
        Assert.Equal({"Debe seleccionar un informe"}, Pulsa(Datos, "BtImprimir_Click"))
        Datos.CmbInforme.SelectedIndex = 1
        Assert.Empty(Pulsa(Datos, "BtImprimir_Click"))
        ' Slot 0 is the report, 1 the template, 2 the country. The two checked periods fill slots
        ' 3 and 4 in list order, and slots 5 to 8 stay 0.
        Assert.Equal("Informe_Dinamico|0: " & Informe & "|1: " & T & "|2: 79|3: " & Ev2 & "|4: " & Ev1 & "|5: 0|6: 0|7: 0|8: 0", Reporte())
        Datos.Close()
    End Sub

    <Fact>
    Public Sub Informe_dinamico_por_instituciones()
        Pulsa(Menu, "MnuInformeDinamicoInstituciones_Click")
        Dim Datos = Formas.Datos_Reporte_Dinamico_Instituciones
        ' For user type 1, "Todas" comes before the one federation.
        Assert.Equal({"Todas", "Fed Rep"}, Datos.cmbFederacion.Items.Cast(Of String)())
        ' With no month or federation chosen, both evaluations are listed.
        Assert.Equal(2, Datos.ListFecha.Items.Count)
        ' A month and a federation filter the evaluations.
        Datos.CmbFecha.SelectedItem = "Marzo " & Año
        Datos.cmbFederacion.SelectedIndex = 1
        ' The month and federation filters leave one entry, labelled with month and cooperative.
        Assert.Equal({"Marzo " & Año & " - Coop Rep"}, Datos.ListFecha.Items.Cast(Of String)())
        Datos.ListFecha.SetItemChecked(0, True)
        Datos.CmbInforme.SelectedIndex = 1
        Assert.Empty(Pulsa(Datos, "BtImprimir_Click"))
        ' Only the one checked evaluation fills slot 3; the rest stay 0.
        Assert.Equal("Informe_Dinamico_Instituciones|0: " & Informe & "|1: " & T & "|2: 79|3: " & Ev2 & "|4: 0|5: 0|6: 0|7: 0|8: 0", Reporte())
        Datos.Close()
        ' Other users see only the federation of their own institution, with no "Todas".
        Globales.GId_Tipo_Usuario = 2
        Globales.GId_Institucion = Coop
        Pulsa(Menu, "MnuInformeDinamicoInstituciones_Click")
        Datos = Formas.Datos_Reporte_Dinamico_Instituciones
        Assert.Equal({"Fed Rep"}, Datos.cmbFederacion.Items.Cast(Of String)())
        Datos.Close()
    End Sub

    ' The chart or volatility window as the menu opens it, with the institution chosen.
    Private Function Graficos(ByVal Opcion As ToolStripMenuItem) As Datos_Reporte_Graficos
        ' The menu item is passed as sender. The same handler then opens Datos_Reporte_Graficos
        ' either as the chart screen or as the volatility screen, as the two tests below expect.
        Pulsa(Menu, "MnuInformeGraficos_Click", Remitente:=Opcion)
        Dim Datos = Formas.Datos_Reporte_Graficos
        Datos.TxtInstitucion.Tag = CStr(Coop)
        Datos.TxtInstitucion.Text = "Coop Rep"
        Pulsa(Datos, "Llena_Lista")
        ' Runs after Llena_Lista, once the institution is set, to build the tree of items.
        Pulsa(Datos, "Llena_Arbol")
        Return Datos
    End Function

    <Fact>
    Public Sub Graficos_de_evaluacion()
        Dim Datos = Graficos(Menu.MnuInformeGraficos)
        Assert.Equal({"Indicadores", "Activos"}, Datos.Arbol.Nodes.Cast(Of TreeNode)().Select(Function(x) x.Text))
        ' The period check comes before any item or chart check.
        Assert.Equal({"Debe seleccionar un periodo como minimo"}, Pulsa(Datos, "BtImprimir_Click"))
        Marca(Datos.ListFecha, "Marzo " & Año, "Diciembre " & (Año - 1))
        Datos.Arbol.Nodes(0).Nodes(0).Checked = True
        Datos.Arbol.Nodes(1).Nodes(0).Checked = True
        ' For this chart choice the report line below expects 4 as parameter 2.
        Datos.cmbGrafico.SelectedIndex = 3
        Assert.Empty(Pulsa(Datos, "BtImprimir_Click"))
        ' Only country, user and chart type go to the report; the values travel through
        ' Informe_Evaluacion_Graficos.
        Assert.Equal("Evaluacion_Graficos2|0: 79|1: 7901|2: 4", Reporte())
        ' Filas joins columns with "/". Rows are ordered by date, then Orden: indicator (Orden 1)
        ' before account (Orden 2). So December's 7.5 and 1000 precede March's 8 and 1200.
        Assert.Equal({"I1/1/7.5", "A100/2/1000", "I1/1/8", "A100/2/1200"},
                     Filas("SELECT Codigo, Orden, Valor FROM Informe_Evaluacion_Graficos WHERE Id_Pais = 79 AND Id_Usuario = 7901 ORDER BY Fecha_Contable, Orden"))
        Datos.Close()
    End Sub

    <Fact>
    Public Sub Informe_de_volatilidad()
        Dim Datos = Graficos(Menu.MnuInformeVolatilidad)
        ' Accounts and temporary variables only, one item and one period.
        Assert.False(Datos.cmbGrafico.Visible)
        ' The volatility screen drops the indicator node and hides the chart type.
        Assert.Equal({"Activos"}, Datos.Arbol.Nodes.Cast(Of TreeNode)().Select(Function(x) x.Text))
        Marca(Datos.ListFecha, "Marzo " & Año, "Diciembre " & (Año - 1))
        Datos.Arbol.Nodes(0).Nodes(0).Checked = True
        ' The message reports the limit of 1 and the two periods checked.
        Assert.Equal({"Solo puede seleccionar hasta 1 periodos" & vbCrLf & "Tiene Seleccionado 2 Periodos"}, Pulsa(Datos, "BtImprimir_Click"))
        ' Unchecks December, since Marca sets every item.
        Marca(Datos.ListFecha, "Marzo " & Año)
        Assert.Empty(Pulsa(Datos, "BtImprimir_Click"))
        ' The parameters are the single evaluation and the checked account code.
        Assert.Equal("Informe_Volatilidad|0: " & Ev2 & "|1: A100", Reporte())
        Datos.Close()
    End Sub

    <Fact>
    Public Sub Informes_de_la_plantilla()
        Pulsa(Menu, "MnuInformePlantilla_Click")
        Dim Datos = Formas.Reporte_Plantilla
        Pulsa(Datos, "BtIndicadores_Click")
        ' Template first, then country.
        Assert.Equal("Informe_Indicadores|0: " & T & "|1: 79", Reporte())
        ' The weights report takes the country first.
        Pulsa(Datos, "BtPonderaciones_Click")
        Assert.Equal("Informe_Ponderaciones|0: 79|1: " & T, Reporte())
        Datos.Close()
    End Sub

    <Fact>
    Public Sub Analisis_de_bitacora()
        Pulsa(Menu, "MnuAnalisisBitacora_Click")
        Dim Datos = Formas.AdmAnalisisLog_Eventos
        ' This form's handler is BtImprimir_Click_1. An empty number only shows the message.
        Assert.Equal({"Debe ingresar un número"}, Pulsa(Datos, "BtImprimir_Click_1"))
        Datos.MkNumero.Text = "5"
        Datos.CmbComparacion.SelectedIndex = 1
        Datos.cmbTipoEvento.SelectedIndex = 2
        Assert.Empty(Pulsa(Datos, "BtImprimir_Click_1"))
        ' With these choices slot 0 is 3 and slot 3 is ">". The period runs from 365 days ago to
        ' today as yyyyMMdd, followed by the number and country.
        Assert.Equal("Analisis_Bitacora|0: 3|1: " & Today.AddDays(-365).ToString("yyyyMMdd") & "|2: " & Today.ToString("yyyyMMdd") & "|3: >|4: 5|5: 79", Reporte())
        Datos.Close()
    End Sub

    <Fact>
    Public Sub Mapa_del_cubo()
        CapaDatos.PlantillaCD.Mantenedor_Plantilla(0, "Plant Rep 2", 1, P, 1, 1, 1)
        ' The new template is taken as the country's largest template id.
        Dim Otra = ListarCN.Plantilla(P).Cast(Of PlantillaOBD)().Max(Function(x) x.Id_Plantilla)
        ' Giving the user both templates, comma separated, lets cmbPlantilla offer a second entry,
        ' used further down.
        Sql("UPDATE Usuario SET Id_Tipo_Plantilla = 2, Id_Plantilla_Multiple = @0 WHERE Id_Usuario = @1", T & "," & Otra, U)
        Pulsa(Menu, "MnuCubo_Click")
        Dim Cubo = Formas.AdmCubo
        Pulsa(Cubo, "BtAgregar_Click")
        Cubo.txtCabecera.Text = "IMF_ID;CTA_ID;VALOR"
        Cubo.txtSeparador.Text = ";"
        Cubo.CmbVariables.SelectedItem = "A100.- Caja"
        Cubo.txtAcronimo.Text = "CAJA"
        Assert.Empty(Pulsa(Cubo, "BtGrabar_Click"))
        ' A line inserted above the selected one.
        Cubo.Grilla.Row = 1
        Pulsa(Cubo, "Grilla_ClickEvent")
        Pulsa(Cubo, "BtInsertar_Click")
        Cubo.CmbVariables.SelectedItem = "I1.- Liquidez"
        Cubo.txtAcronimo.Text = "LIQ"
        Assert.Empty(Pulsa(Cubo, "BtGrabarInsert_Click"))
        ' A function so each call rereads the grid. It pairs column 1 (code) with column 2
        ' (acronym).
        Dim Lineas = Function() Enumerable.Range(1, Cubo.Grilla.Rows - 1).Select(Function(F) Cubo.Grilla.get_TextMatrix(F, 1) & " " & Cubo.Grilla.get_TextMatrix(F, 2))
        Assert.Equal({"I1 LIQ", "A100 CAJA"}, Lineas())
        ' The selected line and the separator edited, then the other line deleted.
        Pulsa(Cubo, "Grilla_ClickEvent")
        Pulsa(Cubo, "BtEditar_Click")
        Cubo.txtAcronimo.Text = "LIQUIDEZ"
        Cubo.txtSeparador.Text = "|"
        ' Saving the edit also stores the new separator, as the Cubo row checked below shows.
        Assert.Empty(Pulsa(Cubo, "BtGrabar_Click"))
        Cubo.Grilla.Row = 2
        Pulsa(Cubo, "Grilla_ClickEvent")
        ' The confirmation is answered Yes, so the second row (A100) is deleted.
        Assert.Equal({"¿Esta seguro de eliminar este item?"}, Pulsa(Cubo, "BtEliminar_Click"))
        Assert.Equal({"I1 LIQUIDEZ"}, Lineas())
        ' The header is kept and the separator is now "|". The "/" comes from Filas.
        Assert.Equal({"IMF_ID;CTA_ID;VALOR/|"}, Filas("SELECT Cabecera, Separador FROM Cubo WHERE Id_Pais = 79"))
        ' A line selected, then the other template: the line is no longer the selection.
        Cubo.Grilla.Row = 1
        Pulsa(Cubo, "Grilla_ClickEvent")
        Cubo.cmbPlantilla.SelectedIndex = 1
        ' Switching template clears the selected line, so deletion is refused and one detail row
        ' remains in the database.
        Assert.Equal({"Debe seleccionar un elemento para poder eliminarlo"}, Pulsa(Cubo, "BtEliminar_Click"))
        Assert.Single(Filas("SELECT D.Id_Detalle_Cubo FROM Detalle_Cubo D JOIN Cubo C ON C.Id_Cubo = D.Id_Cubo WHERE C.Id_Pais = 79"))
        Cubo.Close()
    End Sub

    <Fact>
    Public Sub Archivos_del_cubo()
        ' Element 1 of AgregarCN.Cubo's result holds the new cube. Its header adds TIME_ID, filled
        ' by the export with the evaluation month.
        Dim Cubo = CType(AgregarCN.Cubo(0, "IMF_ID|TIME_ID|CTA_ID|VALOR", "|", T, P)(1), CuboOBD).Id_Cubo
        AgregarCN.Detalle_Cubo(0, Cubo, "A100", "CAJA", 1)
        Dim Carpeta = Path.Combine(Path.GetTempPath(), "cubo79")
        ' Removes a folder left by an earlier failed run before the export writes to it.
        If Directory.Exists(Carpeta) Then Directory.Delete(Carpeta, True)
        Directory.CreateDirectory(Carpeta)
        Pulsa(Menu, "MnuGeneracionCubo_Click")
        Dim Datos = Formas.AdmGeneracionCubo
        Datos.txtDirectorio.Text = Carpeta
        Marca(Datos.ListFecha, "Marzo " & Año, "Diciembre " & (Año - 1))
        ' Without a revaluation option only the message is shown; Last() takes the final text.
        Assert.Equal("Seleccione Tipo de Reevaluación", Pulsa(Datos, "BtAceptar_Click").Last())
        ' Only approved evaluations: the December one.
        Datos._OptEvaluaciones_0.Checked = True
        Pulsa(Datos, "BtAceptar_Click")
        ' Files go into a subfolder named after the federation and are called code_yyyyMM.txt.
        ' They are sorted so the comparison does not depend on file system order.
        Dim Archivos = Function() Directory.GetFiles(Path.Combine(Carpeta, "Fed Rep")).Select(Function(x) Path.GetFileName(x)).OrderBy(Function(x) x)
        Assert.Equal({"IMF-R_" & (Año - 1) & "12.txt"}, Archivos())
        Datos._OptEvaluaciones_1.Checked = True
        Pulsa(Datos, "BtAceptar_Click")
        Assert.Equal({"IMF-R_" & (Año - 1) & "12.txt", "IMF-R_" & Año & "03.txt"}, Archivos())
        ' The header, then one line per detail: code, month, the CAJA acronym and A100's March
        ' value 1200, joined by "|".
        Assert.Equal({"IMF_ID|TIME_ID|CTA_ID|VALOR", "IMF-R|" & Año & "03|CAJA|1200"}, File.ReadAllLines(Path.Combine(Carpeta, "Fed Rep", "IMF-R_" & Año & "03.txt")))
        Datos.Close()
        Directory.Delete(Carpeta, True)
    End Sub

    <Fact>
    Public Sub Esquema_de_estados_financieros()
        Pulsa(Menu, "MnuEsquemaEstadosFinancieros_Click")
        Dim Esquema = Formas.AdmEsquema_Monitoreo_EstadosFinancieros
        ' Saves one row for item A100. CmbSumar index 1 shows as "Sumar" and 0 as "No Sumar" in
        ' grid column 3.
        Dim Graba = Sub(Texto As String, Suma As Integer)
                        Esquema.txtTitulo.Text = Texto
                        Esquema.txtItem.Text = "A100"
                        Esquema.CmbSumar.SelectedIndex = Suma
                        Assert.Equal({"Se ha grabado el registro"}, Pulsa(Esquema, "BtGrabar_Click"))
                    End Sub
        Pulsa(Esquema, "BtAgregar_Click")
        Graba("Caja", 1)
        Pulsa(Esquema, "BtAgregar_Click")
        Graba("Total", 1)
        ' "Disponible" inserted above the second row.
        Esquema.GrillaActivos.Row = 2
        Pulsa(Esquema, "GrillaActivos_ClickEvent")
        Pulsa(Esquema, "BtInsertar_Click")
        Graba("Disponible", 0)
        ' Reads column 1 (title) and column 3 (sum label) of each data row.
        Dim Grilla = Function() Enumerable.Range(1, Esquema.GrillaActivos.Rows - 1).Select(Function(F) Esquema.GrillaActivos.get_TextMatrix(F, 1) & "/" & Esquema.GrillaActivos.get_TextMatrix(F, 3))
        Assert.Equal({"Caja/Sumar", "Disponible/No Sumar", "Total/Sumar"}, Grilla())
        Esquema.GrillaActivos.Row = 1
        Pulsa(Esquema, "GrillaActivos_ClickEvent")
        ' Confirmation answered Yes, then the result message. Caja, in row 1, is removed.
        Assert.Equal({"¿Esta seguro de eliminar el registro?", "Se ha eliminado el datos"}, Pulsa(Esquema, "BtEliminar_Click"))
        Assert.Equal({"Disponible/No Sumar", "Total/Sumar"}, Grilla())
        ' The last row edited.
        Esquema.GrillaActivos.Row = 2
        Pulsa(Esquema, "GrillaActivos_ClickEvent")
        Pulsa(Esquema, "BtEditar_Click")
        ' The edit keeps the row's place and changes both title and sum.
        Graba("Total 2", 0)
        Assert.Equal({"Disponible/No Sumar", "Total 2/No Sumar"}, Grilla())
        ' A plain add right after an insert goes last.
        Esquema.GrillaActivos.Row = 1
        Pulsa(Esquema, "GrillaActivos_ClickEvent")
        Pulsa(Esquema, "BtInsertar_Click")
        Graba("Inicio", 0)
        ' After an insert, a plain add still appends at the end, not next to the inserted row.
        Pulsa(Esquema, "BtAgregar_Click")
        Graba("Fin", 0)
        Assert.Equal({"Inicio/No Sumar", "Disponible/No Sumar", "Total 2/No Sumar", "Fin/No Sumar"}, Grilla())
        Esquema.Close()
    End Sub

    <Fact>
    Public Sub Esquema_de_indicadores_borrado()
        AgregarCN.Esquema_MetasIndicador("I1", T, P)
        Pulsa(Menu, "MnuEsquemaIndicadores_Click")
        Dim Esquema = Formas.AdmEsquema_MonitoreoIndicador
        ' With no row clicked, deletion is refused.
        Assert.Equal({"Debe seleccionar un registro"}, Pulsa(Esquema, "BtEliminar_Click"))
        Esquema.Grilla.Row = 1
        Pulsa(Esquema, "Grilla_ClickEvent")
        ' The click loads the row's indicator into txtId_Indicador.
        Assert.Equal("I1", Esquema.txtId_Indicador.Text)
        Assert.Equal({"¿Esta seguro de eliminar el registro?", "Se ha eliminado el datos"}, Pulsa(Esquema, "BtEliminar_Click"))
        ' Only the header row remains, and the list call below shows the row left the database
        ' too.
        Assert.Equal(1, Esquema.Grilla.Rows)
        Assert.Empty(ListarCN.Esquema_MetasIndicador(T, P))
        Esquema.Close()
    End Sub

    <Fact>
    Public Sub Metas_de_monitoreo_lista_impresion_y_borrado()
        AgregarCN.MetasMonitoreo(0, "", Año, U, Coop, 2, 0, T, P)
        Pulsa(Menu, "MnuMetasMonitoreo_Click")
        Dim Metas = Formas.FrmAbrirMetasMonitoreo
        ' Setting Row and Col picks the cell whose text Text returns. Column 1 holds the id
        ' printed below.
        Dim Celda = Function(Col As Integer)
                        Metas.Sp_Periodo.Row = 1
                        Metas.Sp_Periodo.Col = Col
                        Return Metas.Sp_Periodo.Text
                    End Function
        Assert.Equal(Año & "/Coop Rep/Automatico/Pendiente", Celda(3) & "/" & Celda(4) & "/" & Celda(5) & "/" & Celda(7))
        Dim Id = Celda(1)
        ' A click on cell 1,1 with the grid as sender selects the row before printing.
        Pulsa(Metas, "Sp_Periodo_ClickEvent", New AxFPSpread._DSpreadEvents_ClickEvent(1, 1), Remitente:=Metas.Sp_Periodo)
        Pulsa(Metas, "BtImprimir_Click")
        Assert.Equal("Informe_MetasMonitoreo|0: " & Id, Reporte())
        ' Nueva opens the goal launcher inside the main window.
        Pulsa(Metas, "BtAgregar_Click")
        ' The launcher opens as a child of the main window.
        Assert.Same(Menu, Formas.Datos_IngresoMetasMonitoreo.MdiParent)
        Formas.Datos_IngresoMetasMonitoreo.Close()
        ' The row is selected again before deleting.
        Pulsa(Metas, "Sp_Periodo_ClickEvent", New AxFPSpread._DSpreadEvents_ClickEvent(1, 1), Remitente:=Metas.Sp_Periodo)
        Assert.Equal({"¿Esta Seguro de Borrar este registro?", "Registro Eliminado"}, Pulsa(Metas, "BtEliminar_Click"))
        ' The grid and the database are both emptied.
        Assert.Equal(0, Metas.Sp_Periodo.MaxRows)
        Assert.Empty(ListarCN.MetasMonitoreo(U, P))
        Metas.Close()
        ' A user who may not enter goals gets neither Nueva nor Eliminar.
        Globales.GIngresoMetasEstadosFinancieros = 0
        Globales.GId_Tipo_Usuario = 2
        Pulsa(Menu, "MnuMetasMonitoreo_Click")
        Metas = Formas.FrmAbrirMetasMonitoreo
        ' Only Imprimir stays visible for a type 2 user without goal entry.
        Assert.Equal("False/False/True", Metas.BtAgregar.Visible & "/" & Metas.BtEliminar.Visible & "/" & Metas.BtImprimir.Visible)
        Metas.Close()
    End Sub

    <Fact>
    Public Sub Lanzadores_de_metas_rechazan_año_repetido_y_falta_de_diciembre()
        ' Goals of both kinds already exist for Año, so the launchers reject the year they start
        ' on.
        AgregarCN.MetasMonitoreo(0, "", Año, U, Coop, 1, 0, T, P)
        AgregarCN.MetasIndicador(0, "", Año, U, Coop, 0, T, P)
        Pulsa(Menu, "MnuIngresoMetasMonitoreo_Click")
        Dim Monitoreo = Formas.Datos_IngresoMetasMonitoreo
        Assert.Equal({"Debe Seleccionar una Institución"}, Pulsa(Monitoreo, "BtAceptar_Click"))
        Monitoreo.TxtInstitucion.Tag = CStr(Coop)
        Monitoreo.TxtInstitucion.Text = "Coop Rep"
        ' The institution check comes before the year check.
        Assert.Equal({"Ya existe metas ingresadas para el año seleccionado"}, Pulsa(Monitoreo, "BtAceptar_Click"))
        ' December-only goals for next year need this year's December evaluation.
        Monitoreo.CmbAño.SelectedIndex = 2
        Monitoreo.RbAutomatico.Checked = True
        ' Only December of Año-1 was evaluated, so automatic goals for the next year are refused.
        Assert.Equal({"No existe evaluacion ingresada para el mes de diciembre del año anterior al año seleccionado para poder generar las metas automaticamente"},
                     Pulsa(Monitoreo, "BtAceptar_Click"))
        ' The launcher stays open after the refusal.
        Assert.True(Monitoreo.Visible)
        Monitoreo.Close()
        Pulsa(Menu, "MnuIngresoMetasIndicador_Click")
        Dim Indicador = Formas.Datos_IngresoMetasIndicador
        Indicador.TxtInstitucion.Tag = CStr(Coop)
        Indicador.TxtInstitucion.Text = "Coop Rep"
        ' The indicator launcher refuses the year because of the MetasIndicador row.
        Assert.Equal({"Ya existe metas ingresadas para el año seleccionado"}, Pulsa(Indicador, "BtAceptar_Click"))
        Indicador.Close()
    End Sub
End Class
