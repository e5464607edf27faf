' The indicator editors AdmIndicadores and AdmIndicadores_Fondo of the program, run as its menu
' runs them: the default instances, their buttons clicked, tree nodes clicked through their
' handlers, the dialogs NuevoIndicador and AdmEditorFormula answered as a user would, and every
' MsgBox answered Yes with its text kept (Comun.Haz). Against MariaDB behind the SQL Server
' stand-in; all rows go to country 88, template 881.
Public Class IndicadoresTests
    Implements IDisposable

    Const P As Integer = 88
    Const T As Integer = 881

    ' The tree of the template: R (level 1), its derived D1 weighting the bases B1 and B2, whose
    ' ranges R- and V+ are in use with one comparison each.
    Public Sub New()
        Conecta()
        Limpia()
        Sql("INSERT INTO Indicador (Id_Pais, Id_Plantilla, Id_Indicador, Descripcion, Tipo, Nivel, Nivel1, Nivel2, Nivel3, Rango1, Rango2, " &
            "R0_Usar, R0_Valor1, R0_Oplogico1, R5_Usar, R5_Valor1, R5_Oplogico1) VALUES " &
            "(88, 881, 'R', 'Riesgo', 1, 1, 1, 0, 0, -999, -999, 0, '0', 0, 0, '0', 0), (88, 881, 'D1', 'Liquidez', 1, 2, 1, 1, 0, -999, -999, 1, '10', 2, 1, '90', 2), " &
            "(88, 881, 'B1', 'Caja', 0, 3, 1, 1, 1, -999, -999, 1, '1', 2, 1, '2', 2), (88, 881, 'B2', 'Bancos', 0, 3, 1, 1, 2, -999, -999, 1, '1', 2, 1, '2', 2)")
        Sql("UPDATE Indicador SET Comentario = 'Nota', R0_Oplogico2 = 2, R0_Oplogico3 = 2, R5_Oplogico2 = 2, R5_Oplogico3 = 2 WHERE Id_Pais = 88")
        Sql("INSERT INTO Ponderacion_Indicador (Id_Pais, Id_Plantilla, Codigo, Codigo_Ind) VALUES (88, 881, 'D1', 'B1'), (88, 881, 'D1', 'B2')")
        Sql("INSERT INTO Indicador_Fondo (Id_Pais, Id_Plantilla, Id_Indicador, Descripcion, Tipo, Nivel, Nivel1, Orden) VALUES (88, 881, 'F', 'Fondo', 1, 1, 1, 1)")
        AlertaTemprana.Globales.GId_Pais = P
        AlertaTemprana.Globales.GId_Plantilla = T
        AlertaTemprana.Globales.GVisualizarAdministracion = 0
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        AlertaTemprana.My.MyProject.Forms.AdmIndicadores.Close()
        AlertaTemprana.My.MyProject.Forms.AdmIndicadores_Fondo.Close()
        Limpia()
    End Sub

    Private Shared Sub Limpia()
        Comun.Limpia(P, "Indicador", "Ponderacion_Indicador", "Indicador_Fondo")
    End Sub

    Private Shared Function Indicador(ByVal Codigo As String) As IndicadorOBD
        Return ListarCN.Indicadores(T, P, Codigo).Cast(Of IndicadorOBD)().SingleOrDefault()
    End Function

    ' What a user types into NuevoIndicador before Aceptar.
    Private Shared Function Nuevo(ByVal Codigo As String, ByVal Descripcion As String) As Action(Of Form)
        Return Sub(Dialogo)
                   Dim D = CType(Dialogo, AlertaTemprana.NuevoIndicador)
                   D.TxtCodigo.Text = Codigo
                   D.TxtDescripcion.Text = Descripcion
                   D.BtAceptar.PerformClick()
               End Sub
    End Function

    ' A click on the tree node of key Clave ("N" and the positions), as the mouse selects it.
    Private Shared Sub Clic(ByVal Forma As Form, ByVal Handler As String, ByVal Clave As String)
        Dim Arbol = CType(Forma.Controls.Find("Arbol", True)(0), TreeView)
        Arbol.SelectedNode = Arbol.Nodes.Find(Clave, True)(0)
        Pulsa(Forma, Handler, Comun.Clic(Arbol.SelectedNode), Remitente:=Arbol)
    End Sub

    Private Shared Function Editor() As AlertaTemprana.AdmIndicadores
        Dim F = AlertaTemprana.My.MyProject.Forms.AdmIndicadores
        F.Show()
        Return F
    End Function

    <Fact>
    Public Sub Base_con_dos_rangos_se_agrega_edita_y_borra()
        Dim F = Editor()
        Clic(F, "Arbol_NodeClick", "N11")
        Assert.Equal({"El Codigo del Indicador ya existe"}, Haz(Sub() F.BtAgregarBase.PerformClick(), Nuevo("B2", "Otra")))
        Haz(Sub() F.BtAgregarBase.PerformClick(), Nuevo("B3", "Inversiones"))
        F._chkEstadoUsar_1.Checked = False
        F._chkEstadoUsar_2.Checked = False
        F._chkEstadoUsar_3.Checked = False
        F._chkEstadoUsar_4.Checked = False
        F._cboOpComparacion1_0.SelectedIndex = 3
        F._txtValor1_0.Text = "1,5"
        F._cboOpComparacion1_5.SelectedIndex = 2
        F._txtValor1_5.Text = "3"
        F._cboOpLogico1_5.SelectedIndex = 0
        F._cboOpComparacion2_5.SelectedIndex = 4
        F._txtValor2_5.Text = "9"
        Assert.Equal({"Indicador Modificado"}, Haz(Sub() F.BtGrabar.PerformClick()))

        ' Last among the children of D1, with its two ranges; the others are kept unused.
        Dim B = Indicador("B3")
        Assert.Equal("0/3/1/1/3", B.Tipo & "/" & B.Nivel & "/" & B.Nivel1 & "/" & B.Nivel2 & "/" & B.Nivel3)
        Assert.Equal("1:3:1.5:2 0 0 0 0 1:2:3:0:4:9:2", B.R0_Usar & ":" & B.R0_Opcomparacion1 & ":" & B.R0_Valor1 & ":" & B.R0_Oplogico1 & " " &
                     B.R1_Usar & " " & B.R2_Usar & " " & B.R3_Usar & " " & B.R4_Usar & " " &
                     B.R5_Usar & ":" & B.R5_Opcomparacion1 & ":" & B.R5_Valor1 & ":" & B.R5_Oplogico1 & ":" & B.R5_Opcomparacion2 & ":" & B.R5_Valor2 & ":" & B.R5_Oplogico2)
        Assert.Equal("B3", F.Arbol.Nodes.Find("N113", True)(0).Tag)
        Assert.Single(ListarCN.Ponderaciones("D1", T, P).Cast(Of Ponderacion_IndicadorOBD)().Where(Function(x) x.Codigo_Ind = "B3"))

        ' Edited and moved first among its siblings.
        Haz(Sub() F.BtEditar.PerformClick())
        F._txtIBase_1.Text = "Inversiones 2"
        F.CmbOrdenBase.SelectedIndex = 0
        Haz(Sub() F.BtGrabar.PerformClick())
        Assert.Equal("Inversiones 2/1", Indicador("B3").Descripcion & "/" & Indicador("B3").Nivel3)
        Assert.Equal("2/3", Indicador("B1").Nivel3 & "/" & Indicador("B2").Nivel3)
        Assert.Equal("3/1.5", F.Arbol.Nodes.Find("N111", True)(0).Tag.Replace("B", "") & "/" & F._txtValor1_0.Text)

        Assert.Equal({"¿Esta Seguro de Eliminar el Indicador  B3?", "El Indicador ha sido Eliminado"}, Haz(Sub() F.BtEliminar.PerformClick()))
        Assert.Null(Indicador("B3"))
        Assert.Equal("1/2", Indicador("B1").Nivel3 & "/" & Indicador("B2").Nivel3)
    End Sub

    <Fact>
    Public Sub Derivado_se_agrega_y_pondera_a_sus_dos_hijos()
        Dim F = Editor()
        Clic(F, "Arbol_NodeClick", "N1")
        Haz(Sub() F.BtAgregarDerivado.PerformClick(), Nuevo("D2", "Solvencia"))
        F._txtIBaseID_2.Text = "Patrimonio sobre activos"
        F._chkEstadoUsarID_0.Checked = True
        F._txtValor1ID_0.Text = "10,5"
        F._chkEstadoUsarID_5.Checked = True
        F._txtValor1ID_5.Text = "90"
        Assert.Equal({"El indicador fue modificado"}, Haz(Sub() F.BtGrabarDerivado.PerformClick()))
        Dim D = Indicador("D2")
        Assert.Equal("1/2/1/2/1:10.5 0 1:90", D.Tipo & "/" & D.Nivel & "/" & D.Nivel1 & "/" & D.Nivel2 & "/" & D.R0_Usar & ":" & D.R0_Valor1 & " " & D.R1_Usar & " " & D.R5_Usar & ":" & D.R5_Valor1)
        Assert.Equal("D2", F.Arbol.Nodes.Find("N12", True)(0).Tag)

        ' D1 weights B1 and B2 in its grid; an edited range and the weights are saved together.
        Clic(F, "Arbol_NodeClick", "N11")
        Dim Celda = Function(Col As Integer, Fila As Integer)
                        F.GrillaGenerador.Col = Col
                        F.GrillaGenerador.Row = Fila
                        Return F.GrillaGenerador.Text
                    End Function
        Assert.Equal("B1 B2", Celda(2, 1) & " " & Celda(2, 2))
        Haz(Sub() F.BtEditar.PerformClick())
        F.GrillaGenerador.SetText(3, 1, "60")
        F.GrillaGenerador.SetText(3, 2, "40")
        F.GrillaGenerador.SetText(8, 1, "100")
        F._txtValor1ID_5.Text = "95"
        Haz(Sub() F.BtGrabarDerivado.PerformClick())
        Assert.Equal({"B1:60/0/100", "B2:40/0/0"}, ListarCN.Ponderaciones("D1", T, P).Cast(Of Ponderacion_IndicadorOBD)().Select(Function(x) x.Codigo_Ind & ":" & x.Ponderacion0 & "/" & x.Ponderacion1 & "/" & x.Ponderacion5))
        Assert.Equal("95", Indicador("D1").R5_Valor1)

        ' Deleting D1 takes its bases and their weights with it.
        Assert.Equal({"¿Esta Seguro de Eliminar el Indicador  D1 y todos sus Indicadores Bases?", "El Indicador ha sido Eliminado"}, Haz(Sub() F.BtEliminar.PerformClick()))
        Assert.Equal({"D2", "R"}, ListarCN.Indicadores(T, P, "").Cast(Of IndicadorOBD)().Select(Function(x) x.Id_Indicador).OrderBy(Function(x) x))
        Assert.Empty(ListarCN.Ponderaciones("D1", T, P))
        Assert.Equal(1, Indicador("D2").Nivel2)
    End Sub

    <Fact>
    Public Sub Editor_de_formula_devuelve_la_formula_al_indicador()
        Dim F = Editor()
        Clic(F, "Arbol_NodeClick", "N111")
        Haz(Sub() F.BtEditar.PerformClick())
        Dim Escribe = Sub(Dialogo As Form)
                          Dim E = CType(Dialogo, AlertaTemprana.AdmEditorFormula)
                          Assert.Equal("Caja", E.LblDescripcion.Text)
                          E.TxtFormula.Text = "(A1+A2)/2"
                          E.BtAceptar.PerformClick()
                      End Sub
        Haz(Sub() F.BtFormula.PerformClick(), Escribe)
        Assert.Equal("(A1+A2)/2", F.txtFormula.Text)
        ' Closing the editor without Aceptar keeps the formula.
        Haz(Sub() F.BtFormula.PerformClick(), Sub(Dialogo) CType(Dialogo, AlertaTemprana.AdmEditorFormula).BtSalir.PerformClick())
        Assert.Equal("(A1+A2)/2", F.txtFormula.Text)
        Haz(Sub() F.BtGrabar.PerformClick())
        Assert.Equal("(A1+A2)/2", Indicador("B1").Formula)
    End Sub

    ' Each check stops the save with the program's own message and leaves the indicator as it was.
    <Fact>
    Public Sub Grabar_base_con_datos_que_faltan_da_el_mensaje_del_programa()
        Dim F = Editor()
        Clic(F, "Arbol_NodeClick", "N111")
        Haz(Sub() F.BtEditar.PerformClick())
        F._txtIBase_1.Text = " "
        Assert.Equal({"Debe completar el campo Descripción"}, Haz(Sub() F.BtGrabar.PerformClick()))
        F._txtIBase_1.Text = "Caja chica"
        F._txtValor1_5.Text = ""
        Assert.Equal({"Debe ingresar una Valor para el Rango Verde"}, Haz(Sub() F.BtGrabar.PerformClick()))
        F._chkEstadoUsar_5.Checked = False
        Assert.Equal({"Debe Ingresar a lo menos 2 Rangos de Clasificación"}, Haz(Sub() F.BtGrabar.PerformClick()))
        F._chkEstadoUsar_5.Checked = True
        F._txtValor1_5.Text = "2"
        F._txtIBase_0.Text = "B2"
        Assert.Equal({"El Codigo del Indicador ya existe"}, Haz(Sub() F.BtGrabar.PerformClick()))
        Assert.Equal("Caja/Bancos", Indicador("B1").Descripcion & "/" & Indicador("B2").Descripcion)
    End Sub

    <Fact>
    Public Sub Fondo_agrega_edita_y_graba_un_indicador()
        Dim F = AlertaTemprana.My.MyProject.Forms.AdmIndicadores_Fondo
        F.Show()
        Clic(F, "Arbol_NodeMouseClick", "N1")
        Haz(Sub() F.BtAgregarDerivado.PerformClick())
        F._txtIBase_0.Text = "FD1"
        F._txtIBase_1.Text = "Solvencia del fondo"
        F._txtValor1_0.Text = "1,5"
        F._txtValor1_1.Text = "2"
        F._txtValor1_2.Text = "3"
        F._txtValor1_3.Text = "4"
        Assert.Equal({"Indicador Grabado"}, Haz(Sub() F.BtGrabar.PerformClick()))
        Dim Fondo = Function() ListarCN.Listar_Indicadores_Fondo(T, P).Cast(Of Indicador_FondoOBD)().Select(Function(x) x.Id_Indicador & ":" & x.Descripcion & ":" & x.Nivel & x.Nivel1 & x.Nivel2 & ":" & x.Tipo & ":" & x.R0_Descripcion & "=" & x.R0_Valor1 & ":" & x.R3_Valor1)
        Assert.Equal({"F:Fondo:110:1:=0:0", "FD1:Solvencia del fondo:211:1:Riesgo Bajo=1.5:4"}, Fondo())

        Clic(F, "Arbol_NodeMouseClick", "N11")
        Haz(Sub() F.BtEditar.PerformClick())
        F._txtIBase_1.Text = "Solvencia neta"
        F._txtValor1_3.Text = "5"
        Assert.Equal({"Indicador Modificado"}, Haz(Sub() F.BtGrabar.PerformClick()))
        Assert.Equal({"F:Fondo:110:1:=0:0", "FD1:Solvencia neta:211:1:Riesgo Bajo=1.5:5"}, Fondo())
    End Sub
End Class
