' The administration screens of the program (001_AlertaTemprana), the Word report, the institution
' picker and the about and update notices, each opened from Menu_Principal as a user opens it, with
' the same default instances and globals: what the user types is set on the form's controls, each
' button's handler is invoked and the dialogs that open are worked as a user works them (Comun.Haz).
' Against MariaDB behind the SQL Server stand-in; all rows go to country 78.

Public Class PantallasTests
    Implements IDisposable

    Const P As Integer = 78
    Const U As Integer = 7801
    Const Todo As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance
    Private ReadOnly T As Integer
    Private ReadOnly Menu As Menu_Principal

    Public Sub New()
        Conecta()
        Limpia()
        CapaDatos.PlantillaCD.Mantenedor_Plantilla(0, "Plant 78", 1, P, 1, 1, 1)
        T = ListarCN.Plantilla(P).Cast(Of PlantillaOBD)().Single().Id_Plantilla
        Sql("INSERT INTO Usuario (Id_Usuario, Id_Pais, Login, Nombre, Id_Tipo_Usuario, Id_Tipo_Plantilla, Id_Plantilla, Estado) VALUES " &
            "(7801, 78, 'adm78', 'Ana', 1, 1, @0, 1), (7802, 78, 'usu78', 'Beto', 2, 1, @0, 1)", T)
        Globales.GId_Pais = P
        Globales.GId_Usuario = U
        Globales.GId_Plantilla = 0
        Globales.GVisualizarAdministracion = 0
        Menu = Formas.Menu_Principal
        Menu.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Menu.Close()
        Limpia()
    End Sub

    Private Shared Sub Limpia()
        Comun.Limpia(P, "Tipo_Cooperativa", "Institucion", "Cuenta", "Respuesta", "Parametro", "Ayuda", "Sesion_Usuario", "Detalle_Mensaje",
                     "Mensaje", "Marcador", "Evaluacion", "Ponderacion_Calificacion", "Indicador", "Informe_Dinamico",
                     "Restriccion_Usuario", "Usuario", "Plantilla")
    End Sub

    ' The screen that a menu option opens (its default instance).
    Private Function Abre(Of F As Form)(ByVal Opcion As String) As F
        Pulsa(Menu, Opcion)
        Return CType(Formas.GetType().GetProperty(GetType(F).Name).GetValue(Formas), F)
    End Function

    ' Types a path into an open or save file dialog and accepts it.
    Private Shared Function Archivo(ByVal Ruta As String) As Action(Of Form)
        Return Sub(Dialogo)
                   Dim Dueño = Dialogo.GetType().GetField("owner", Todo).GetValue(Dialogo)
                   CType(GetType(FileDialog).GetField("fileNameComboBox", Todo).GetValue(Dueño), ComboBox).Text = Ruta
                   CType(GetType(FileDialog).GetField("openSaveButton", Todo).GetValue(Dueño), Button).PerformClick()
               End Sub
    End Function

    ' A federation with a cooperative (of type Tipo) and its branch; returns their ids.
    Private Shared Function Instituciones(Optional ByVal Tipo As Integer = 0) As Integer()
        AgregarCN.Federacion(0, "Fed 78", P, 1)
        Dim Fed = ListarCN.Federacion(P).Cast(Of InstitucionOBD)().Single().Id_Institucion
        CapaDatos.CooperativaCD.Mantenedor_Cooperativas(0, "Coop 78", Tipo, Fed, P, 0, "C78", "", 1)
        Dim Coop = ListarCN.Cooperativas(P, Fed, 0, 0, 1).Cast(Of InstitucionOBD)().Single().Id_Institucion
        CapaDatos.SucursalCD.Mantenedor_Sucursal(0, "Suc 78", Fed, Coop, P, 0, "S78", "", 1)
        Return {Fed, Coop, ListarCN.Sucursales(P, Fed, 0, 0, 1).Cast(Of InstitucionOBD)().Single().Id_Institucion}
    End Function

    <Fact>
    Public Sub Tipo_de_institucion_en_uso_no_se_borra()
        Dim F = Abre(Of AdmTipoCooperativa)("MnuTipoCooperativa_Click")
        Dim Grilla = F.Grilla
        Pulsa(F, "BtAgregar_Click")
        Assert.Equal({"Ingrese todos los Datos requeridos"}, Pulsa(F, "BtGrabar_Click"))
        F.txtDescripcion.Text = "Tipo 78"
        Assert.Equal({"Registro Ingresado"}, Pulsa(F, "BtGrabar_Click"))
        Assert.Equal("Tipo 78", Grilla.get_TextMatrix(1, 1))
        Instituciones(CInt(Grilla.get_TextMatrix(1, 0)))
        ' A click on the row edits it.
        Clic(Grilla, 1, 1)
        F.txtDescripcion.Text = "Tipo 78b"
        Pulsa(F, "BtGrabar_Click")

        Clic(Grilla, 1, 1)
        Dim Negativa = Pulsa(F, "BtEliminar_Click")
        Assert.Equal("El Tipo de Institución esta Relacionado con  1 Institucion(es). Debe cambiar el 'Tipo de Institución' a la(s) Institucion(es) correspondientes", Negativa(1))
        Assert.Equal("Tipo 78b", Grilla.get_TextMatrix(1, 1))
        Sql("DELETE FROM Institucion WHERE Id_Pais = 78")
        Assert.Equal({"¿Esta Seguro de Borrar este registro?", "Registro Eliminado"}, Pulsa(F, "BtEliminar_Click"))
        Assert.Equal("", Grilla.get_TextMatrix(1, 1))
    End Sub

    ' The "Permitir Visto Bueno" box goes to the grid as Si/No and comes back from it on a click.
    <Fact>
    Public Sub Federacion_con_visto_bueno()
        Dim F = Abre(Of AdmFederacion)("MnuFederacion_Click")
        Dim Grilla = F.Grilla
        Pulsa(F, "BtAgregar_Click")
        F.txtDescripcion.Text = "Fed 78"
        Pulsa(F, "BtGrabar_Click")
        Assert.Equal("Fed 78/Si", Grilla.get_TextMatrix(1, 1) & "/" & Grilla.get_TextMatrix(1, 2))
        Clic(Grilla, 1, 1)
        Assert.True(F.ChkBloqueo.Checked)
        Pulsa(F, "BtEditar_Click")
        F.ChkBloqueo.Checked = False
        Pulsa(F, "BtGrabar_Click")
        Assert.Equal("Fed 78/No", Grilla.get_TextMatrix(1, 1) & "/" & Grilla.get_TextMatrix(1, 2))
        Clic(Grilla, 1, 1)
        Assert.Equal({"¿Esta Seguro de Borrar esta Federación?", "Registro Eliminado"}, Pulsa(F, "BtEliminar_Click"))
        Assert.Empty(ListarCN.Federacion(P))
    End Sub

    ' A code typed under a type node gets the type's letter, and the account hangs from that node,
    ' even when an answer is clicked in the answers screen meanwhile.
    <Fact>
    Public Sub Cuentas_por_tipo()
        Globales.GId_Plantilla = T
        AgregarCN.Respuesta(91, "Si", T, P)
        Dim F = Abre(Of AdmCuentas)("MnuCuentas_Click")
        Dim Pasivo = F.Arbol.Nodes("Pasivo")
        Pulsa(F, "Arbol_NodeClick", Clic(Pasivo))
        Pulsa(F, "BtAgregar_Click")
        Dim R = Abre(Of AdmRespuestas)("MnuRespuestas_Click")
        Pulsa(R, "Arbol_NodeClick", Clic(R.Arbol.Nodes(0).Nodes(0)))
        F.txtCodigo.Text = "101"
        Assert.Equal({"Debe ingresar una descripción"}, Pulsa(F, "BtGrabar_Click"))
        F.txtDescripcion.Text = "Obligaciones"
        Assert.Equal({"Cuenta Grabada"}, Pulsa(F, "BtGrabar_Click"))
        Pasivo = F.Arbol.Nodes("Pasivo")
        Assert.Equal("P101 - Obligaciones", Pasivo.Nodes(0).Text)

        Pulsa(F, "Arbol_NodeClick", Clic(Pasivo.Nodes(0)))
        F.Arbol.SelectedNode = Pasivo.Nodes(0)
        Pulsa(F, "BtEditar_Click")
        F.txtDescripcion.Text = "Deudas"
        Pulsa(F, "BtGrabar_Click")
        Assert.Equal({"P101/Deudas/2"}, ListarCN.Cuentas(T, P).Cast(Of CuentaOBD)().Select(Function(x) x.Id_Cuenta & "/" & x.Descripcion & "/" & x.Tipo))
        Assert.Equal({"¿Desea eliminar la cuenta P101 - Deudas?", "Cuenta Eliminada"}, Pulsa(F, "BtEliminar_Click"))
        Assert.Empty(F.Arbol.Nodes("Pasivo").Nodes)
    End Sub

    ' Only digits go into the code; a code without a description is not saved.
    <Fact>
    Public Sub Respuestas()
        Globales.GId_Plantilla = T
        Dim F = Abre(Of AdmRespuestas)("MnuRespuestas_Click")
        Dim Raiz = Function() F.Arbol.Nodes(0)
        Pulsa(F, "BtAgregar_Click")
        Dim Tecla As New KeyPressEventArgs("x"c)
        Pulsa(F, "txtCodigo_KeyPress", Tecla)
        Assert.True(Tecla.Handled)
        F.txtCodigo.Text = "7"
        Assert.Empty(Pulsa(F, "BtGrabar_Click"))
        F.txtDescripcion.Text = "Si"
        Assert.Equal({"Respuesta Grabada"}, Pulsa(F, "BtGrabar_Click"))
        Assert.Equal("7 - Si", Raiz().Nodes(0).Text)

        Pulsa(F, "Arbol_NodeClick", Clic(Raiz().Nodes(0)))
        Pulsa(F, "BtEditar_Click")
        F.txtDescripcion.Text = "No"
        Pulsa(F, "BtGrabar_Click")
        Assert.Equal("7 - No", Raiz().Nodes(0).Text)
        Pulsa(F, "Arbol_NodeClick", Clic(Raiz().Nodes(0)))
        Assert.Equal({"¿Desea eliminar la respuesta 7 - No?", "Respuesta Eliminada"}, Pulsa(F, "BtEliminar_Click"))
        Assert.Empty(Raiz().Nodes)
    End Sub

    ' The account chosen in the combo is listed; a click on it in the grid lets it be removed.
    <Fact>
    Public Sub Resultado_del_ejercicio()
        Globales.GId_Plantilla = T
        AgregarCN.Cuenta("P201", "Utilidad", 2, T, P)
        Dim F = Abre(Of AdmResultadoEjercicio)("MnuResultadoEjercicio_Click")
        Dim Grilla = F.Grilla
        Assert.Equal({"Debe seleccionar una cuenta"}, Pulsa(F, "BtGrabar_Click"))
        F.cmbResultadoEjercicio.SelectedIndex = 1
        Assert.Equal({"Registro Ingresado"}, Pulsa(F, "BtGrabar_Click"))
        Assert.Equal("P201", Grilla.get_TextMatrix(1, 0))
        Clic(Grilla, 1, 0)
        Assert.Equal({"Registro Eliminado"}, Pulsa(F, "BtEliminar_Click"))
        Assert.Empty(ListarCN.Parametro(T, P))
    End Sub

    ' The five buttons are written together and read back by position.
    <Fact>
    Public Sub Botones_de_ayuda()
        Dim F = Abre(Of AdmAyuda)("MnuAyudas_Click")
        F.txtDescripcion_1.Text = " Manual "
        F.txtUrl_1.Text = "http://ayuda/manual"
        F.ChkActivado_1.Checked = True
        Assert.Equal({"Registros grabados"}, Pulsa(F, "BtGrabar_Click"))
        F.Close()
        F = Abre(Of AdmAyuda)("MnuAyudas_Click")
        Assert.Equal("Manual/http://ayuda/manual/True/False", F.txtDescripcion_1.Text & "/" & F.txtUrl_1.Text & "/" &
                     F.ChkActivado_1.Checked & "/" & F.ChkActivado_0.Checked)
        ' Another save rewrites the rows in place.
        F.txtDescripcion_1.Text = "C:\Manual 'B'"
        Pulsa(F, "BtGrabar_Click")
        Assert.Equal({"C:\Manual 'B'"}, ListarCN.Listar_Ayuda_Visibles(P).Cast(Of AyudaOBD)().Select(Function(x) x.Descripcion))
    End Sub

    ' A session of an earlier day is over; today's is listed and unlocked.
    <Fact>
    Public Sub Usuarios_conectados_y_desbloqueo()
        Sql("INSERT INTO Sesion_Usuario (Id_Pais, Id_Usuario, NombreComputador, Mac, Fecha) VALUES (78, 7801, 'pc1', 'm1', NOW()), (78, 7802, 'pc2', 'm2', NOW() - INTERVAL 2 DAY)")
        Dim F = Abre(Of AdmSesionUsuario)("MnuSesiones_Click")
        Dim Grilla = F.Grilla
        Assert.Equal({"Debe seleccionar un registro"}, Pulsa(F, "BtDesbloquear_Click"))
        Grilla.Row = 1
        Grilla.Col = 2
        Assert.Equal("1/adm78", Grilla.MaxRows & "/" & Grilla.Text)
        Pulsa(F, "Grilla_ClickEvent", New AxFPSpread._DSpreadEvents_ClickEvent(2, 1))
        Assert.Equal({"Usuario Desbloqueado"}, Pulsa(F, "BtDesbloquear_Click"))
        Pulsa(F, "BtRefrescar_Click")
        Assert.Equal(0, Grilla.MaxRows)
    End Sub

    ' Users come grouped by their type, institutions as federation > cooperative > branch; the
    ' ticked ones are the message's addressees, ticked again when the message is picked.
    <Fact>
    Public Sub Mensajes_a_usuarios_e_instituciones()
        Dim Inst = Instituciones()
        Dim F = Abre(Of AdmMensaje)("MnuMensajes_Click")
        Dim Arbol As TreeView = F.Arbol
        Pulsa(F, "BtAgregar_Click")
        Assert.Equal({"Administrador:Ana - adm78", "Usuario:Beto - usu78"}, Arbol.Nodes.Cast(Of TreeNode)().Select(Function(x) x.Text & ":" & x.Nodes(0).Text))
        F.txtDescripcion.Text = "Aviso"
        F.txtTexto.Text = "Cierre de mes"
        Assert.Equal({"Debe seleccionar por lo menos un item del árbol"}, Pulsa(F, "BtGrabar_Click"))
        Arbol.Nodes.Find("@7802", True)(0).Checked = True
        Assert.Equal({"Mensaje Grabado"}, Pulsa(F, "BtGrabar_Click"))

        Clic(F.Grilla, 1, 2)
        Assert.Equal("Aviso/False/True", F.txtDescripcion.Text & "/" & Arbol.Nodes.Find("@7801", True)(0).Checked & "/" & Arbol.Nodes.Find("@7802", True)(0).Checked)
        Pulsa(F, "BtEditar_Click")
        ' A click on the type combo with no other type picked keeps the ticks.
        Arbol.Nodes.Find("@7801", True)(0).Checked = True
        GetType(ComboBox).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(F.cmbTipo, {EventArgs.Empty})
        Assert.True(Arbol.Nodes.Find("@7801", True)(0).Checked)
        F.cmbTipo.SelectedIndex = 1
        Dim Fed = Arbol.Nodes(0)
        Assert.Equal("Fed 78>Coop 78>Suc 78", Fed.Text & ">" & Fed.Nodes(0).Text & ">" & Fed.Nodes(0).Nodes(0).Text)
        Fed.Nodes(0).Checked = True
        Assert.Equal({"Mensaje Grabado"}, Pulsa(F, "BtGrabar_Click"))
        Clic(F.Grilla, 1, 2)
        Assert.Equal("False/True/False", Arbol.Nodes(0).Checked & "/" & Arbol.Nodes(0).Nodes(0).Checked & "/" & Arbol.Nodes(0).Nodes(0).Nodes(0).Checked)
        Assert.Equal({Inst(1)}, ListarCN.Listado_Mensajes_Instituciones(P, CInt(F.txtCodigo.Text)).Cast(Of InstitucionOBD)().Where(Function(x) x.Permitido = 1).Select(Function(x) x.Id_Institucion))
    End Sub

    ' Bookmarks of the template filled from two evaluations into a copy of a Word template: a
    ' number, and the message that the rise from the second evaluation to the first picks.
    <Fact>
    Public Sub Marcadores_e_informe_de_Word()
        Dim Fed = Instituciones()(0)
        AgregarCN.Cuenta("A100", "Caja", 1, T, P)
        Evaluacion(P, T, Fed, U, "2025-12-31", 1000)
        Evaluacion(P, T, Fed, U, "2026-03-31", 1200)
        AgregarCN.Marcador("Caja", "Caja del mes", "", "", "", "A100", 2, U, T, P)
        AgregarCN.Marcador("Tendencia", "Caja sube o baja", "Sube", "Igual", "Baja", "A100", 2, U, T, P)
        AgregarCN.Marcador("Viejo", "Sin uso", "", "", "", "A100", 2, U, T, P)
        Dim Adm = Abre(Of AdmMarcadores)("MnuMarcadores_Click")
        Dim Arbol As TreeView = Adm.Arbol
        Assert.Equal({"Caja - Caja del mes", "Tendencia - Caja sube o baja", "Viejo - Sin uso"}, Arbol.Nodes(0).Nodes.Cast(Of TreeNode)().Select(Function(x) x.Text))
        Arbol.SelectedNode = Arbol.Nodes(0).Nodes(2)
        Assert.Equal({"¿Desea eliminar el Marcador?", "Marcador ha sido Eliminado"}, Pulsa(Adm, "BtEliminar_Click"))
        Assert.Equal(2, Arbol.Nodes(0).Nodes.Count)

        Dim Base = Path.Combine(Path.GetTempPath(), "marcadores78.docx")
        Dim Salida = Path.Combine(Path.GetTempPath(), "informe78.docx")
        File.Delete(Base)
        File.Delete(Salida)
        Using Zip = ZipFile.Open(Base, ZipArchiveMode.Create), Escritor As New StreamWriter(Zip.CreateEntry("word/document.xml").Open())
            Escritor.Write("<w:document xmlns:w=""http://schemas.openxmlformats.org/wordprocessingml/2006/main""><w:body>" &
                "<w:p><w:r><w:t>Caja: </w:t></w:r><w:bookmarkStart w:id=""0"" w:name=""Caja""/><w:bookmarkEnd w:id=""0""/></w:p>" &
                "<w:p><w:r><w:t>Tendencia: </w:t></w:r><w:bookmarkStart w:id=""1"" w:name=""Tendencia""/><w:r><w:t>?</w:t></w:r><w:bookmarkEnd w:id=""1""/></w:p>" &
                "</w:body></w:document>")
        End Using

        Dim F = Abre(Of FrmInforme_Marcadores)("MnuInformeMarcadores_Click")
        F.TxtInstitucion.Text = "Fed 78"
        F.TxtInstitucion.Tag = CStr(Fed)
        Pulsa(F, "cmbPlantilla_SelectedIndexChanged")
        Dim Fechas As CheckedListBox = F._ListFecha_0, Comparar As CheckedListBox = F._ListFecha_1
        Assert.Equal({"Marzo 2026", "Diciembre 2025"}, Fechas.Items.Cast(Of String)())
        Assert.Equal({"Debe selecionar una evaluación"}, Pulsa(F, "BtAceptar_Click"))
        Fechas.SetItemChecked(0, True)
        Comparar.SetItemChecked(1, True)
        Assert.Equal({"Debe seleccionar el archivo base para el informe automatico", "Debe seleccionar un destino para el nuevo archivo", "Informe Generado"},
                     Pulsa(F, "BtAceptar_Click", Dialogos:={Archivo(Base), Archivo(Salida)}))
        Assert.Equal({"Caja: " & Format(1200, "#,###,##0.00"), "Tendencia: Sube"}, File.ReadAllLines(Salida))
    End Sub

    ' A formula naming a code that the report doesn't hold is refused by the formula engine; a
    ' valid one is kept upper-cased.
    <Fact>
    Public Sub Informe_de_calificacion_valida_la_formula()
        Sql("INSERT INTO Indicador (Id_Pais, Id_Plantilla, Id_Indicador, Descripcion, Nivel1) VALUES (78, @0, 'IC1', 'Liquidez', 1)", T)
        Dim F = Abre(Of AdmInformeCalificacion)("MnuInformeCalificacion_Click")
        Pulsa(F, "BtAgregar_Click", Dialogos:={Elige("IC1")})
        Assert.Equal("IC1", F.BtIndicador.Text)
        F.txtPorcentaje.Text = "25"
        F.txtFormula.Text = "IC1 * 2 + IC9"
        Dim Negativa = Pulsa(F, "BtGrabar_Click")
        Assert.Contains("IC9", Assert.Single(Negativa))
        Assert.Empty(ListarCN.Ponderacion_Calificacion(T, P))

        F.txtFormula.Text = "iif(IC1 > 1, 100, 50)"
        Assert.Equal({"Indicador Ingresado"}, Pulsa(F, "BtGrabar_Click"))
        Dim Fila = ListarCN.Ponderacion_Calificacion(T, P).Cast(Of Ponderacion_CalificacionOBD)().Single()
        Assert.Equal("IC1/IIF(IC1 > 1, 100, 50)/25", Fila.Id_Indicador & "/" & Fila.Formula & "/" & Fila.Porcentaje)
        Pulsa(F, "Grilla_DblClick", New AxFPSpread._DSpreadEvents_DblClickEvent(1, 1))
        Assert.Equal("IC1/IIF(IC1 > 1, 100, 50)", F.BtIndicador.Text & "/" & F.txtFormula.Text)

        ' A decimal percentage, on a machine that writes decimals with a comma.
        Dim Cultura = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("es-CL")
        F.txtPorcentaje.Text = "12,5"
        Try
            Assert.Equal({"Indicador Ingresado"}, Pulsa(F, "BtGrabar_Click"))
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = Cultura
        End Try
        Assert.Equal(12.5, ListarCN.Ponderacion_Calificacion(T, P).Cast(Of Ponderacion_CalificacionOBD)().Single().Porcentaje)
    End Sub

    ' A report header, then its lines in the detail screen: a group line, and a data line that
    ' needs its code.
    <Fact>
    Public Sub Informe_dinamico_y_sus_lineas()
        AgregarCN.Cuenta("A100", "Caja", 1, T, P)
        Dim F = Abre(Of AdmInforme_Dinamico)("MnuInformesDinamicos_Click")
        Pulsa(F, "BtAgregar_Click")
        Assert.Equal({"Debe ingresar una descripción"}, Pulsa(F, "BtGrabar_Click"))
        F.txtDescripcion.Text = "Resumen 78"
        F.ChkEstado.Checked = True
        Assert.Equal({"Se ha grabado el datos"}, Pulsa(F, "BtGrabar_Click"))
        Dim Grilla = F.Grilla
        Assert.Equal("Resumen 78/Activo", Grilla.get_TextMatrix(1, 1) & "/" & Grilla.get_TextMatrix(1, 2))

        Dim Lineas As New List(Of String)
        Dim Negativa, Sin_Registro As List(Of String)
        Pulsa(F, "BtDetalle_Click", Dialogos:={
            Sub(D As AdmDetalle_Informe_Dinamico)
                D.CmbInforme.SelectedIndex = 1
                Pulsa(D, "BtAgregar_Click")
                D.txtTitulo.Text = "Activos"
                Pulsa(D, "BtGrabar_Click")
                Pulsa(D, "BtAgregar_Click")
                D.CmbTipo.SelectedIndex = 1
                D.txtTitulo.Text = "Caja"
                Sin_Registro = Pulsa(D, "BtEliminar_Click")
                Negativa = Pulsa(D, "BtGrabar_Click")
                Pulsa(D, "_OptMarcador_2_Click", Dialogos:={Elige("A100")})
                Pulsa(D, "BtGrabar_Click")
                Dim Detalle = D.Grilla
                For Fila = 1 To Detalle.Rows - 1
                    Lineas.Add(Detalle.get_TextMatrix(Fila, 2) & "/" & Detalle.get_TextMatrix(Fila, 4) & "/" & Hoja(Detalle)(2, Fila).Style.BackColor.R)
                Next
                D.Close()
            End Sub})
        Assert.Equal({"Debe seleccionar un tipo de dato"}, Negativa)
        Assert.Equal({"Debe seleccionar un registro"}, Sin_Registro)
        Assert.Equal({"Activos//192", "Caja/A100/0"}, Lineas)
    End Sub

    ' Single pick: the tree of the user's institutions and the one clicked. Restriction mode: all
    ' of them with check boxes, the user's allowed ones ticked, the ticked ones handed back.
    <Fact>
    Public Sub Eleccion_de_institucion_y_restricciones()
        Dim Inst = Instituciones()
        Dim Arbol = ""
        Haz(Sub() Formas.FrmInstituciones.ShowDialog(),
            Sub(D As FrmInstituciones)
                Dim Fed = D.Arbol.Nodes(0)
                Arbol = Fed.Text & ">" & Fed.Nodes(0).Text & ">" & Fed.Nodes(0).Nodes(0).Text
                Pulsa(D, "Arbol_NodeMouseClick", Clic(Fed.Nodes(0)))
                Pulsa(D, "BtAceptar_Click")
            End Sub)
        Assert.Equal("Fed 78>Coop 78>Suc 78", Arbol)
        Assert.Equal(Inst(1) & "/Coop 78", Globales.gstrCodigo_Seleccionado & "/" & Globales.gstrTexto_Seleccionado)
        ' Closed from its window after a click: nothing is chosen.
        Haz(Sub() Formas.FrmInstituciones.ShowDialog(),
            Sub(D As FrmInstituciones)
                Pulsa(D, "Arbol_NodeMouseClick", Clic(D.Arbol.Nodes(0).Nodes(0)))
                D.Close()
            End Sub)
        Assert.Equal("", Globales.gstrCodigo_Seleccionado)

        Formas.FrmInstituciones.Dispose()
        Sql("INSERT INTO Restriccion_Usuario (Id_Pais, Id_Usuario, Id_Institucion) VALUES (78, 7802, @0)", Inst(1))
        Dim Restricciones = Formas.FrmInstituciones
        Restricciones.Tipo_Listado = 1
        Restricciones.AuxId_Usuario = 7802
        Haz(Sub() Restricciones.ShowDialog(),
            Sub(D As FrmInstituciones)
                Dim Fed = D.Arbol.Nodes(0)
                Arbol = Fed.Checked & "/" & Fed.Nodes(0).Checked & "/" & Fed.Nodes(0).Nodes(0).Checked
                Fed.Nodes(0).Nodes(0).Checked = True
                Pulsa(D, "BtAceptar_Click")
            End Sub)
        Assert.Equal("False/True/False", Arbol)
        Assert.Equal(Inst(1) & "," & Inst(2) & ",", Globales.gstrCodigo_Seleccionado)
    End Sub

    ' The about screen shows the user's country; the update notice links to the new version.
    <Fact>
    Public Sub Acerca_de_y_aviso_de_actualizacion()
        Globales.GPais = "País 78"
        Globales.GUrl = "http://localhost/nueva"
        Dim Pais = ""
        Pulsa(Menu, "MnuAcercaDe_Click", Dialogos:={Sub(D As Inicio)
                                                       Pais = D.NombrePais.Text
                                                       Pulsa(D, "BtAceptar_Click")
                                                   End Sub})
        Assert.Equal("País 78", Pais)
        Dim Aviso = Formas.FrmActualizador
        Aviso.Show()
        Assert.Equal("http://localhost/nueva", Aviso.ToolTip1.GetToolTip(Aviso.LinkLabel))
        Aviso.Close()
    End Sub
End Class
