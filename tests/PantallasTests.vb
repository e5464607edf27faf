' The administration screens of the program (001_AlertaTemprana), the Word report, the institution
' picker and the about and update notices, each opened from Menu_Principal as a user opens it, with
' the same default instances and globals (Friend, so reached by reflection): what the user types is
' set on the form's controls, each button's handler is invoked, every MsgBox is answered Yes with
' its text kept, and the dialogs that open are worked as a user works them. Against MariaDB behind
' the SQL Server stand-in; all rows go to country 78.

Public Class PantallasTests
    Implements IDisposable

    Const P As Integer = 78
    Const U As Integer = 7801
    Const Todo As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Static
    Private Shared ReadOnly Programa As Assembly = GetType(Menu_Principal).Assembly
    Private ReadOnly T As Integer
    Private ReadOnly Menu As Menu_Principal

    Public Sub New()
        CapaDatos.Conexion.Datos_Conexion("alerta", "alerta", "127.0.0.1,1433", "AlertaTemprana", 1)
        Limpia()
        CapaDatos.PlantillaCD.Mantenedor_Plantilla(0, "Plant 78", 1, P, 1, 1, 1)
        T = ListarCN.Plantilla(P).Cast(Of PlantillaOBD)().Single().Id_Plantilla
        Sql("INSERT INTO Usuario (Id_Usuario, Id_Pais, Login, Nombre, Id_Tipo_Usuario, Id_Tipo_Plantilla, Id_Plantilla, Estado) VALUES " &
            "(7801, 78, 'adm78', 'Ana', 1, 1, " & T & ", 1), (7802, 78, 'usu78', 'Beto', 2, 1, " & T & ", 1)")
        Pon("GId_Pais", P)
        Pon("GId_Usuario", U)
        Pon("GId_Plantilla", 0)
        Pon("GVisualizarAdministracion", 0)
        Menu = Forma(Of Menu_Principal)()
        Menu.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Menu.Close()
        Limpia()
    End Sub

    Private Shared Sub Sql(ByVal Sentencia As String)
        EjecutarSentenciaCN.EjecutarSentencia(Sentencia)
    End Sub

    Private Shared Sub Limpia()
        Sql("DELETE FROM Detalle_Informe_Dinamico WHERE Id_Informe_Dinamico IN (SELECT Id_Informe_Dinamico FROM Informe_Dinamico WHERE Id_Pais = 78)")
        Sql("DELETE FROM Detalle_Evaluacion_Cuenta WHERE Id_Evaluacion IN (SELECT Id_Evaluacion FROM Evaluacion WHERE Id_Pais = 78)")
        For Each Tabla In {"Tipo_Cooperativa", "Institucion", "Cuenta", "Respuesta", "Parametro", "Ayuda", "Sesion_Usuario", "Detalle_Mensaje",
                           "Mensaje", "Marcador", "Evaluacion", "Ponderacion_Calificacion", "Indicador", "Informe_Dinamico",
                           "Restriccion_Usuario", "Usuario", "Plantilla"}
            Sql("DELETE FROM " & Tabla & " WHERE Id_Pais = 78")
        Next
    End Sub

    ' The default instance (My.Forms) that the program's own code reaches by the form's name.
    Private Shared Function Forma(Of F As Form)() As F
        Dim Formas = Programa.GetType("AlertaTemprana.My.MyProject").GetProperty("Forms", Todo).GetValue(Nothing)
        Return CType(Formas.GetType().GetProperty(GetType(F).Name, Todo).GetValue(Formas), F)
    End Function

    ' A control or component of the form, by the name the designer gives it.
    Private Shared Function C(ByVal Formulario As Form, ByVal Nombre As String) As Object
        Dim Propiedad = Formulario.GetType().GetProperty(Nombre, Todo)
        Return If(Propiedad IsNot Nothing, Propiedad.GetValue(Formulario), Formulario.GetType().GetField(Nombre, Todo).GetValue(Formulario))
    End Function

    ' The screen that a menu option opens.
    Private Function Abre(Of F As Form)(ByVal Opcion As String) As F
        Pulsa(Menu, Opcion)
        Return Forma(Of F)()
    End Function

    ' Runs a handler of the form (with Argumento as its event data) and returns the texts of the
    ' message boxes shown meanwhile, each answered Yes. The dialogs that open meanwhile are handed,
    ' in order once they are loaded and shown, to Dialogos, which work them and close them.
    Private Shared Function Pulsa(ByVal Formulario As Form, ByVal Handler As String, Optional ByVal Argumento As Object = Nothing,
                                  Optional ByVal Dialogos As Action(Of Form)() = Nothing) As List(Of String)
        Return Haz(Sub() Formulario.GetType().GetMethod(Handler, Todo).Invoke(Formulario, {Formulario, If(Argumento, EventArgs.Empty)}), Dialogos)
    End Function

    Private Shared ReadOnly Mensajes As New List(Of String)
    Private Shared ReadOnly Vistos As New HashSet(Of Form)
    Private Shared Function Haz(ByVal Accion As Action, Optional ByVal Dialogos As Action(Of Form)() = Nothing) As List(Of String)
        Dim Desde = Mensajes.Count
        Dim Fallo As Exception = Nothing
        Dim Cola As New Queue(Of Action(Of Form))(If(Dialogos, {}))
        Using Reloj As New Timer With {.Interval = 50}
            AddHandler Reloj.Tick,
                Sub()
                    Vistos.RemoveWhere(Function(x) Not x.Visible)
                    For Each Abierta In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible AndAlso x.Modal AndAlso Not Vistos.Contains(x)).ToList()
                        If Abierta.GetType().Name = "MessageBoxForm" Then
                            Vistos.Add(Abierta)
                            Mensajes.Add(CStr(Abierta.GetType().GetField("msgbox_text", Todo).GetValue(Abierta)))
                            Abierta.DialogResult = DialogResult.Yes
                        ElseIf Cola.Count > 0 AndAlso CBool(GetType(Form).GetField("shown_raised", Todo).GetValue(Abierta)) Then
                            Vistos.Add(Abierta)
                            Try
                                Cola.Dequeue()(Abierta)
                            Catch ex As Exception
                                Fallo = ex
                                Abierta.Close()
                            End Try
                        End If
                    Next
                End Sub
            Reloj.Start()
            Accion()
        End Using
        If Fallo IsNot Nothing Then Throw Fallo
        Return Mensajes.GetRange(Desde, Mensajes.Count - Desde)
    End Function

    Private Shared Function Lee(ByVal Nombre As String) As Object
        Return Programa.GetType("AlertaTemprana.Globales").GetField(Nombre).GetValue(Nothing)
    End Function

    Private Shared Sub Pon(ByVal Nombre As String, ByVal Valor As Object)
        Programa.GetType("AlertaTemprana.Globales").GetField(Nombre).SetValue(Nothing, Valor)
    End Sub

    ' A click on a node of a tree, as the tree hands it to NodeMouseClick.
    Private Shared Function Clic(ByVal Nodo As TreeNode) As TreeNodeMouseClickEventArgs
        Return New TreeNodeMouseClickEventArgs(Nodo, MouseButtons.Left, 1, 0, 0)
    End Function

    ' A click on a cell of an MSFlexGrid, through the grid's own mouse handling.
    Private Shared Sub Clic(ByVal Grilla As Object, ByVal Fila As Integer, ByVal Columna As Integer)
        Dim Hoja = Grilla.GetType().GetProperty("Sheet", Todo).GetValue(Grilla)
        Haz(Sub()
                Hoja.GetType().GetMethod("OnCellMouseDown", Todo).Invoke(Hoja, {New DataGridViewCellMouseEventArgs(Columna, Fila, 1, 1, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))})
                Hoja.GetType().GetMethod("OnCellClick", Todo).Invoke(Hoja, {New DataGridViewCellEventArgs(Columna, Fila)})
            End Sub)
    End Sub

    ' Picks the node of Codigo in FrmSeleccionDatos and accepts it.
    Private Shared Function Elige(ByVal Codigo As String) As Action(Of Form)
        Return Sub(Dialogo)
                   Pulsa(Dialogo, "Arbol_NodeClick", Clic(CType(C(Dialogo, "Arbol"), TreeView).Nodes.Find(Codigo, True)(0)))
                   Pulsa(Dialogo, "BtAceptar_Click")
               End Sub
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
        Dim Grilla = C(F, "Grilla")
        Pulsa(F, "BtAgregar_Click")
        Assert.Equal({"Ingrese todos los Datos requeridos"}, Pulsa(F, "BtGrabar_Click"))
        C(F, "txtDescripcion").Text = "Tipo 78"
        Assert.Equal({"Registro Ingresado"}, Pulsa(F, "BtGrabar_Click"))
        Assert.Equal("Tipo 78", Grilla.get_TextMatrix(1, 1))
        Instituciones(CInt(Grilla.get_TextMatrix(1, 0)))

        Clic(Grilla, 1, 1)
        Dim Negativa = Pulsa(F, "BtEliminar_Click")
        Assert.Equal("El Tipo de Institución esta Relacionado con  1 Institucion(es). Debe cambiar el 'Tipo de Institución' a la(s) Institucion(es) correspondientes", Negativa(1))
        Assert.Equal("Tipo 78", Grilla.get_TextMatrix(1, 1))
        Sql("DELETE FROM Institucion WHERE Id_Pais = 78")
        Assert.Equal({"¿Esta Seguro de Borrar este registro?", "Registro Eliminado"}, Pulsa(F, "BtEliminar_Click"))
        Assert.Equal("", Grilla.get_TextMatrix(1, 1))
    End Sub

    ' The "Permitir Visto Bueno" box goes to the grid as Si/No and comes back from it on a click.
    <Fact>
    Public Sub Federacion_con_visto_bueno()
        Dim F = Abre(Of AdmFederacion)("MnuFederacion_Click")
        Dim Grilla = C(F, "Grilla")
        Pulsa(F, "BtAgregar_Click")
        C(F, "txtDescripcion").Text = "Fed 78"
        Pulsa(F, "BtGrabar_Click")
        Assert.Equal("Fed 78/Si", Grilla.get_TextMatrix(1, 1) & "/" & Grilla.get_TextMatrix(1, 2))
        Clic(Grilla, 1, 1)
        Assert.True(C(F, "ChkBloqueo").Checked)
        Pulsa(F, "BtEditar_Click")
        C(F, "ChkBloqueo").Checked = False
        Pulsa(F, "BtGrabar_Click")
        Assert.Equal("Fed 78/No", Grilla.get_TextMatrix(1, 1) & "/" & Grilla.get_TextMatrix(1, 2))
        Clic(Grilla, 1, 1)
        Assert.Equal({"¿Esta Seguro de Borrar esta Federación?", "Registro Eliminado"}, Pulsa(F, "BtEliminar_Click"))
        Assert.Empty(ListarCN.Federacion(P))
    End Sub

    ' A code typed under a type node gets the type's letter, and the account hangs from that node.
    <Fact>
    Public Sub Cuentas_por_tipo()
        Pon("GId_Plantilla", T)
        Dim F = Abre(Of AdmCuentas)("MnuCuentas_Click")
        Dim Pasivo = CType(C(F, "Arbol"), TreeView).Nodes("Pasivo")
        Pulsa(F, "Arbol_NodeClick", Clic(Pasivo))
        Pulsa(F, "BtAgregar_Click")
        C(F, "txtCodigo").Text = "101"
        Assert.Equal({"Debe ingresar una descripción"}, Pulsa(F, "BtGrabar_Click"))
        C(F, "txtDescripcion").Text = "Obligaciones"
        Assert.Equal({"Cuenta Grabada"}, Pulsa(F, "BtGrabar_Click"))
        Pasivo = CType(C(F, "Arbol"), TreeView).Nodes("Pasivo")
        Assert.Equal("P101 - Obligaciones", Pasivo.Nodes(0).Text)

        Pulsa(F, "Arbol_NodeClick", Clic(Pasivo.Nodes(0)))
        CType(C(F, "Arbol"), TreeView).SelectedNode = Pasivo.Nodes(0)
        Pulsa(F, "BtEditar_Click")
        C(F, "txtDescripcion").Text = "Deudas"
        Pulsa(F, "BtGrabar_Click")
        Assert.Equal({"P101/Deudas/2"}, ListarCN.Cuentas(T, P).Cast(Of CuentaOBD)().Select(Function(x) x.Id_Cuenta & "/" & x.Descripcion & "/" & x.Tipo))
        Assert.Equal({"¿Desea eliminar la cuenta P101 - Deudas?", "Cuenta Eliminada"}, Pulsa(F, "BtEliminar_Click"))
        Assert.Empty(CType(C(F, "Arbol"), TreeView).Nodes("Pasivo").Nodes)
    End Sub

    ' Only digits go into the code; a code without a description is not saved.
    <Fact>
    Public Sub Respuestas()
        Pon("GId_Plantilla", T)
        Dim F = Abre(Of AdmRespuestas)("MnuRespuestas_Click")
        Dim Raiz = Function() CType(C(F, "Arbol"), TreeView).Nodes(0)
        Pulsa(F, "BtAgregar_Click")
        Dim Tecla As New KeyPressEventArgs("x"c)
        Pulsa(F, "txtCodigo_KeyPress", Tecla)
        Assert.True(Tecla.Handled)
        C(F, "txtCodigo").Text = "7"
        Assert.Empty(Pulsa(F, "BtGrabar_Click"))
        C(F, "txtDescripcion").Text = "Si"
        Assert.Equal({"Respuesta Grabada"}, Pulsa(F, "BtGrabar_Click"))
        Assert.Equal("7 - Si", Raiz().Nodes(0).Text)

        Pulsa(F, "Arbol_NodeClick", Clic(Raiz().Nodes(0)))
        Pulsa(F, "BtEditar_Click")
        C(F, "txtDescripcion").Text = "No"
        Pulsa(F, "BtGrabar_Click")
        Assert.Equal("7 - No", Raiz().Nodes(0).Text)
        Pulsa(F, "Arbol_NodeClick", Clic(Raiz().Nodes(0)))
        Assert.Equal({"¿Desea eliminar la respuesta 7 - No?", "Respuesta Eliminada"}, Pulsa(F, "BtEliminar_Click"))
        Assert.Empty(Raiz().Nodes)
    End Sub

    ' The account chosen in the combo is listed; a click on it in the grid lets it be removed.
    <Fact>
    Public Sub Resultado_del_ejercicio()
        Pon("GId_Plantilla", T)
        AgregarCN.Cuenta("P201", "Utilidad", 2, T, P)
        Dim F = Abre(Of AdmResultadoEjercicio)("MnuResultadoEjercicio_Click")
        Dim Grilla = C(F, "Grilla")
        Assert.Equal({"Debe seleccionar una cuenta"}, Pulsa(F, "BtGrabar_Click"))
        C(F, "cmbResultadoEjercicio").SelectedIndex = 1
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
        C(F, "txtDescripcion_1").Text = " Manual "
        C(F, "txtUrl_1").Text = "http://ayuda/manual"
        C(F, "ChkActivado_1").Checked = True
        Assert.Equal({"Registros grabados"}, Pulsa(F, "BtGrabar_Click"))
        F.Close()
        F = Abre(Of AdmAyuda)("MnuAyudas_Click")
        Assert.Equal("Manual/http://ayuda/manual/True/False", C(F, "txtDescripcion_1").Text & "/" & C(F, "txtUrl_1").Text & "/" &
                     C(F, "ChkActivado_1").Checked & "/" & C(F, "ChkActivado_0").Checked)
        Assert.Equal({"Manual"}, ListarCN.Listar_Ayuda_Visibles(P).Cast(Of AyudaOBD)().Select(Function(x) x.Descripcion))
    End Sub

    ' A session of an earlier day is over; today's is listed and unlocked.
    <Fact>
    Public Sub Usuarios_conectados_y_desbloqueo()
        Sql("INSERT INTO Sesion_Usuario (Id_Pais, Id_Usuario, NombreComputador, Mac, Fecha) VALUES (78, 7801, 'pc1', 'm1', NOW()), (78, 7802, 'pc2', 'm2', NOW() - INTERVAL 2 DAY)")
        Dim F = Abre(Of AdmSesionUsuario)("MnuSesiones_Click")
        Dim Grilla = C(F, "Grilla")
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
        Dim Arbol As TreeView = C(F, "Arbol")
        Pulsa(F, "BtAgregar_Click")
        Assert.Equal({"Administrador:Ana - adm78", "Usuario:Beto - usu78"}, Arbol.Nodes.Cast(Of TreeNode)().Select(Function(x) x.Text & ":" & x.Nodes(0).Text))
        C(F, "txtDescripcion").Text = "Aviso"
        C(F, "txtTexto").Text = "Cierre de mes"
        Assert.Equal({"Debe seleccionar por lo menos un item del árbol"}, Pulsa(F, "BtGrabar_Click"))
        Arbol.Nodes.Find("@7802", True)(0).Checked = True
        Assert.Equal({"Mensaje Grabado"}, Pulsa(F, "BtGrabar_Click"))

        Clic(C(F, "Grilla"), 1, 2)
        Assert.Equal("Aviso/False/True", C(F, "txtDescripcion").Text & "/" & Arbol.Nodes.Find("@7801", True)(0).Checked & "/" & Arbol.Nodes.Find("@7802", True)(0).Checked)
        Pulsa(F, "BtEditar_Click")
        C(F, "cmbTipo").SelectedIndex = 1
        Dim Fed = Arbol.Nodes(0)
        Assert.Equal("Fed 78>Coop 78>Suc 78", Fed.Text & ">" & Fed.Nodes(0).Text & ">" & Fed.Nodes(0).Nodes(0).Text)
        Fed.Nodes(0).Checked = True
        Assert.Equal({"Mensaje Grabado"}, Pulsa(F, "BtGrabar_Click"))
        Clic(C(F, "Grilla"), 1, 2)
        Assert.Equal("False/True/False", Arbol.Nodes(0).Checked & "/" & Arbol.Nodes(0).Nodes(0).Checked & "/" & Arbol.Nodes(0).Nodes(0).Nodes(0).Checked)
        Assert.Equal({Inst(1)}, ListarCN.Listado_Mensajes_Instituciones(P, CInt(C(F, "txtCodigo").Text)).Cast(Of InstitucionOBD)().Where(Function(x) x.Permitido = 1).Select(Function(x) x.Id_Institucion))
    End Sub

    ' Bookmarks of the template filled from two evaluations into a copy of a Word template: a
    ' number, and the message that the rise from the second evaluation to the first picks.
    <Fact>
    Public Sub Marcadores_e_informe_de_Word()
        Dim Fed = Instituciones()(0)
        AgregarCN.Cuenta("A100", "Caja", 1, T, P)
        For Each Periodo In {"2025-12-31,1000", "2026-03-31,1200"}
            Sql("INSERT INTO Evaluacion (Id_Pais, Id_Plantilla, Id_Institucion, Id_Usuario, Fecha_Contable) VALUES (78, " & T & ", " & Fed & ", 7801, '" & Periodo.Split(","c)(0) & "')")
            Sql("INSERT INTO Detalle_Evaluacion_Cuenta (Id_Evaluacion, Id_Cuenta, Valor) SELECT MAX(Id_Evaluacion), 'A100', " & Periodo.Split(","c)(1) & " FROM Evaluacion WHERE Id_Pais = 78 HAVING COUNT(*) > 0")
        Next
        AgregarCN.Marcador("Caja", "Caja del mes", "", "", "", "A100", 2, U, T, P)
        AgregarCN.Marcador("Tendencia", "Caja sube o baja", "Sube", "Igual", "Baja", "A100", 2, U, T, P)
        AgregarCN.Marcador("Viejo", "Sin uso", "", "", "", "A100", 2, U, T, P)
        Dim Adm = Abre(Of AdmMarcadores)("MnuMarcadores_Click")
        Dim Arbol As TreeView = C(Adm, "Arbol")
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
        C(F, "TxtInstitucion").Text = "Fed 78"
        C(F, "TxtInstitucion").Tag = CStr(Fed)
        Pulsa(F, "cmbPlantilla_SelectedIndexChanged")
        Dim Fechas As CheckedListBox = C(F, "_ListFecha_0"), Comparar As CheckedListBox = C(F, "_ListFecha_1")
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
        Sql("INSERT INTO Indicador (Id_Pais, Id_Plantilla, Id_Indicador, Descripcion, Nivel1) VALUES (78, " & T & ", 'IC1', 'Liquidez', 1)")
        Dim F = Abre(Of AdmInformeCalificacion)("MnuInformeCalificacion_Click")
        Pulsa(F, "BtAgregar_Click", Dialogos:={Elige("IC1")})
        Assert.Equal("IC1", C(F, "BtIndicador").Text)
        C(F, "txtPorcentaje").Text = "25"
        C(F, "txtFormula").Text = "IC1 * 2 + IC9"
        Dim Negativa = Pulsa(F, "BtGrabar_Click")
        Assert.Contains("IC9", Assert.Single(Negativa))
        Assert.Empty(ListarCN.Ponderacion_Calificacion(T, P))

        C(F, "txtFormula").Text = "iif(IC1 > 1, 100, 50)"
        Assert.Equal({"Indicador Ingresado"}, Pulsa(F, "BtGrabar_Click"))
        Dim Fila = ListarCN.Ponderacion_Calificacion(T, P).Cast(Of Ponderacion_CalificacionOBD)().Single()
        Assert.Equal("IC1/IIF(IC1 > 1, 100, 50)/25", Fila.Id_Indicador & "/" & Fila.Formula & "/" & Fila.Porcentaje)
        Pulsa(F, "Grilla_DblClick", New AxFPSpread._DSpreadEvents_DblClickEvent(1, 1))
        Assert.Equal("IC1/IIF(IC1 > 1, 100, 50)", C(F, "BtIndicador").Text & "/" & C(F, "txtFormula").Text)
    End Sub

    ' A report header, then its lines in the detail screen: a group line, and a data line that
    ' needs its code.
    <Fact>
    Public Sub Informe_dinamico_y_sus_lineas()
        AgregarCN.Cuenta("A100", "Caja", 1, T, P)
        Dim F = Abre(Of AdmInforme_Dinamico)("MnuInformesDinamicos_Click")
        Pulsa(F, "BtAgregar_Click")
        Assert.Equal({"Debe ingresar una descripción"}, Pulsa(F, "BtGrabar_Click"))
        C(F, "txtDescripcion").Text = "Resumen 78"
        C(F, "ChkEstado").Checked = True
        Assert.Equal({"Se ha grabado el datos"}, Pulsa(F, "BtGrabar_Click"))
        Dim Grilla = C(F, "Grilla")
        Assert.Equal("Resumen 78/Activo", Grilla.get_TextMatrix(1, 1) & "/" & Grilla.get_TextMatrix(1, 2))

        Dim Lineas As New List(Of String)
        Dim Negativa As List(Of String) = Nothing
        Pulsa(F, "BtDetalle_Click", Dialogos:={
            Sub(D)
                C(D, "CmbInforme").SelectedIndex = 1
                Pulsa(D, "BtAgregar_Click")
                C(D, "txtTitulo").Text = "Activos"
                Pulsa(D, "BtGrabar_Click")
                Pulsa(D, "BtAgregar_Click")
                C(D, "CmbTipo").SelectedIndex = 1
                C(D, "txtTitulo").Text = "Caja"
                Negativa = Pulsa(D, "BtGrabar_Click")
                Pulsa(D, "_OptMarcador_2_Click", Dialogos:={Elige("A100")})
                Pulsa(D, "BtGrabar_Click")
                Dim Detalle = C(D, "Grilla")
                For Fila = 1 To Detalle.Rows - 1
                    Detalle.Row = Fila
                    Detalle.Col = 2
                    Lineas.Add(Detalle.get_TextMatrix(Fila, 2) & "/" & Detalle.get_TextMatrix(Fila, 4) & "/" & Detalle.CellBackColor.R)
                Next
                D.Close()
            End Sub})
        Assert.Equal({"Debe seleccionar un tipo de dato"}, Negativa)
        Assert.Equal({"Activos//192", "Caja/A100/0"}, Lineas)
    End Sub

    ' Single pick: the tree of the user's institutions and the one clicked. Restriction mode: all
    ' of them with check boxes, the user's allowed ones ticked, the ticked ones handed back.
    <Fact>
    Public Sub Eleccion_de_institucion_y_restricciones()
        Dim Inst = Instituciones()
        Dim Arbol = ""
        Haz(Sub() Forma(Of FrmInstituciones)().ShowDialog(), {
            Sub(D)
                Dim Fed = CType(C(D, "Arbol"), TreeView).Nodes(0)
                Arbol = Fed.Text & ">" & Fed.Nodes(0).Text & ">" & Fed.Nodes(0).Nodes(0).Text
                Pulsa(D, "Arbol_NodeMouseClick", Clic(Fed.Nodes(0)))
                Pulsa(D, "BtAceptar_Click")
            End Sub})
        Assert.Equal("Fed 78>Coop 78>Suc 78", Arbol)
        Assert.Equal(Inst(1) & "/Coop 78", Lee("gstrCodigo_Seleccionado") & "/" & Lee("gstrTexto_Seleccionado"))

        Forma(Of FrmInstituciones)().Dispose()
        Sql("INSERT INTO Restriccion_Usuario (Id_Pais, Id_Usuario, Id_Institucion) VALUES (78, 7802, " & Inst(1) & ")")
        Dim Restricciones = Forma(Of FrmInstituciones)()
        Restricciones.Tipo_Listado = 1
        Restricciones.AuxId_Usuario = 7802
        Haz(Sub() Restricciones.ShowDialog(), {
            Sub(D)
                Dim Fed = CType(C(D, "Arbol"), TreeView).Nodes(0)
                Arbol = Fed.Checked & "/" & Fed.Nodes(0).Checked & "/" & Fed.Nodes(0).Nodes(0).Checked
                Fed.Nodes(0).Nodes(0).Checked = True
                Pulsa(D, "BtAceptar_Click")
            End Sub})
        Assert.Equal("False/True/False", Arbol)
        Assert.Equal(Inst(1) & "," & Inst(2) & ",", Lee("gstrCodigo_Seleccionado"))
    End Sub

    ' The about screen shows the user's country; the update notice links to the new version.
    <Fact>
    Public Sub Acerca_de_y_aviso_de_actualizacion()
        Pon("GPais", "País 78")
        Pon("GUrl", "http://localhost/nueva")
        Dim Pais = ""
        Pulsa(Menu, "MnuAcercaDe_Click", Dialogos:={Sub(D)
                                                       Pais = C(D, "NombrePais").Text
                                                       Pulsa(D, "BtAceptar_Click")
                                                   End Sub})
        Assert.Equal("País 78", Pais)
        Dim Aviso = Forma(Of FrmActualizador)()
        Aviso.Show()
        Assert.Equal("http://localhost/nueva", C(Aviso, "ToolTip1").GetToolTip(C(Aviso, "LinkLabel")))
        Aviso.Close()
    End Sub
End Class
