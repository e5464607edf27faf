' The data picker, goal entry, expectations, bookmark and template-choice forms of the program
' (001_AlertaTemprana), run as its menu runs them: the same default instances and globals (Friend,
' so reached by reflection), each button's handler invoked, and every MsgBox answered Yes with its
' text kept. Against MariaDB behind the SQL Server stand-in; all rows go to country 910.

Public Class FormulariosTests
    Implements IDisposable

    Const P As Integer = 910
    Const Todo As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Static
    Private Shared ReadOnly Programa As Assembly = GetType(Menu_Principal).Assembly
    Const U As Integer = 9101
    Private T, Inst As Integer
    Private ReadOnly Año As Integer = Today.Year

    Public Sub New()
        CapaDatos.Conexion.Datos_Conexion("alerta", "alerta", "127.0.0.1,1433", "AlertaTemprana", 1)
        Limpia()
        CapaDatos.PlantillaCD.Mantenedor_Plantilla(0, "Plant Frm", 1, P, 1, 1, 1)
        T = ListarCN.Plantilla(P).Cast(Of PlantillaOBD)().Single().Id_Plantilla
        Sql("INSERT INTO Usuario (Id_Usuario, Id_Pais, Login, Nombre, Id_Tipo_Usuario, Id_Plantilla, Estado) VALUES (9101, 910, 'frm910', 'Frm', 1, " & T & ", 1)")
        AgregarCN.Federacion(0, "Fed Frm", P, 0)
        Inst = ListarCN.Federacion(P).Cast(Of InstitucionOBD)().Single().Id_Institucion
        AgregarCN.Cuenta("A100", "Caja", 1, T, P)
        AgregarCN.Esquema(0, "Caja", "A100", 1, 0, 0, T, P, 1)
        Sql("INSERT INTO Indicador (Id_Pais, Id_Plantilla, Id_Indicador, Descripcion, Nivel1) VALUES (910, " & T & ", 'I1', 'Liquidez', 1), (910, " & T & ", 'I2', 'Solvencia', 2)")
        Pon("GId_Pais", P)
        Pon("GId_Usuario", U)
        Pon("GId_Plantilla", 0)
        Pon("GVisualizarAdministracion", 0)
        Forma(Of Menu_Principal)().Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Forma(Of Menu_Principal)().Close()
        Limpia()
    End Sub

    Private Shared Sub Sql(ByVal Sentencia As String)
        EjecutarSentenciaCN.EjecutarSentencia(Sentencia)
    End Sub

    Private Shared Sub Limpia()
        Sql("DELETE FROM Detalle_MetasMonitoreo WHERE Id_MetasMonitoreo IN (SELECT Id_MetasMonitoreo FROM MetasMonitoreo WHERE Id_Pais = 910)")
        Sql("DELETE FROM Detalle_MetasIndicador WHERE Id_MetasIndicador IN (SELECT Id_MetasIndicador FROM MetasIndicador WHERE Id_Pais = 910)")
        Sql("DELETE FROM Detalle_Evaluacion_Cuenta WHERE Id_Evaluacion IN (SELECT Id_Evaluacion FROM Evaluacion WHERE Id_Pais = 910)")
        Sql("DELETE FROM Detalle_Evaluacion_Indicador WHERE Id_Evaluacion IN (SELECT Id_Evaluacion FROM Evaluacion WHERE Id_Pais = 910)")
        For Each Tabla In {"Evaluacion", "MetasMonitoreo", "MetasIndicador", "Expectativa", "Marcador", "Esquema", "Esquema_MetasIndicador",
                           "Indicador", "Cuenta", "Institucion", "Usuario", "Plantilla"}
            Sql("DELETE FROM " & Tabla & " WHERE Id_Pais = 910")
        Next
    End Sub

    ' An evaluation of the institution at the month's end, with account A100 and indicator I1.
    Private Sub Evaluacion(ByVal Fecha As String, ByVal Cuenta As Double, ByVal Indicador As Double)
        Sql("INSERT INTO Evaluacion (Id_Pais, Id_Plantilla, Id_Institucion, Id_Usuario, Fecha_Contable) VALUES (910, " & T & ", " & Inst & ", " & U & ", '" & Fecha & "')")
        Sql("INSERT INTO Detalle_Evaluacion_Cuenta (Id_Evaluacion, Id_Cuenta, Valor) SELECT MAX(Id_Evaluacion), 'A100', " & Cuenta & " FROM Evaluacion WHERE Id_Pais = 910 HAVING COUNT(*) > 0")
        Sql("INSERT INTO Detalle_Evaluacion_Indicador (Id_Evaluacion, Id_Indicador, Valor, TextoSemaforo, EstadoSemaforo) SELECT MAX(Id_Evaluacion), 'I1', " & Indicador & ", 'Bueno', 4 FROM Evaluacion WHERE Id_Pais = 910 HAVING COUNT(*) > 0")
    End Sub

    Private Shared Sub Pon(ByVal Nombre As String, ByVal Valor As Object)
        Programa.GetType("AlertaTemprana.Globales").GetField(Nombre).SetValue(Nothing, Valor)
    End Sub

    Private Shared Function Lee(ByVal Nombre As String) As Object
        Return Programa.GetType("AlertaTemprana.Globales").GetField(Nombre).GetValue(Nothing)
    End Function

    ' The default instance (My.Forms) that the program's own code reaches by the form's name.
    Private Shared Function Forma(Of F As Form)() As F
        Dim Formas = Programa.GetType("AlertaTemprana.My.MyProject").GetProperty("Forms", Todo).GetValue(Nothing)
        Return CType(Formas.GetType().GetProperty(GetType(F).Name, Todo).GetValue(Formas), F)
    End Function

    Private Shared Function Miembro(ByVal Objeto As Object, ByVal Nombre As String) As Object
        Return Objeto.GetType().GetProperty(Nombre, Todo).GetValue(Objeto)
    End Function

    ' Runs a handler of the form and returns the texts of the message boxes shown meanwhile, each
    ' answered Yes. Dialogo, when given, acts on the first other modal form that opens.
    Private Shared ReadOnly Mensajes As New List(Of String)
    Private Shared Function Pulsa(ByVal Formulario As Form, ByVal Handler As String, Optional ByVal Dialogo As Action(Of Form) = Nothing,
                                  Optional ByVal Argumento As EventArgs = Nothing, Optional ByVal Remitente As Object = Nothing) As List(Of String)
        Dim Desde = Mensajes.Count
        Dim Fallo As Exception = Nothing
        Using Reloj As New Timer With {.Interval = 50}
            AddHandler Reloj.Tick,
                Sub()
                    For Each Abierta In Application.OpenForms.Cast(Of Form)().Where(Function(x) Not x.InvokeRequired AndAlso x.Visible).ToList()
                        If Abierta.GetType().Name = "MessageBoxForm" Then
                            Mensajes.Add(Abierta.GetType().GetField("msgbox_text", Todo).GetValue(Abierta))
                            Abierta.DialogResult = DialogResult.Yes
                        ElseIf Dialogo IsNot Nothing AndAlso Abierta.Modal AndAlso Abierta IsNot Formulario Then
                            Dim Accion = Dialogo
                            Dialogo = Nothing
                            Try
                                Accion(Abierta)
                            Catch ex As Exception
                                Fallo = ex
                                Abierta.Close()
                            End Try
                        End If
                    Next
                End Sub
            Reloj.Start()
            Formulario.GetType().GetMethod(Handler, Todo).Invoke(Formulario, {If(Remitente, Formulario), If(Argumento, EventArgs.Empty)})
        End Using
        If Fallo IsNot Nothing Then Throw Fallo
        Return Mensajes.GetRange(Desde, Mensajes.Count - Desde)
    End Function

    ' Picks the node of Codigo in FrmSeleccionDatos and accepts it, as a click and Aceptar do.
    Private Shared Function Elige(ByVal Codigo As String) As Action(Of Form)
        Return Sub(Dialogo)
                   Dim Arbol = CType(Dialogo, FrmSeleccionDatos).Arbol
                   Pulsa(Dialogo, "Arbol_NodeClick", Argumento:=New TreeNodeMouseClickEventArgs(Arbol.Nodes.Find(Codigo, True)(0), MouseButtons.Left, 1, 0, 0))
                   Pulsa(Dialogo, "BtAceptar_Click")
               End Sub
    End Function

    <Fact>
    Public Sub Seleccion_de_datos_en_esquema_e_informe_dinamico()
        ' An indicator of the template chosen in the scheme screen, not of GId_Plantilla, is saved.
        Dim Esquema = Forma(Of AdmEsquema_MonitoreoIndicador)()
        Esquema.Show()
        Assert.Equal({"Se ha grabado el dato"}, Pulsa(Esquema, "BtAgregar_Click", Elige("I1")))
        ' Leaving the picker clears a code left by an earlier choice, so nothing more is saved.
        Pon("gstrCodigo_Seleccionado", "I2")
        Assert.Empty(Pulsa(Esquema, "BtAgregar_Click", Sub(Dialogo) Pulsa(Dialogo, "BtSalir_Click")))
        Assert.Equal({"I1"}, ListarCN.Esquema_MetasIndicador(T, P).Cast(Of IndicadorOBD)().Select(Function(x) x.Id_Indicador))
        Assert.Equal("", Lee("gstrCodigo_Seleccionado"))

        ' An account, from the accounts list, into a line of a dynamic report.
        Dim Informe = Forma(Of AdmDetalle_Informe_Dinamico)()
        Informe.Show()
        Pulsa(Informe, "_OptMarcador_2_Click", Elige("A100"))
        Assert.Equal("A100/Caja", Informe.txtItem.Text & "/" & CType(Miembro(Informe, "txtTitulo"), TextBox).Text)
        ' Aceptar with no item clicked keeps the picker open with the program's message.
        Dim Sin As List(Of String) = Nothing
        Pulsa(Informe, "_OptMarcador_3_Click",
            Sub(Dialogo)
                Sin = Pulsa(Dialogo, "BtAceptar_Click")
                Dialogo.Close()
            End Sub)
        Assert.Equal({"Debe seleccionar algun Item"}, Sin)
        Esquema.Close()
        Informe.Close()
    End Sub

    ' Datos_IngresoMetasMonitoreo hands the year, institution and template over; the goals typed
    ' for twelve months are saved and listed, and an empty month is refused.
    Private Function Metas(ByVal IndiceAño As Integer, ByVal Automatico As Boolean) As FrmIngresoMetasMonitoreo
        Dim Datos = Forma(Of Datos_IngresoMetasMonitoreo)()
        Datos.Show()
        Datos.TxtInstitucion.Text = "Fed Frm"
        Datos.TxtInstitucion.Tag = CStr(Inst)
        Datos.CmbAño.SelectedIndex = IndiceAño
        CType(Miembro(Datos, "RbAutomatico"), RadioButton).Checked = Automatico
        Assert.Empty(Pulsa(Datos, "BtAceptar_Click"))
        Return Forma(Of FrmIngresoMetasMonitoreo)()
    End Function

    <Fact>
    Public Sub Metas_de_monitoreo_manuales_y_automaticas()
        Dim Ingreso = Metas(2, False)
        Assert.Equal({"A100"}, Ingreso.Grilla.Rows.Cast(Of DataGridViewRow)().Select(Function(x) x.Cells(0).Value))
        For Mes = 1 To 11
            Ingreso.Grilla.Rows(0).Cells(Mes + 1).Value = CStr(Mes * 10)
        Next
        Assert.Equal({"Debe ingresar un número"}, Pulsa(Ingreso, "BtGrabar_Click"))
        Assert.Empty(ListarCN.MetasMonitoreo(U, P))
        Ingreso.Grilla.Rows(0).Cells(13).Value = "120,5"
        Assert.Equal({"Se ha grabado el dato"}, Pulsa(Ingreso, "BtGrabar_Click"))
        Assert.Equal({(Año + 1) & "/1/Fed Frm"}, ListarCN.MetasMonitoreo(U, P).Cast(Of MetasMonitoreoOBD)().Select(Function(x) x.Año & "/" & x.Id_Tipo_Metas & "/" & x.Descripcion_Institucion))
        Dim Valor = Function(Fecha As String) ListarCN.Listar_Detalle_MetasMonitoreo(Fecha, Inst, T, P).Cast(Of Detalle_MetasMonitoreoOBD)().Single().Valor
        Assert.Equal(60.0, Valor((Año + 1) & "0601"))
        Assert.Equal(120.5, Valor((Año + 1) & "1201"))
        Ingreso.Close()

        ' Automatic: only December is typed; January to November step from the December
        ' evaluation of the year before (1000) to it, and the grid shows them.
        Evaluacion((Año - 1) & "-12-31", 1000, 0)
        Ingreso = Metas(1, True)
        Assert.True(Ingreso.Grilla.Columns(2).ReadOnly)
        Ingreso.Grilla.Rows(0).Cells(13).Value = "2200"
        Assert.Equal({"Se ha grabado el dato"}, Pulsa(Ingreso, "BtGrabar_Click"))
        Assert.Equal({1100.0, 1600.0}, {CDbl(Ingreso.Grilla.Rows(0).Cells(2).Value), CDbl(Ingreso.Grilla.Rows(0).Cells(7).Value)})
        Assert.Equal(1600.0, Valor(Año & "0601"))
        Ingreso.Close()
    End Sub

    <Fact>
    Public Sub Metas_por_indicador()
        AgregarCN.Esquema_MetasIndicador("I1", T, P)
        Dim Datos = Forma(Of Datos_IngresoMetasIndicador)()
        Datos.Show()
        Datos.TxtInstitucion.Text = "Fed Frm"
        Datos.TxtInstitucion.Tag = CStr(Inst)
        Pulsa(Datos, "BtAceptar_Click")
        Dim Ingreso = Forma(Of FrmIngresoMetasIndicador)()
        Assert.Equal(CStr(Año), Ingreso.txtAño.Text)
        Assert.Equal({"Debe ingresar un número"}, Pulsa(Ingreso, "BtGrabar_Click"))
        For Mes = 1 To 12
            Ingreso.Grilla.Rows(0).Cells(Mes + 1).Value = CStr(Mes)
        Next
        Assert.Equal({"Se ha grabado el dato"}, Pulsa(Ingreso, "BtGrabar_Click"))
        Assert.Equal({Año & "/Fed Frm"}, ListarCN.MetasIndicador(U, P).Cast(Of MetasIndicadorOBD)().Select(Function(x) x.Año & "/" & x.Descripcion_Institucion))
        Assert.Equal({"I1=3"}, CapaDatos.Detalle_MetasIndicadorCD.Listar_Detalle_MetasIndicador(Año & "0301", Inst, T, P).Cast(Of Detalle_MetasIndicadorOBD)().Select(Function(x) x.Id_Cuenta & "=" & x.Valor))
        Ingreso.Close()
    End Sub

    <Fact>
    Public Sub Expectativas_de_dos_periodos()
        Evaluacion("2025-12-31", 1000, 7.5)
        Evaluacion("2026-03-31", 1200, 8)
        Dim Datos = Forma(Of Datos_Expectativas)()
        Datos.Show()
        Datos.TxtInstitucion.Text = "Fed Frm"
        Datos.TxtInstitucion.Tag = CStr(Inst)
        Pulsa(Datos, "cmbPlantilla_SelectedIndexChanged")
        Datos.ListFecha.SetItemChecked(0, True)
        Datos.ListFecha.SetItemChecked(1, True)
        Datos.Arbol.Nodes(0).Checked = True
        Assert.Empty(Pulsa(Datos, "BtAceptar_Click"))

        Dim Frm = Forma(Of FrmExpectativas)()
        Dim Fila = Function(Grilla As DataGridView) String.Join("/", Grilla.Rows(0).Cells.Cast(Of DataGridViewCell)().Where(Function(c) c.OwningColumn.Visible).Select(Function(c) c.Value))
        Assert.Equal({"Diciembre 2025", "Marzo 2026"}, Frm.GrillaCuentas.Columns.Cast(Of DataGridViewColumn)().Where(Function(c) c.Visible).Skip(2).Select(Function(c) c.HeaderText))
        Assert.Equal("A100/Caja/" & Format(1000, "#,##0.00") & "/" & Format(1200, "#,##0.00"), Fila(Frm.GrillaCuentas))
        Assert.Equal("I1/Liquidez/" & Format(7.5, "#,##0.00") & " Bueno/" & Format(8, "#,##0.00") & " Bueno", Fila(Frm.GrillaIndicadores))

        Frm.txtDescripcion.Text = "Crecerá"
        Assert.Equal({"Debe completar el campo Comentario"}, Pulsa(Frm, "BtGrabar_Click"))
        Frm.txtComentario.Text = "Más captaciones"
        Frm.dtpFecha.Value = New Date(2026, 6, 30)
        Assert.Equal({"Se ha grabado el dato"}, Pulsa(Frm, "BtGrabar_Click"))
        Assert.Equal("Crecerá", Frm.GrillaExpectativas.Rows(0).Cells(3).Value)
        Dim Guardada = ListarCN.Expectativas(U, P).Cast(Of ExpectativaOBD)().Single()
        Assert.Equal("Crecerá/30-06-2026/Fed Frm", Guardada.Descripcion & "/" & CDate(Guardada.Fecha_Expectativa).ToString("dd-MM-yyyy") & "/" & Guardada.Descripcion_Institucion)
        ' The periods are kept as the dates of the evaluations looked at.
        Dim Periodos As New List(Of String)
        Using Cn As New SqlConnection("Data Source=127.0.0.1,1433;Initial Catalog=AlertaTemprana;User ID=alerta;Password=alerta")
            Cn.Open()
            Using Dr = New SqlCommand("SELECT Fecha_Contable3, Fecha_Contable4 FROM Expectativa WHERE Id_Pais = 910", Cn).ExecuteReader()
                Dr.Read()
                Periodos.Add(CDate(Dr(0)).ToString("yyyy-MM-dd") & " " & CDate(Dr(1)).ToString("yyyy-MM-dd"))
            End Using
        End Using
        Assert.Equal({"2025-12-31 2026-03-31"}, Periodos)

        Assert.Equal({"¿Esta Seguro de Borrar este registro?", "Registro Eliminado"}, Pulsa(Frm, "BtEliminar_Click"))
        Assert.Empty(ListarCN.Expectativas(U, P))
        Frm.Close()
    End Sub

    <Fact>
    Public Sub Marcador_agregado_y_editado()
        Dim Adm = Forma(Of AdmMarcadores)()
        Adm.Show()
        Dim Marcador As FrmMarcadores = Nothing
        ' The dialog is filled while it is open: name, description, an indicator, a message.
        Assert.Equal({"Debe completar el campo Codigo", "Se ha grabado el dato"}, Pulsa(Adm, "BtAgregar_Click",
            Sub(Dialogo)
                Marcador = Dialogo
                Marcador.txtDescripcion.Text = "Liquidez del mes"
                Pulsa(Marcador, "BtGrabar_Click")
                Marcador.txtMarcador.Text = "MLiq"
                Pulsa(Marcador, "_OptMarcador_Click", Elige("I1"), Remitente:=Marcador._OptMarcador_1)
                Marcador.txtMsg1.Text = "Sube"
                Pulsa(Marcador, "BtGrabar_Click")
            End Sub))
        Assert.Equal("MLiq - Liquidez del mes", Adm.Arbol.Nodes(0).Nodes(0).Text)
        Adm.Arbol.SelectedNode = Adm.Arbol.Nodes(0).Nodes(0)
        Dim Leido As String = ""
        Pulsa(Adm, "BtEditar_Click",
            Sub(Dialogo)
                Marcador = Dialogo
                Leido = Marcador.txtMarcador.Enabled & "/" & Marcador._OptMarcador_1.Checked & "/" & Marcador.txtCodigo.Text
                Marcador.txtDescripcion.Text = "Liquidez"
                Pulsa(Marcador, "_OptMarcador_Click", Elige("A100"), Remitente:=Marcador._OptMarcador_2)
                Pulsa(Marcador, "BtGrabar_Click")
            End Sub)
        Assert.Equal("False/True/I1", Leido)
        Dim Guardado = ListarCN.Marcador("MLiq", T, P, U).Cast(Of MarcadorOBD)().Single()
        Assert.Equal("Liquidez/A100/2/Sube", Guardado.Descripcion & "/" & Guardado.Id_Codigo & "/" & Guardado.Id_Tipo_Marcador & "/" & Guardado.Msg1)
        Assert.Equal("Cuentas", Adm.Arbol.Nodes(0).Text)
        Adm.Close()
    End Sub

    <Fact>
    Public Sub Eleccion_de_plantilla()
        Dim Eleccion = Forma(Of FrmEleccion_Plantillla)()
        Eleccion.Show()
        Assert.Equal({"Debe seleccionar un registro"}, Pulsa(Eleccion, "BtAceptar_Click"))
        Eleccion.cmbPlantilla.SelectedIndex = 0
        Pulsa(Eleccion, "BtAceptar_Click")
        Assert.Equal(T & "/" & T & ".- Plant Frm", Lee("GId_Plantilla_Usuario") & "/" & Lee("GDescripcion_Plantilla_Usuario"))
    End Sub
End Class
