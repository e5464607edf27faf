' The data picker, goal entry, expectations, bookmark and template-choice forms of the program
' (001_AlertaTemprana), run as its menu runs them: the same default instances and globals, each
' button's handler invoked, and every MsgBox answered Yes with its text kept (Comun.Haz). Against
' MariaDB behind the SQL Server stand-in; all rows go to country 910.

Public Class FormulariosTests
    Implements IDisposable

    Const P As Integer = 910
    Const U As Integer = 9101
    ''' <summary>
    ''' T and Inst are the template and federation that the constructor creates through the program
    ''' and then reads back by id; the tests build every other row on them.
    ''' </summary>
    Private T, Inst As Integer
    ''' <summary>
    ''' The goal tests work from the current year: the assertions expect year index 2 to be next
    ''' year and index 1 to be this year.
    ''' </summary>
    Private ReadOnly Año As Integer = Today.Year

    Public Sub New()
        Conecta()
        ' The cleanup also runs first, so rows left by an interrupted run can't break the Single()
        ' reads at 512 and 515. Those reads expect exactly one template and one federation for
        ' country 910.
        Limpia()
        CapaDatos.PlantillaCD.Mantenedor_Plantilla(0, "Plant Frm", 1, P, 1, 1, 1)
        T = ListarCN.Plantilla(P).Cast(Of PlantillaOBD)().Single().Id_Plantilla
        Sql("INSERT INTO Usuario (Id_Usuario, Id_Pais, Login, Nombre, Id_Tipo_Usuario, Id_Plantilla, Estado) VALUES (9101, 910, 'frm910', 'Frm', 1, @0, 1)", T)
        AgregarCN.Federacion(0, "Fed Frm", P, 0)
        Inst = ListarCN.Federacion(P).Cast(Of InstitucionOBD)().Single().Id_Institucion
        AgregarCN.Cuenta("A100", "Caja", 1, T, P)
        AgregarCN.Esquema(0, "Caja", "A100", 1, 0, 0, T, P, 1)
        ' I2 has a different Nivel1 from I1, and the scheme test checks that choosing I1 saves
        ' only I1.
        Sql("INSERT INTO Indicador (Id_Pais, Id_Plantilla, Id_Indicador, Descripcion, Nivel1) VALUES (910, @0, 'I1', 'Liquidez', 1), (910, @0, 'I2', 'Solvencia', 2)", T)
        ' These are the globals the program's forms read, set here as for user 9101. The menu is
        ' shown before any test form and closed in Dispose before its rows go.
        Globales.GId_Pais = P
        Globales.GId_Usuario = U
        Globales.GId_Plantilla = 0
        Globales.GVisualizarAdministracion = 0
        Formas.Menu_Principal.Show()
    End Sub

    ''' <summary>
    ''' xUnit builds a new instance for each test and disposes it afterwards, so each test starts
    ''' from the same rows.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Formas.Menu_Principal.Close()
        Limpia()
    End Sub

    Private Shared Sub Limpia()
        ' Tables whose rows name an indicator, account, institution, user or template come first,
        ' so those rows are gone before the rows they name are deleted.
        Comun.Limpia(P, "Evaluacion", "MetasMonitoreo", "MetasIndicador", "Expectativa", "Marcador", "Esquema", "Esquema_MetasIndicador",
                     "Indicador", "Cuenta", "Institucion", "Usuario", "Plantilla")
    End Sub

    <Fact>
    Public Sub Seleccion_de_datos_en_esquema_e_informe_dinamico()
        ' An indicator of the template chosen in the scheme screen, not of GId_Plantilla, is saved.
        Dim Esquema = Formas.AdmEsquema_MonitoreoIndicador
        Esquema.Show()
        ' Elige works the picker that BtAgregar opens: it clicks node I1 and accepts. The single
        ' message is the save confirmation.
        Assert.Equal({"Se ha grabado el dato"}, Pulsa(Esquema, "BtAgregar_Click", Dialogos:={Elige("I1")}))
        ' Leaving the picker clears a code left by an earlier choice, so nothing more is saved.
        Globales.gstrCodigo_Seleccionado = "I2"
        ' No message at all means nothing was saved. Leaving by BtSalir still clears the code that
        ' was planted on the line above.
        Assert.Empty(Pulsa(Esquema, "BtAgregar_Click", Dialogos:={Sub(Dialogo) Pulsa(Dialogo, "BtSalir_Click")}))
        Assert.Equal({"I1"}, ListarCN.Esquema_MetasIndicador(T, P).Cast(Of IndicadorOBD)().Select(Function(x) x.Id_Indicador))
        Assert.Equal("", Globales.gstrCodigo_Seleccionado)

        ' An account, from the accounts list, into a line of a dynamic report.
        Dim Informe = Formas.AdmDetalle_Informe_Dinamico
        Informe.Show()
        ' Option 2 opens the picker on accounts. Picking A100 fills the item with its code and the
        ' title with its description.
        Pulsa(Informe, "_OptMarcador_2_Click", Dialogos:={Elige("A100")})
        Assert.Equal("A100/Caja", Informe.txtItem.Text & "/" & Informe.txtTitulo.Text)
        ' Aceptar with no item clicked keeps the picker open with the program's message.
        Dim Sin As List(Of String) = Nothing
        ' The nested Pulsa returns only the messages of its own run. The dialog is closed by hand
        ' because it stays open after the refusal, and the handler that opened it returns only
        ' once it is gone.
        Pulsa(Informe, "_OptMarcador_3_Click", Dialogos:={
            Sub(Dialogo)
                Sin = Pulsa(Dialogo, "BtAceptar_Click")
                Dialogo.Close()
            End Sub})
        Assert.Equal({"Debe seleccionar algun Item"}, Sin)
        Esquema.Close()
        Informe.Close()
    End Sub

    ' Datos_IngresoMetasMonitoreo hands the year, institution and template over; the goals typed
    ' for twelve months are saved and listed, and an empty month is refused.
    Private Function Metas(ByVal IndiceAño As Integer, ByVal Automatico As Boolean) As FrmIngresoMetasMonitoreo
        ' The institution is given as its name in Text and its id in Tag, without the picker.
        Dim Datos = Formas.Datos_IngresoMetasMonitoreo
        Datos.Show()
        Datos.TxtInstitucion.Text = "Fed Frm"
        Datos.TxtInstitucion.Tag = CStr(Inst)
        Datos.CmbAño.SelectedIndex = IndiceAño
        Datos.RbAutomatico.Checked = Automatico
        Assert.Empty(Pulsa(Datos, "BtAceptar_Click"))
        Return Formas.FrmIngresoMetasMonitoreo
    End Function

    <Fact>
    Public Sub Metas_de_monitoreo_manuales_y_automaticas()
        Dim Ingreso = Metas(2, False)
        ' The grid has one row, for the single account put in the scheme at 517.
        Assert.Equal({"A100"}, Ingreso.Grilla.Rows.Cast(Of DataGridViewRow)().Select(Function(x) x.Cells(0).Value))
        ' Column 0 holds the account and month m sits in column m+1. Only January to November get
        ' values (10 to 110), so the empty December column makes the save fail and nothing is
        ' stored.
        For Mes = 1 To 11
            Ingreso.Grilla.Rows(0).Cells(Mes + 1).Value = CStr(Mes * 10)
        Next
        Assert.Equal({"Debe ingresar un número"}, Pulsa(Ingreso, "BtGrabar_Click"))
        Assert.Empty(ListarCN.MetasMonitoreo(U, P))
        ' The value typed with a decimal comma is stored as 120.5, as the assertion at 592 shows.
        Ingreso.Grilla.Rows(0).Cells(13).Value = "120,5"
        Assert.Equal({"Se ha grabado el dato"}, Pulsa(Ingreso, "BtGrabar_Click"))
        Assert.Equal({(Año + 1) & "/1/Fed Frm"}, ListarCN.MetasMonitoreo(U, P).Cast(Of MetasMonitoreoOBD)().Select(Function(x) x.Año & "/" & x.Id_Tipo_Metas & "/" & x.Descripcion_Institucion))
        ' Valor reads the single stored goal of a month; the date is yyyyMM01. June is column 7,
        ' which held 6 × 10 = 60.
        Dim Valor = Function(Fecha As String) ListarCN.Listar_Detalle_MetasMonitoreo(Fecha, Inst, T, P).Cast(Of Detalle_MetasMonitoreoOBD)().Single().Valor
        Assert.Equal(60.0, Valor((Año + 1) & "0601"))
        Assert.Equal(120.5, Valor((Año + 1) & "1201"))

        ' Automatic, with the entry form still open: it takes the new goal. Only December is
        ' typed; January to November step from the December evaluation of the year before (1000)
        ' to it, and the grid shows them.
        Evaluacion(P, T, Inst, U, (Año - 1) & "-12-31", 1000, 0)
        Ingreso = Metas(1, True)
        ' In automatic mode January's column can't be typed.
        Assert.True(Ingreso.Grilla.Columns(2).ReadOnly)
        Ingreso.Grilla.Rows(0).Cells(13).Value = "2200"
        Assert.Equal({"Se ha grabado el dato"}, Pulsa(Ingreso, "BtGrabar_Click"))
        Assert.Equal({1100.0, 1600.0}, {CDbl(Ingreso.Grilla.Rows(0).Cells(2).Value), CDbl(Ingreso.Grilla.Rows(0).Cells(7).Value)})
        Assert.Equal(1600.0, Valor(Año & "0601"))
        Ingreso.Close()
    End Sub

    <Fact>
    Public Sub Metas_por_indicador()
        ' Putting I1 in the template's goal scheme gives the entry grid a row for it.
        AgregarCN.Esquema_MetasIndicador("I1", T, P)
        Dim Datos = Formas.Datos_IngresoMetasIndicador
        Datos.Show()
        Datos.TxtInstitucion.Text = "Fed Frm"
        Datos.TxtInstitucion.Tag = CStr(Inst)
        Pulsa(Datos, "BtAceptar_Click")
        Dim Ingreso = Formas.FrmIngresoMetasIndicador
        Assert.Equal(CStr(Año), Ingreso.txtAño.Text)
        ' With the grid left empty the save is refused.
        Assert.Equal({"Debe ingresar un número"}, Pulsa(Ingreso, "BtGrabar_Click"))
        For Mes = 1 To 12
            Ingreso.Grilla.Rows(0).Cells(Mes + 1).Value = CStr(Mes)
        Next
        Assert.Equal({"Se ha grabado el dato"}, Pulsa(Ingreso, "BtGrabar_Click"))
        Assert.Equal({Año & "/Fed Frm"}, ListarCN.MetasIndicador(U, P).Cast(Of MetasIndicadorOBD)().Select(Function(x) x.Año & "/" & x.Descripcion_Institucion))
        ' March is column 4 and held 3. The detail's Id_Cuenta holds the indicator code.
        Assert.Equal({"I1=3"}, CapaDatos.Detalle_MetasIndicadorCD.Listar_Detalle_MetasIndicador(Año & "0301", Inst, T, P).Cast(Of Detalle_MetasIndicadorOBD)().Select(Function(x) x.Id_Cuenta & "=" & x.Valor))
        Ingreso.Close()
    End Sub

    <Fact>
    Public Sub Expectativas_de_dos_periodos()
        ' The two evaluations carry A100 = 1000 and 1200 and I1 = 7.5 and 8, and each light is
        ' "Bueno".
        Evaluacion(P, T, Inst, U, "2025-12-31", 1000, 7.5)
        Evaluacion(P, T, Inst, U, "2026-03-31", 1200, 8)
        Dim Datos = Formas.Datos_Expectativas
        Datos.Show()
        Datos.TxtInstitucion.Text = "Fed Frm"
        Datos.TxtInstitucion.Tag = CStr(Inst)
        ' Invoking the handler fills the dates list and the tree that the next lines check.
        Pulsa(Datos, "cmbPlantilla_SelectedIndexChanged")
        Datos.ListFecha.SetItemChecked(0, True)
        Datos.ListFecha.SetItemChecked(1, True)
        Datos.Arbol.Nodes(0).Checked = True
        Assert.Empty(Pulsa(Datos, "BtAceptar_Click"))

        Dim Frm = Formas.FrmExpectativas
        ' Fila joins the visible cells of a grid's first row with "/".
        Dim Fila = Function(Grilla As DataGridView) String.Join("/", Grilla.Rows(0).Cells.Cast(Of DataGridViewCell)().Where(Function(c) c.OwningColumn.Visible).Select(Function(c) c.Value))
        ' Skip(2) passes over the code and description columns, leaving one column per checked
        ' period.
        Assert.Equal({"Diciembre 2025", "Marzo 2026"}, Frm.GrillaCuentas.Columns.Cast(Of DataGridViewColumn)().Where(Function(c) c.Visible).Skip(2).Select(Function(c) c.HeaderText))
        ' Format uses the current culture, so the expected text is built the same way instead of
        ' written out.
        Assert.Equal("A100/Caja/" & Format(1000, "#,##0.00") & "/" & Format(1200, "#,##0.00"), Fila(Frm.GrillaCuentas))
        Assert.Equal("I1/Liquidez/" & Format(7.5, "#,##0.00") & " Bueno/" & Format(8, "#,##0.00") & " Bueno", Fila(Frm.GrillaIndicadores))

        Frm.txtDescripcion.Text = "Crecerá"
        ' A description without a comment is refused.
        Assert.Equal({"Debe completar el campo Comentario"}, Pulsa(Frm, "BtGrabar_Click"))
        Frm.txtComentario.Text = "Más captaciones"
        Frm.dtpFecha.Value = New Date(2026, 6, 30)
        Assert.Equal({"Se ha grabado el dato"}, Pulsa(Frm, "BtGrabar_Click"))
        Assert.Equal("Crecerá", Frm.GrillaExpectativas.Rows(0).Cells(3).Value)
        Dim Guardada = ListarCN.Expectativas(U, P).Cast(Of ExpectativaOBD)().Single()
        Assert.Equal("Crecerá/30-06-2026/Fed Frm", Guardada.Descripcion & "/" & CDate(Guardada.Fecha_Expectativa).ToString("dd-MM-yyyy") & "/" & Guardada.Descripcion_Institucion)
        ' The periods are kept as the dates of the evaluations looked at.
        Assert.Equal({"2025-12-31/2026-03-31"}, Filas("SELECT DATE_FORMAT(Fecha_Contable3, '%Y-%m-%d'), DATE_FORMAT(Fecha_Contable4, '%Y-%m-%d') FROM Expectativa WHERE Id_Pais = 910"))

        ' Both the question and the confirmation are answered Yes.
        Assert.Equal({"¿Esta Seguro de Borrar este registro?", "Registro Eliminado"}, Pulsa(Frm, "BtEliminar_Click"))
        Assert.Empty(ListarCN.Expectativas(U, P))
        Frm.Close()
    End Sub

    <Fact>
    Public Sub Marcador_agregado_y_editado()
        Dim Adm = Formas.AdmMarcadores
        Adm.Show()
        Dim Marcador As FrmMarcadores = Nothing
        ' The dialog is filled while it is open: name, description, an indicator, a message.
        Assert.Equal({"Debe completar el campo Codigo", "Se ha grabado el dato"}, Pulsa(Adm, "BtAgregar_Click", Dialogos:={
            Sub(Dialogo)
                Marcador = Dialogo
                Marcador.txtDescripcion.Text = "Liquidez del mes"
                Pulsa(Marcador, "BtGrabar_Click")
                Marcador.txtMarcador.Text = "MLiq"
                ' Both options share one handler, which is told the option by its sender. Option 1
                ' picks an indicator.
                Pulsa(Marcador, "_OptMarcador_Click", Dialogos:={Elige("I1")}, Remitente:=Marcador._OptMarcador_1)
                Marcador.txtMsg1.Text = "Sube"
                Pulsa(Marcador, "BtGrabar_Click")
            End Sub}))
        Assert.Equal("MLiq - Liquidez del mes", Adm.Arbol.Nodes(0).Nodes(0).Text)
        Adm.Arbol.SelectedNode = Adm.Arbol.Nodes(0).Nodes(0)
        Dim Leido As String = ""
        Pulsa(Adm, "BtEditar_Click", Dialogos:={
            Sub(Dialogo)
                Marcador = Dialogo
                ' When editing, the code box is disabled, option 1 stays checked and the stored
                ' code I1 is shown.
                Leido = Marcador.txtMarcador.Enabled & "/" & Marcador._OptMarcador_1.Checked & "/" & Marcador.txtCodigo.Text
                Marcador.txtDescripcion.Text = "Liquidez"
                ' Switching to option 2 with A100 saves the bookmark as type 2 with the account's
                ' code, as 692 checks.
                Pulsa(Marcador, "_OptMarcador_Click", Dialogos:={Elige("A100")}, Remitente:=Marcador._OptMarcador_2)
                Pulsa(Marcador, "BtGrabar_Click")
            End Sub})
        Assert.Equal("False/True/I1", Leido)
        Dim Guardado = ListarCN.Marcador("MLiq", T, P, U).Cast(Of MarcadorOBD)().Single()
        Assert.Equal("Liquidez/A100/2/Sube", Guardado.Descripcion & "/" & Guardado.Id_Codigo & "/" & Guardado.Id_Tipo_Marcador & "/" & Guardado.Msg1)
        Assert.Equal("Cuentas", Adm.Arbol.Nodes(0).Text)
        Adm.Close()
    End Sub

    <Fact>
    Public Sub Eleccion_de_plantilla()
        Dim Eleccion = Formas.FrmEleccion_Plantillla
        Eleccion.Show()
        ' Accepting with no template selected is refused.
        Assert.Equal({"Debe seleccionar un registro"}, Pulsa(Eleccion, "BtAceptar_Click"))
        Eleccion.cmbPlantilla.SelectedIndex = 0
        Pulsa(Eleccion, "BtAceptar_Click")
        ' The accepted template sets its id and a description of the form "id.- name".
        Assert.Equal(T & "/" & T & ".- Plant Frm", Globales.GId_Plantilla_Usuario & "/" & Globales.GDescripcion_Plantilla_Usuario)
    End Sub
End Class
