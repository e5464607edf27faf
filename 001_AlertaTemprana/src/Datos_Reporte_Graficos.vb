' Collects the inputs for one of two reports: a template combo, an institution chosen through a
' modal dialog, a checked list of evaluation dates and a checked tree of indicators, accounts and
' variable groups. Choosing an institution or a template refills both the date list and the tree
' from ListarCN. The global GNumReporte selects the path: 24 builds a single-period, single-item
' volatility report, and 8 loads the selections through TraspasoCN before opening a chart report.
' On print, checked dates become a comma-terminated id string in VarEvaluaciones and checked tree
' nodes become one in VarIndicadores. The chosen Crystal Reports document is then shown in
' FrmInformes.
Imports CrystalDecisions.CrystalReports.Engine
Imports CapaNegocio
Imports ObjetosBD
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Public Class Datos_Reporte_Graficos
    ''' <summary>
    ''' Labels for the sixteen tree groups, held in slots 1 to 16 with slot 0 unused. Each label is
    ''' both the key and the text of its group's root node, which is how the Cargar_* methods find
    ''' the root again with Nodes.Find. Slots 1 to 6 also match the account type number passed to
    ''' Listar_Cuentas_por_Tipo.
    ''' </summary>
    Dim strTiposCtas(16) As String
    ''' <summary>
    ''' Tags of the checked tree nodes, each followed by a comma. RecorrerTreeView builds it; for
    ''' example, nodes tagged 4 and 9 give "4,9,".
    ''' </summary>
    Private VarIndicadores As String
    ''' <summary>
    ''' Evaluation ids of the checked dates, each followed by a comma. Recorre_Lista and
    ''' Recorre_Lista_Volatilidad rebuild it on every print.
    ''' </summary>
    Private VarEvaluaciones As String
    ''' <summary>
    ''' Counts the checked nodes found by RecorrerTreeView. Load and Recorre_Arbol_Volatilidad reset
    ''' it, and only the volatility check reads it.
    ''' </summary>
    Private NumItems As Integer


    Private Sub BtSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Localizes captions and tooltips through BuscaIdioma, which is given the current text as the
    ''' fallback. It then fills the group labels and resets the selection state. The combos are
    ''' filled last, so the index change raised by filling the template combo sees an empty
    ''' institution.
    ''' </summary>
    Private Sub Datos_Reporte_Graficos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BtImprimir.Image = My.Resources.Resource1.Printer
        BtSalir.Image = My.Resources.Resource1.Salir

        Frame1.Text = BuscaIdioma(187, Frame1.Text) '"Datos para Informe"
        Label1.Text = BuscaIdioma(49, Label1.Text) '"Plantilla"
        Label2.Text = BuscaIdioma(188, Label2.Text) '"Institución"
        Label4.Text = BuscaIdioma(192, Label4.Text)
        Fecha.Text = BuscaIdioma(69, Fecha.Text) ' "Fecha"
        Label3.Text = BuscaIdioma(704, Label3.Text)
        ToolTip1.SetToolTip(BtImprimir, BuscaIdioma(51, "Imprimir")) ' "Imprimir")
        ToolTip1.SetToolTip(BtSalir, BuscaIdioma(67, "Salir")) ' "Salir")

        ' The volatility report takes no chart type, so the chart-type label and combo are hidden
        ' for it.
        If GNumReporte = 24 Then ' Informe de Volatilidad
            Label4.Visible = False
            cmbGrafico.Visible = False
        Else
            Label4.Visible = True
            cmbGrafico.Visible = True
        End If

        ' The order here must match the group numbers used by Cargar_Cuentas (1 to 6) and by each
        ' Cargar_* method (7 to 16).
        strTiposCtas(1) = BuscaIdioma(569, "Activos")
        strTiposCtas(2) = BuscaIdioma(570, "Pasivos")
        strTiposCtas(3) = BuscaIdioma(571, "Gastos")
        strTiposCtas(4) = BuscaIdioma(572, "Ingresos")
        strTiposCtas(5) = BuscaIdioma(574, "Contingencia")
        strTiposCtas(6) = BuscaIdioma(104, "Orden")
        strTiposCtas(7) = BuscaIdioma(121, "Variables")
        strTiposCtas(8) = BuscaIdioma(126, "Variables Temporales")
        strTiposCtas(9) = BuscaIdioma(557, "Variables Periodo Anterior")
        strTiposCtas(10) = BuscaIdioma(559, "Variables Promedio Cuentas")
        strTiposCtas(11) = BuscaIdioma(560, "Variables Promedio Variables")
        strTiposCtas(12) = BuscaIdioma(561, "Variables Promedio Variables Temporales")
        strTiposCtas(13) = BuscaIdioma(132, "Variables Globales")
        strTiposCtas(14) = BuscaIdioma(258, "Variables Acumulado Cuentas")
        strTiposCtas(15) = BuscaIdioma(259, "Variables Acumulado Variables")
        strTiposCtas(16) = BuscaIdioma(260, "Variables Acumulado Variables Temporales")

        ListFecha.Items.Clear()
        Arbol.Nodes.Clear()
        TxtInstitucion.Text = ""
        ' The institution code is kept in Tag and later converted with CShort. With no institution
        ' chosen, Llena_Lista and Llena_Arbol return early because the text is empty.
        TxtInstitucion.Tag = 0 'se utiliza este tag para almacenar el codigo de la institucion

        ' Llena_Combo_Plantilla sets SelectedIndex, which fires cmbPlantilla_SelectedIndexChanged.
        ' Because TxtInstitucion was just cleared, that handler leaves the list and the tree
        ' empty.
        Llena_Combo_Grafico()
        Llena_Combo_Plantilla()
        NumItems = 0
    End Sub

    ''' <summary>
    ''' Fills the template combo with the user's templates for the current country. Each item shows
    ''' "id.- description", and the numeric id is stored as item data. All later queries read the id
    ''' back with GetItemData, so they never parse the text.
    ''' </summary>
    Private Sub Llena_Combo_Plantilla()
        Dim ObjPlantillaOBD As PlantillaOBD
        Dim ColPlantillasOBD As Collection
        Dim iCont As Integer

        cmbPlantilla.Items.Clear()

        ColPlantillasOBD = ListarCN.Listar_Plantilla_Usuario(GId_Usuario, GId_Pais, 0)
        For iCont = 1 To ColPlantillasOBD.Count
            ObjPlantillaOBD = ColPlantillasOBD.Item(iCont)
            cmbPlantilla.Items.Add(ObjPlantillaOBD.Id_Plantilla & ".- " & ObjPlantillaOBD.Descripcion)
            ' The Collection is 1-based and the combo is 0-based, so item iCont lands at position
            ' iCont - 1.
            VB6.SetItemData(cmbPlantilla, (iCont - 1), ObjPlantillaOBD.Id_Plantilla)
        Next
        ' Selecting the first template raises SelectedIndexChanged, which refills the list and the
        ' tree. No handler runs when the user has no templates.
        If cmbPlantilla.Items.Count > 0 Then cmbPlantilla.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' The position of each chart type plus one becomes its code. Imprimir uses that code to pick
    ''' the .rpt file and sends it as the third report parameter: 1 to 3 share one file, 4 uses a
    ''' second and 5 uses a third.
    ''' </summary>
    Private Sub Llena_Combo_Grafico()
        cmbGrafico.Items.Clear()
        cmbGrafico.Items.Add(BuscaIdioma(313, "Columnas"))
        cmbGrafico.Items.Add(BuscaIdioma(443, "Lineas"))
        cmbGrafico.Items.Add(BuscaIdioma(306, "Barras"))
        cmbGrafico.Items.Add(BuscaIdioma(705, "Radar"))
        cmbGrafico.Items.Add(BuscaIdioma(706, "Pastel"))
        cmbGrafico.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' FrmInstituciones returns its choice through the globals gstrCodigo_Seleccionado and
    ''' gstrTexto_Seleccionado. An empty code leaves the previous institution, list and tree
    ''' untouched.
    ''' </summary>
    Private Sub CmdInstituciones_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdInstituciones.Click
        FrmInstituciones.ShowDialog()
        If gstrCodigo_Seleccionado <> "" Then
            TxtInstitucion.Tag = gstrCodigo_Seleccionado
            TxtInstitucion.Text = gstrTexto_Seleccionado
            Llena_Lista()
            Llena_Arbol()
        End If
    End Sub

    ''' <summary>
    ''' Lists the accounting dates of the chosen institution's evaluations for the selected
    ''' template. Each item's item data holds the evaluation id, and the Recorre_Lista functions
    ''' collect those ids rather than the dates. Clearing first means an early exit leaves an empty
    ''' list.
    ''' </summary>
    Private Sub Llena_Lista()

        Dim ObjEvaluacionOBD As EvaluacionOBD
        Dim ColEvaluacionesOBD As Collection
        Dim iCont As Integer

        ListFecha.Items.Clear()

        If Trim(TxtInstitucion.Text) = "" Then Exit Sub
        If cmbPlantilla.SelectedIndex = -1 Then Exit Sub

        ' The institution code in Tag must convert to a Short here, and the template id comes from
        ' the combo's item data.
        ColEvaluacionesOBD = ListarCN.Fechas_Evaluaciones_Instituciones(CShort(TxtInstitucion.Tag), VB6.GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex), GId_Pais, 1, 0)
        For iCont = 1 To ColEvaluacionesOBD.Count
            ObjEvaluacionOBD = ColEvaluacionesOBD.Item(iCont)
            ListFecha.Items.Add(ObjEvaluacionOBD.Fecha_Contable)
            VB6.SetItemData(ListFecha, iCont - 1, ObjEvaluacionOBD.Id_Evaluacion)
        Next

    End Sub

    ''' <summary>
    ''' Rebuilds the selection tree. For every report except 24, the template's numeric indicators
    ''' go under an "Indicadores" root, nested by their Nivel1 to Nivel4 fields. The account and
    ''' variable groups follow as further roots, and the order of the calls below sets their order
    ''' in the tree. With no institution the tree is left empty.
    ''' </summary>
    Private Sub Llena_Arbol()

        Dim ObjIndicadoresOBD As IndicadorOBD
        Dim ColIndicadoresOBD As Collection
        Dim iCont As Integer
        Dim Llave As String
        Dim nLlave As String

        If Trim(TxtInstitucion.Text) = "" Then
            Arbol.Nodes.Clear()
            Exit Sub
        End If
        If cmbPlantilla.SelectedIndex = -1 Then Exit Sub

        Arbol.Nodes.Clear()
        If GNumReporte <> 24 Then
            ColIndicadoresOBD = ListarCN.Listar_Indicadores_Numericos(VB6.GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex), GId_Pais)
            For iCont = 1 To ColIndicadoresOBD.Count
                ObjIndicadoresOBD = ColIndicadoresOBD.Item(iCont)
                Llave = ""
                nLlave = ""
                ' Rescato la llave que le corresponde al nodo actual
                If ObjIndicadoresOBD.Nivel2 = 0 Then
                    Llave = "N" & ObjIndicadoresOBD.Nivel1
                Else
                    If ObjIndicadoresOBD.Nivel3 = 0 Then
                        Llave = "N" & ObjIndicadoresOBD.Nivel1 & ObjIndicadoresOBD.Nivel2
                        nLlave = "N" & ObjIndicadoresOBD.Nivel1
                    Else
                        If ObjIndicadoresOBD.Nivel4 = 0 Then
                            Llave = "N" & ObjIndicadoresOBD.Nivel1 & ObjIndicadoresOBD.Nivel2 & ObjIndicadoresOBD.Nivel3
                            nLlave = "N" & ObjIndicadoresOBD.Nivel1 & ObjIndicadoresOBD.Nivel2
                        Else
                            Llave = "N" & ObjIndicadoresOBD.Nivel1 & ObjIndicadoresOBD.Nivel2 & ObjIndicadoresOBD.Nivel3 & ObjIndicadoresOBD.Nivel4
                            nLlave = "N" & ObjIndicadoresOBD.Nivel1 & ObjIndicadoresOBD.Nivel2 & ObjIndicadoresOBD.Nivel3
                        End If
                    End If
                End If
                'Creo el nodo para la raiz y los elementos
                If iCont = 1 Then
                    Arbol.Nodes.Add("N0", "Indicadores").Tag = 0
                End If
                If ObjIndicadoresOBD.Nivel2 = 0 Then
                    Arbol.Nodes.Find("N0", True)(0).Nodes.Add(Llave, ObjIndicadoresOBD.Descripcion).Tag = ObjIndicadoresOBD.Id_Indicador
                Else
                    ' Find(...)(0) needs the parent node to exist already, so the collection must
                    ' list each parent indicator before its children. Otherwise indexing the empty
                    ' result throws.
                    Arbol.Nodes.Find(nLlave, True)(0).Nodes.Add(Llave, ObjIndicadoresOBD.Descripcion).Tag = ObjIndicadoresOBD.Id_Indicador
                End If
            Next
        End If

        ' The volatility report offers only accounts and temporary variables. Every other report
        ' also gets the remaining nine variable groups.
        Cargar_Cuentas()
        If GNumReporte <> 24 Then
            Cargar_Variables()
        End If
        Cargar_Variables_Temporales()
        If GNumReporte <> 24 Then
            Cargar_Variables_Periodo_Anterior()
            Cargar_VarPromedio_Cuenta()
            Cargar_VarPromedio_Variable()
            Cargar_VarPromedio_VarTemp()
            Cargar_Variables_Globales()
            Cargar_VarAcumulado_Cuenta()
            Cargar_VarAcumulado_Variable()
            Cargar_VarAcumulado_VarTemp()
        End If
    End Sub

    ''' <summary>
    ''' Queries the accounts of types 1 to 6 in turn. A group root is added only for a type that has
    ''' at least one account, with key and text taken from strTiposCtas for that type. Each account
    ''' node uses Id_Cuenta as both key and tag, so a checked account adds its id to VarIndicadores
    ''' the way an indicator adds Id_Indicador.
    ''' </summary>
    Private Sub Cargar_Cuentas()
        Dim ObjCuentasOBD As CuentaOBD
        Dim ColCuentasOBD As Collection
        Dim iCont As Integer
        Dim iCont1 As Integer

        'Cargo Ctas. contables
        For iCont1 = 1 To 6
            ColCuentasOBD = ListarCN.Listar_Cuentas_por_Tipo(iCont1, VB6.GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex), GId_Pais)
            For iCont = 1 To ColCuentasOBD.Count
                ObjCuentasOBD = ColCuentasOBD.Item(iCont)
                ' On the first account of a type, the group root is created (tag 0) before the
                ' child is added. Both branches then add the child the same way.
                If iCont = 1 Then
                    Arbol.Nodes.Add(strTiposCtas(iCont1), strTiposCtas(iCont1)).Tag = 0
                    Arbol.Nodes.Find(strTiposCtas(iCont1), True)(0).Nodes.Add(ObjCuentasOBD.Id_Cuenta, ObjCuentasOBD.Id_Cuenta & " - " & ObjCuentasOBD.Descripcion).Tag = ObjCuentasOBD.Id_Cuenta
                Else
                    Arbol.Nodes.Find(strTiposCtas(iCont1), True)(0).Nodes.Add(ObjCuentasOBD.Id_Cuenta, ObjCuentasOBD.Id_Cuenta & " - " & ObjCuentasOBD.Descripcion).Tag = ObjCuentasOBD.Id_Cuenta
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Builds group 7 from ListarCN.Variables, using the pattern of Cargar_Cuentas. The root is
    ''' created on the first record, and each child's key and tag are the variable id.
    ''' </summary>
    Private Sub Cargar_Variables()
        Dim ObjVariableOBD As VariableOBD
        Dim ColVariablesOBD As Collection
        Dim iCont As Integer

        ColVariablesOBD = ListarCN.Variables(VB6.GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex), GId_Pais)
        For iCont = 1 To ColVariablesOBD.Count
            ObjVariableOBD = ColVariablesOBD.Item(iCont)
            If iCont = 1 Then
                Arbol.Nodes.Add(strTiposCtas(7), strTiposCtas(7)).Tag = 0
                Arbol.Nodes.Find(strTiposCtas(7), True)(0).Nodes.Add(ObjVariableOBD.Id_Variable, ObjVariableOBD.Id_Variable & " - " & ObjVariableOBD.Descripcion).Tag = ObjVariableOBD.Id_Variable
            Else
                Arbol.Nodes.Find(strTiposCtas(7), True)(0).Nodes.Add(ObjVariableOBD.Id_Variable, ObjVariableOBD.Id_Variable & " - " & ObjVariableOBD.Descripcion).Tag = ObjVariableOBD.Id_Variable
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds group 8 from ListarCN.VarTemp. This is the only variable group loaded for the
    ''' volatility report as well.
    ''' </summary>
    Private Sub Cargar_Variables_Temporales()
        Dim ObjVarTempOBD As VarTempOBD
        Dim ColVarTempOBD As Collection
        Dim iCont As Integer

        ColVarTempOBD = ListarCN.VarTemp(VB6.GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex), GId_Pais)
        For iCont = 1 To ColVarTempOBD.Count
            ObjVarTempOBD = ColVarTempOBD.Item(iCont)
            If iCont = 1 Then
                Arbol.Nodes.Add(strTiposCtas(8), strTiposCtas(8)).Tag = 0
                Arbol.Nodes.Find(strTiposCtas(8), True)(0).Nodes.Add(ObjVarTempOBD.Id_VarTemp, ObjVarTempOBD.Id_VarTemp & " - " & ObjVarTempOBD.Descripcion).Tag = ObjVarTempOBD.Id_VarTemp
            Else
                Arbol.Nodes.Find(strTiposCtas(8), True)(0).Nodes.Add(ObjVarTempOBD.Id_VarTemp, ObjVarTempOBD.Id_VarTemp & " - " & ObjVarTempOBD.Descripcion).Tag = ObjVarTempOBD.Id_VarTemp
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds group 9 from ListarCN.VarPeriodo_Anterior. A template with no records adds no root
    ''' for this group.
    ''' </summary>
    Private Sub Cargar_Variables_Periodo_Anterior()
        Dim ObjVarPeriodo_AnteriorOBD As VarPeriodo_AnteriorOBD
        Dim ColVarPeriodo_AnteriorOBD As Collection
        Dim iCont As Integer

        ColVarPeriodo_AnteriorOBD = ListarCN.VarPeriodo_Anterior(VB6.GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex), GId_Pais)
        For iCont = 1 To ColVarPeriodo_AnteriorOBD.Count
            ObjVarPeriodo_AnteriorOBD = ColVarPeriodo_AnteriorOBD.Item(iCont)
            If iCont = 1 Then
                Arbol.Nodes.Add(strTiposCtas(9), strTiposCtas(9)).Tag = 0
                Arbol.Nodes.Find(strTiposCtas(9), True)(0).Nodes.Add(ObjVarPeriodo_AnteriorOBD.Id_VarPeriodo_Anterior, ObjVarPeriodo_AnteriorOBD.Id_VarPeriodo_Anterior & " - " & ObjVarPeriodo_AnteriorOBD.Descripcion).Tag = ObjVarPeriodo_AnteriorOBD.Id_VarPeriodo_Anterior
            Else
                Arbol.Nodes.Find(strTiposCtas(9), True)(0).Nodes.Add(ObjVarPeriodo_AnteriorOBD.Id_VarPeriodo_Anterior, ObjVarPeriodo_AnteriorOBD.Id_VarPeriodo_Anterior & " - " & ObjVarPeriodo_AnteriorOBD.Descripcion).Tag = ObjVarPeriodo_AnteriorOBD.Id_VarPeriodo_Anterior
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds group 10 from ListarCN.VarPromedio_Cuenta. Each child's key and tag are
    ''' Id_VarPromedio_Cuenta.
    ''' </summary>
    Private Sub Cargar_VarPromedio_Cuenta()
        Dim ObjVarPromedio_CuentaOBD As VarPromedio_CuentaOBD
        Dim ColVarPromedio_CuentaOBD As Collection
        Dim iCont As Integer

        ColVarPromedio_CuentaOBD = ListarCN.VarPromedio_Cuenta(VB6.GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex), GId_Pais)
        For iCont = 1 To ColVarPromedio_CuentaOBD.Count
            ObjVarPromedio_CuentaOBD = ColVarPromedio_CuentaOBD.Item(iCont)
            If iCont = 1 Then
                Arbol.Nodes.Add(strTiposCtas(10), strTiposCtas(10)).Tag = 0
                Arbol.Nodes.Find(strTiposCtas(10), True)(0).Nodes.Add(ObjVarPromedio_CuentaOBD.Id_VarPromedio_Cuenta, ObjVarPromedio_CuentaOBD.Id_VarPromedio_Cuenta & " - " & ObjVarPromedio_CuentaOBD.Descripcion).Tag = ObjVarPromedio_CuentaOBD.Id_VarPromedio_Cuenta
            Else
                Arbol.Nodes.Find(strTiposCtas(10), True)(0).Nodes.Add(ObjVarPromedio_CuentaOBD.Id_VarPromedio_Cuenta, ObjVarPromedio_CuentaOBD.Id_VarPromedio_Cuenta & " - " & ObjVarPromedio_CuentaOBD.Descripcion).Tag = ObjVarPromedio_CuentaOBD.Id_VarPromedio_Cuenta
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds group 11 from ListarCN.VarPromedio_Variable, with the root made on the first record.
    ''' </summary>
    Private Sub Cargar_VarPromedio_Variable()
        Dim ObjVarPromedio_VariableOBD As VarPromedio_VariableOBD
        Dim ColVarPromedio_VariableOBD As Collection
        Dim iCont As Integer

        ColVarPromedio_VariableOBD = ListarCN.VarPromedio_Variable(VB6.GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex), GId_Pais)
        For iCont = 1 To ColVarPromedio_VariableOBD.Count
            ObjVarPromedio_VariableOBD = ColVarPromedio_VariableOBD.Item(iCont)
            If iCont = 1 Then
                Arbol.Nodes.Add(strTiposCtas(11), strTiposCtas(11)).Tag = 0
                Arbol.Nodes.Find(strTiposCtas(11), True)(0).Nodes.Add(ObjVarPromedio_VariableOBD.Id_VarPromedio_Variable, ObjVarPromedio_VariableOBD.Id_VarPromedio_Variable & " - " & ObjVarPromedio_VariableOBD.Descripcion).Tag = ObjVarPromedio_VariableOBD.Id_VarPromedio_Variable
            Else
                Arbol.Nodes.Find(strTiposCtas(11), True)(0).Nodes.Add(ObjVarPromedio_VariableOBD.Id_VarPromedio_Variable, ObjVarPromedio_VariableOBD.Id_VarPromedio_Variable & " - " & ObjVarPromedio_VariableOBD.Descripcion).Tag = ObjVarPromedio_VariableOBD.Id_VarPromedio_Variable
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds group 12 from ListarCN.VarPromedio_VarTemp. Each child's key and tag are
    ''' Id_VarPromedio_VarTemp.
    ''' </summary>
    Private Sub Cargar_VarPromedio_VarTemp()
        Dim ObjVarPromedio_VarTempOBD As VarPromedio_VarTempOBD
        Dim ColVarPromedio_VarTempOBD As Collection
        Dim iCont As Integer

        ColVarPromedio_VarTempOBD = ListarCN.VarPromedio_VarTemp(VB6.GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex), GId_Pais)
        For iCont = 1 To ColVarPromedio_VarTempOBD.Count
            ObjVarPromedio_VarTempOBD = ColVarPromedio_VarTempOBD.Item(iCont)
            If iCont = 1 Then
                Arbol.Nodes.Add(strTiposCtas(12), strTiposCtas(12)).Tag = 0
                Arbol.Nodes.Find(strTiposCtas(12), True)(0).Nodes.Add(ObjVarPromedio_VarTempOBD.Id_VarPromedio_VarTemp, ObjVarPromedio_VarTempOBD.Id_VarPromedio_VarTemp & " - " & ObjVarPromedio_VarTempOBD.Descripcion).Tag = ObjVarPromedio_VarTempOBD.Id_VarPromedio_VarTemp
            Else
                Arbol.Nodes.Find(strTiposCtas(12), True)(0).Nodes.Add(ObjVarPromedio_VarTempOBD.Id_VarPromedio_VarTemp, ObjVarPromedio_VarTempOBD.Id_VarPromedio_VarTemp & " - " & ObjVarPromedio_VarTempOBD.Descripcion).Tag = ObjVarPromedio_VarTempOBD.Id_VarPromedio_VarTemp
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds group 13 from ListarCN.Variable_Global for the selected template and country.
    ''' </summary>
    Private Sub Cargar_Variables_Globales()
        Dim ObjVariable_GlobalOBD As Variable_GlobalOBD
        Dim ColVariable_GlobalOBD As Collection
        Dim iCont As Integer

        ColVariable_GlobalOBD = ListarCN.Variable_Global(VB6.GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex), GId_Pais)
        For iCont = 1 To ColVariable_GlobalOBD.Count
            ObjVariable_GlobalOBD = ColVariable_GlobalOBD.Item(iCont)
            If iCont = 1 Then
                Arbol.Nodes.Add(strTiposCtas(13), strTiposCtas(13)).Tag = 0
                Arbol.Nodes.Find(strTiposCtas(13), True)(0).Nodes.Add(ObjVariable_GlobalOBD.Id_Variable_Global, ObjVariable_GlobalOBD.Id_Variable_Global & " - " & ObjVariable_GlobalOBD.Descripcion).Tag = ObjVariable_GlobalOBD.Id_Variable_Global
            Else
                Arbol.Nodes.Find(strTiposCtas(13), True)(0).Nodes.Add(ObjVariable_GlobalOBD.Id_Variable_Global, ObjVariable_GlobalOBD.Id_Variable_Global & " - " & ObjVariable_GlobalOBD.Descripcion).Tag = ObjVariable_GlobalOBD.Id_Variable_Global
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds group 14 from ListarCN.VarAcumulado_Cuenta. Each child's key and tag are
    ''' Id_VarAcumulado_Cuenta.
    ''' </summary>
    Private Sub Cargar_VarAcumulado_Cuenta()
        Dim ObjVarAcumulado_CuentaOBD As VarAcumulado_CuentaOBD
        Dim ColVarAcumulado_CuentaOBD As Collection
        Dim iCont As Integer

        ColVarAcumulado_CuentaOBD = ListarCN.VarAcumulado_Cuenta(VB6.GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex), GId_Pais)
        For iCont = 1 To ColVarAcumulado_CuentaOBD.Count
            ObjVarAcumulado_CuentaOBD = ColVarAcumulado_CuentaOBD.Item(iCont)
            If iCont = 1 Then
                Arbol.Nodes.Add(strTiposCtas(14), strTiposCtas(14)).Tag = 0
                Arbol.Nodes.Find(strTiposCtas(14), True)(0).Nodes.Add(ObjVarAcumulado_CuentaOBD.Id_VarAcumulado_Cuenta, ObjVarAcumulado_CuentaOBD.Id_VarAcumulado_Cuenta & " - " & ObjVarAcumulado_CuentaOBD.Descripcion).Tag = ObjVarAcumulado_CuentaOBD.Id_VarAcumulado_Cuenta
            Else
                Arbol.Nodes.Find(strTiposCtas(14), True)(0).Nodes.Add(ObjVarAcumulado_CuentaOBD.Id_VarAcumulado_Cuenta, ObjVarAcumulado_CuentaOBD.Id_VarAcumulado_Cuenta & " - " & ObjVarAcumulado_CuentaOBD.Descripcion).Tag = ObjVarAcumulado_CuentaOBD.Id_VarAcumulado_Cuenta
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds group 15 from ListarCN.VarAcumulado_Variable, with the root made on the first record.
    ''' </summary>
    Private Sub Cargar_VarAcumulado_Variable()
        Dim ObjVarAcumulado_VariableOBD As VarAcumulado_VariableOBD
        Dim ColVarAcumulado_VariableOBD As Collection
        Dim iCont As Integer

        ColVarAcumulado_VariableOBD = ListarCN.VarAcumulado_Variable(VB6.GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex), GId_Pais)
        For iCont = 1 To ColVarAcumulado_VariableOBD.Count
            ObjVarAcumulado_VariableOBD = ColVarAcumulado_VariableOBD.Item(iCont)
            If iCont = 1 Then
                Arbol.Nodes.Add(strTiposCtas(15), strTiposCtas(15)).Tag = 0
                Arbol.Nodes.Find(strTiposCtas(15), True)(0).Nodes.Add(ObjVarAcumulado_VariableOBD.Id_VarAcumulado_Variable, ObjVarAcumulado_VariableOBD.Id_VarAcumulado_Variable & " - " & ObjVarAcumulado_VariableOBD.Descripcion).Tag = ObjVarAcumulado_VariableOBD.Id_VarAcumulado_Variable
            Else
                Arbol.Nodes.Find(strTiposCtas(15), True)(0).Nodes.Add(ObjVarAcumulado_VariableOBD.Id_VarAcumulado_Variable, ObjVarAcumulado_VariableOBD.Id_VarAcumulado_Variable & " - " & ObjVarAcumulado_VariableOBD.Descripcion).Tag = ObjVarAcumulado_VariableOBD.Id_VarAcumulado_Variable
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds group 16 from ListarCN.VarAcumulado_VarTemp, the last group added to the tree.
    ''' </summary>
    Private Sub Cargar_VarAcumulado_VarTemp()
        Dim ObjVarAcumulado_VarTempOBD As VarAcumulado_VarTempOBD
        Dim ColVarAcumulado_VarTempOBD As Collection
        Dim iCont As Integer

        ColVarAcumulado_VarTempOBD = ListarCN.VarAcumulado_VarTemp(VB6.GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex), GId_Pais)
        For iCont = 1 To ColVarAcumulado_VarTempOBD.Count
            ObjVarAcumulado_VarTempOBD = ColVarAcumulado_VarTempOBD.Item(iCont)
            If iCont = 1 Then
                Arbol.Nodes.Add(strTiposCtas(16), strTiposCtas(16)).Tag = 0
                Arbol.Nodes.Find(strTiposCtas(16), True)(0).Nodes.Add(ObjVarAcumulado_VarTempOBD.Id_VarAcumulado_VarTemp, ObjVarAcumulado_VarTempOBD.Id_VarAcumulado_VarTemp & " - " & ObjVarAcumulado_VarTempOBD.Descripcion).Tag = ObjVarAcumulado_VarTempOBD.Id_VarAcumulado_VarTemp
            Else
                Arbol.Nodes.Find(strTiposCtas(16), True)(0).Nodes.Add(ObjVarAcumulado_VarTempOBD.Id_VarAcumulado_VarTemp, ObjVarAcumulado_VarTempOBD.Id_VarAcumulado_VarTemp & " - " & ObjVarAcumulado_VarTempOBD.Descripcion).Tag = ObjVarAcumulado_VarTempOBD.Id_VarAcumulado_VarTemp
            End If
        Next
    End Sub

    ''' <summary>
    ''' Changing the template refills the dates and the tree, so any checks made before are lost.
    ''' </summary>
    Private Sub cmbPlantilla_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPlantilla.SelectedIndexChanged
        Llena_Lista()
        Llena_Arbol()
    End Sub

    ''' <summary>
    ''' Loads Informe_Volatilidad.rpt from the Reportes folder beside the executable and shows it in
    ''' FrmInformes. Dir returns an empty string when the file is missing, which gives a message and
    ''' no report. The two parameters are built by stripping commas from the single-entry strings.
    ''' </summary>
    Private Sub Imprimir_Volatilidad()
        Dim Reportes As New ReportDocument
        Dim dPeriodos As Double
        Dim Frm As New FrmInformes

        If GNumReporte = 24 Then
            If Dir(My.Application.Info.DirectoryPath & "\Reportes\Informe_Volatilidad.rpt", FileAttribute.Normal) = "" Then
                MsgBox(BuscaIdioma(263, "No se encuentra el Archivo") & vbCrLf & My.Application.Info.DirectoryPath & "\Reportes\Informe_Volatilidad.rpt", MsgBoxStyle.Critical, "Alerta Temprana ")
                Exit Sub
            End If
            Reportes.Load(My.Application.Info.DirectoryPath & "\Reportes\Informe_Volatilidad.rpt")

            ' Recorre_Lista_Volatilidad allows exactly one period, so VarEvaluaciones holds one
            ' id. For example, "57," becomes "57" and then 57.0. With several ids, stripping the
            ' commas would join their digits.
            dPeriodos = CDbl(Replace(VarEvaluaciones, ",", ""))
            Reportes.ParameterFields(0).CurrentValues.AddValue(dPeriodos)
            ' Recorre_Arbol_Volatilidad ensures one checked node, so "12," becomes "12" here.
            Reportes.ParameterFields(1).CurrentValues.AddValue(Replace(VarIndicadores, ",", ""))

            Frm.Text = BuscaIdioma(787, "Informe de Volatilidad") 'Informe de Volatilidad
            Frm.Reporte = Reportes
            Frm.Show()
            ' Only the local reference is cleared; FrmInformes still holds the document through
            ' Reporte.
            Reportes = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Runs only when GNumReporte is 8. It picks the .rpt file from the chart-type code, checks
    ''' that the file exists, and passes country, user and chart code as parameters 0 to 2. The
    ''' chosen dates and items reach the report only through the table loaded by BtImprimir_Click
    ''' before this call.
    ''' </summary>
    Private Sub Imprimir()
        Dim Reportes As New ReportDocument
        Dim Frm As New FrmInformes

        If GNumReporte = 8 Then
            ' Columns, lines and bars (codes 1 to 3) share one file. The chart code sent as
            ' parameter 2 tells them apart.
            If cmbGrafico.SelectedIndex + 1 >= 1 And cmbGrafico.SelectedIndex + 1 <= 3 Then
                If Dir(My.Application.Info.DirectoryPath & "\Reportes\Evaluacion_Graficos.rpt", FileAttribute.Normal) = "" Then
                    MsgBox(BuscaIdioma(263, "No se encuentra el Archivo") & vbCrLf & My.Application.Info.DirectoryPath & "\Reportes\Evaluacion_Graficos.rpt", MsgBoxStyle.Critical, "Alerta Temprana ")
                    Exit Sub
                End If
                Reportes.Load(My.Application.Info.DirectoryPath & "\Reportes\Evaluacion_Graficos.rpt")
            End If
            If (cmbGrafico.SelectedIndex + 1) = 4 Then
                If Dir(My.Application.Info.DirectoryPath & "\Reportes\Evaluacion_Graficos2.rpt", FileAttribute.Normal) = "" Then
                    MsgBox(BuscaIdioma(263, "No se encuentra el Archivo") & vbCrLf & My.Application.Info.DirectoryPath & "\Reportes\Evaluacion_Graficos2.rpt", MsgBoxStyle.Critical, "Alerta Temprana ")
                    Exit Sub
                End If
                Reportes.Load(My.Application.Info.DirectoryPath & "\Reportes\Evaluacion_Graficos2.rpt")
            End If
            If (cmbGrafico.SelectedIndex + 1) = 5 Then
                If Dir(My.Application.Info.DirectoryPath & "\Reportes\Evaluacion_Graficos3.rpt", FileAttribute.Normal) = "" Then
                    MsgBox(BuscaIdioma(263, "No se encuentra el Archivo") & vbCrLf & My.Application.Info.DirectoryPath & "\Reportes\Evaluacion_Graficos3.rpt", MsgBoxStyle.Critical, "Alerta Temprana ")
                    Exit Sub
                End If
                Reportes.Load(My.Application.Info.DirectoryPath & "\Reportes\Evaluacion_Graficos3.rpt")
            End If

            Reportes.ParameterFields(0).CurrentValues.AddValue(GId_Pais)
            Reportes.ParameterFields(1).CurrentValues.AddValue(GId_Usuario)
            Reportes.ParameterFields(2).CurrentValues.AddValue((cmbGrafico.SelectedIndex + 1))

            Frm.Text = BuscaIdioma(414, "Informe de Evaluacion") 'Informe de Evaluación
            Frm.Reporte = Reportes
            Frm.Show()
            Reportes = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Both checks must pass before printing, and each one builds its string as it runs: the list
    ''' check fills VarEvaluaciones and the tree check fills VarIndicadores. On the chart path the
    ''' table load runs before Imprimir opens the report.
    ''' </summary>
    Private Sub BtImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtImprimir.Click
        If GNumReporte = 24 Then ' Informe de Volatilidad
            If Not Recorre_Lista_Volatilidad() Then Exit Sub
            If Not Recorre_Arbol_Volatilidad() Then Exit Sub
            Imprimir_Volatilidad()
        Else
            If Not Recorre_Lista() Then Exit Sub
            If Not Recorre_Arbol() Then Exit Sub
            Call TraspasoCN.Carga_Tabla_Informe_Evaluacion_Graficos(VarEvaluaciones, VarIndicadores, GId_Pais, GId_Usuario)
            Imprimir()
        End If
    End Sub

    ''' <summary>
    ''' Scans every date, joins the ids of the checked ones and requires exactly one. For example,
    ''' one checked date with id 57 gives "57," and True. None gives message 361, and two give the
    ''' limit message with a count of 2.
    ''' </summary>
    Function Recorre_Lista_Volatilidad() As Boolean
        Dim i As Short, j As Short
        Dim Winicio As Short
        Dim PeriodosMaximo As Short
        Dim Periodos As Integer

        Recorre_Lista_Volatilidad = False

        PeriodosMaximo = 1

        Periodos = 0
        VarEvaluaciones = ""

        Winicio = 0
        ' With an empty list, i is -1 and the loop does not run, so Periodos stays 0 and the
        ' "select a period" message is shown.
        i = ListFecha.Items.Count - 1

        For j = Winicio To i
            If (ListFecha.GetItemChecked(j) = True) Then
                VarEvaluaciones = VarEvaluaciones & VB6.GetItemData(ListFecha, j) & ","
                Periodos = Periodos + 1
            End If
        Next
        If Periodos = 0 Then  'Si no hay items seleccionados
            MsgBox(BuscaIdioma(361, "Debe seleccionar un periodo"), MsgBoxStyle.Information, "Alerta Temprana ")
            Exit Function
        Else
            If Periodos > PeriodosMaximo Then
                MsgBox("Solo puede seleccionar hasta " & PeriodosMaximo & " periodos" & vbCrLf & _
                "Tiene Seleccionado " & Periodos & " Periodos", MsgBoxStyle.Information, "Alerta Temprana ")
                Exit Function
            End If
        End If

        Recorre_Lista_Volatilidad = True
    End Function

    ''' <summary>
    ''' Same scan for the chart report, allowing 1 to 12 dates. For example, checked ids 10, 11 and
    ''' 12 give "10,11,12,". A 13th checked date is rejected with a message, and VarEvaluaciones
    ''' keeps whatever was built.
    ''' </summary>
    Function Recorre_Lista() As Boolean
        Dim i As Short, j As Short
        Dim Winicio As Short
        Dim PeriodosMaximo As Short
        Dim Periodos As Integer

        Recorre_Lista = False

        PeriodosMaximo = 12

        Periodos = 0
        VarEvaluaciones = ""

        Winicio = 0
        i = ListFecha.Items.Count - 1

        For j = Winicio To i
            If (ListFecha.GetItemChecked(j) = True) Then
                VarEvaluaciones = VarEvaluaciones & VB6.GetItemData(ListFecha, j) & ","
                Periodos = Periodos + 1
            End If
        Next
        If Periodos = 0 Then  'Si no hay items seleccionados
            MsgBox(BuscaIdioma(362, "Debe seleccionar un periodo como minimo"), MsgBoxStyle.Information, "Alerta Temprana ")
            Exit Function
        Else
            If Periodos > PeriodosMaximo Then
                MsgBox("Solo puede seleccionar hasta " & PeriodosMaximo & " periodos" & vbCrLf & _
                "Tiene Seleccionado " & Periodos & " Periodos", MsgBoxStyle.Information, "Alerta Temprana ")
                Exit Function
            End If
        End If

        Recorre_Lista = True
    End Function

    ''' <summary>
    ''' Rebuilds VarIndicadores and requires exactly one checked item. Nothing checked gives message
    ''' 352, and more than one gives message 699. NumItems is reset first so that earlier traversals
    ''' do not count.
    ''' </summary>
    Function Recorre_Arbol_Volatilidad() As Boolean

        Recorre_Arbol_Volatilidad = False

        VarIndicadores = ""
        NumItems = 0
        Call RecorrerTreeView(Arbol.Nodes)

        If VarIndicadores = "" Then
            MsgBox(BuscaIdioma(352, "Debe seleccionar algun Item"), MsgBoxStyle.Information, "Alerta Temprana ")
            Exit Function
        Else
            If NumItems > 1 Then
                MsgBox(BuscaIdioma(699, "Debe seleccionar un tipo de dato"), MsgBoxStyle.Information, "Alerta Temprana ")
                Exit Function
            End If
        End If

        Recorre_Arbol_Volatilidad = True
    End Function

    ''' <summary>
    ''' Rebuilds VarIndicadores and requires at least one checked item, with no upper limit.
    ''' </summary>
    Function Recorre_Arbol() As Boolean
        Recorre_Arbol = False

        VarIndicadores = ""
        Call RecorrerTreeView(Arbol.Nodes)

        If VarIndicadores = "" Then
            MsgBox(BuscaIdioma(352, "Debe seleccionar algun Item"), MsgBoxStyle.Information, "Alerta Temprana ")
            Exit Function
        End If

        Recorre_Arbol = True
    End Function

    ''' <summary>
    ''' Walks the tree depth-first in display order, covering leaves and inner nodes alike. Each
    ''' checked node whose tag is not 0 adds its tag and a comma to VarIndicadores and adds one to
    ''' NumItems. Tag-0 roots are never reported, but their children are still visited. For example,
    ''' checking indicator "N1" (tag 4) and its child "N12" (tag 9) gives "4,9," with NumItems 2. A
    ''' checked parent does not imply its children.
    ''' </summary>
    Private Sub RecorrerTreeView(ByRef Nodos As TreeNodeCollection)
        For Each nodo As TreeNode In Nodos
            If nodo.Nodes.Count = 0 Then
                If nodo.Tag <> "0" And nodo.Checked Then
                    VarIndicadores = VarIndicadores & nodo.Tag & ","
                    NumItems = NumItems + 1
                End If
            Else
                If nodo.Tag <> "0" And nodo.Checked Then
                    VarIndicadores = VarIndicadores & nodo.Tag & ","
                    NumItems = NumItems + 1
                End If
                RecorrerTreeView(nodo.Nodes)
            End If
        Next
    End Sub
End Class
