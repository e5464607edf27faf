' Collects an institution, a template, up to four evaluation periods and a set of indicators, then
' passes them to FrmExpectativas and closes. Loading fills the template combo. Picking an
' institution or changing the template refills the period checklist and the indicator tree, and
' both refills need an institution name and a selected template. The accept button validates the
' periods, then the indicators, into form-level fields, which it then copies to FrmExpectativas.
' Item data on combo and list rows carries the template and evaluation ids.
Imports ObjetosBD.IndicadorOBD
Imports ObjetosBD.PlantillaOBD
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Public Class Datos_Expectativas
    Private strTiposCtas(16) As String
    ''' <summary>
    ''' Comma-terminated list of checked indicator tags, built by RecorrerTreeView and passed on as
    ''' AuxIndicadores.
    ''' </summary>
    Dim VarIndicadores As String
    Dim VarEvaluaciones As String

    ''' <summary>
    ''' Ids of up to four chosen evaluations, filled by Recorre_Lista from slot 4 downward; 0 marks
    ''' an unused slot.
    ''' </summary>
    Dim AuxId_Evaluacion1, AuxId_Evaluacion2, AuxId_Evaluacion3, AuxId_Evaluacion4 As Long
    ''' <summary>
    ''' Date labels matching the id slots above; a single space marks an unused slot.
    ''' </summary>
    Dim AuxMes1, AuxMes2, AuxMes3, AuxMes4 As String

    Private Sub BtSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtSalir.Click
        Me.Close()
    End Sub

    Private Sub Datos_Expectativas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BtAceptar.Image = My.Resources.Resource1.aceptar
        BtSalir.Image = My.Resources.Resource1.Salir

        ' The form caption reuses the frame's text id 723; each call receives the current caption
        ' alongside its id.
        Me.Text = Idioma.BuscaIdioma(723, Frame1.Text)
        Frame1.Text = Idioma.BuscaIdioma(723, Frame1.Text)
        Label1.Text = Idioma.BuscaIdioma(49, Label1.Text)
        Label2.Text = Idioma.BuscaIdioma(188, Label2.Text)
        Fecha.Text = Idioma.BuscaIdioma(69, Fecha.Text)
        Label3.Text = Idioma.BuscaIdioma(91, Label3.Text)

        ToolTip1.SetToolTip(BtAceptar, Idioma.BuscaIdioma(185, "Aceptar"))
        ToolTip1.SetToolTip(BtSalir, Idioma.BuscaIdioma(67, "Salir"))

        ' Both start empty because they depend on an institution, which is not chosen yet.
        ListFecha.Items.Clear()
        Arbol.Nodes.Clear()
        Llena_Combo_Plantilla()  'Muestra las plantillas del Pais
    End Sub

    Private Sub Llena_Combo_Plantilla()
        cmbPlantilla.Items.Clear()
        Dim Tabla As Microsoft.VisualBasic.Collection
        Tabla = CapaNegocio.ListarCN.Listar_Plantilla_Usuario(GId_Usuario, GId_Pais, 0)
        For i As Integer = 1 To Tabla.Count
            With CType(Tabla.Item(i), ObjetosBD.PlantillaOBD)
                cmbPlantilla.Items.Add(.Id_Plantilla & ".- " & .Descripcion)
                ' The collection is 1-based and the combo 0-based, hence i - 1; the stored
                ' Id_Plantilla is read back later with GetItemData.
                VB6.SetItemData(cmbPlantilla, i - 1, .Id_Plantilla)
            End With
        Next
        ' Selecting the first template raises SelectedIndexChanged, whose refills stop early while
        ' no institution is set.
        If cmbPlantilla.Items.Count > 0 Then cmbPlantilla.SelectedIndex = 0
    End Sub

    Private Sub CmdInstituciones_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdInstituciones.Click
        FrmInstituciones.ShowDialog()

        ' The dialog reports its choice through the shared globals; an empty code leaves the
        ' previous institution and lists untouched.
        If gstrCodigo_Seleccionado <> "" Then
            ' The code kept in Tag is later converted to Short to query evaluations.
            TxtInstitucion.Tag = gstrCodigo_Seleccionado
            TxtInstitucion.Text = gstrTexto_Seleccionado
            Llena_Lista()
            Llena_Arbol()
        End If
    End Sub

    Private Sub Llena_Lista()

        ' Clearing before the guards leaves the list empty whenever the institution or template is
        ' missing.
        ListFecha.Items.Clear()

        If Trim(TxtInstitucion.Text) = "" Then Exit Sub
        If cmbPlantilla.SelectedIndex = -1 Then Exit Sub

        Dim Tabla As Microsoft.VisualBasic.Collection
        ' Each returned evaluation becomes a row showing Fecha_Contable and carrying Id_Evaluacion
        ' as item data.
        Tabla = CapaNegocio.ListarCN.Fechas_Evaluaciones_Instituciones(CType(TxtInstitucion.Tag, Short), VB6.GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex), GId_Pais, 1, 0)
        For i As Integer = 1 To Tabla.Count
            With CType(Tabla.Item(i), ObjetosBD.EvaluacionOBD)
                ListFecha.Items.Add(.Fecha_Contable)
                VB6.SetItemData(ListFecha, i - 1, .Id_Evaluacion)
            End With
        Next

    End Sub
    Private Sub Llena_Arbol()
        ' Without an institution the tree is emptied, but without a template it is left as it was.
        If Trim(TxtInstitucion.Text) = "" Then Arbol.Nodes.Clear() : Exit Sub
        If cmbPlantilla.SelectedIndex = -1 Then Exit Sub

        Arbol.Nodes.Clear()

        Dim Tabla As Microsoft.VisualBasic.Collection
        Tabla = CapaNegocio.ListarCN.Listar_Indicadores_Numericos(VB6.GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex), GId_Pais)
        For i As Integer = 1 To Tabla.Count
            With CType(Tabla.Item(i), ObjetosBD.IndicadorOBD)
                ' Only indicators with Tipo 0 become nodes; the key is Str of the collection
                ' position, so keys can skip numbers, and Tag holds Id_Indicador.
                If (.Tipo = 0) Then
                    Arbol.Nodes.Add(Str(i), .Descripcion).Tag = .Id_Indicador
                End If
            End With
        Next

    End Sub

    Private Sub cmbPlantilla_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPlantilla.SelectedIndexChanged
        Llena_Lista()
        Llena_Arbol()
    End Sub
    Public Function Recorre_Lista() As Boolean
        Recorre_Lista = False

        Dim Varcont As Integer : Dim PosEvaluacion As Short
        Dim varCarga, MaxCarga As Short

        MaxCarga = 4
        Varcont = 0

        ' Reset so slots from an earlier click do not survive.
        AuxId_Evaluacion1 = 0                                   'Evaluaciones  
        AuxId_Evaluacion2 = 0
        AuxId_Evaluacion3 = 0
        AuxId_Evaluacion4 = 0
        AuxMes1 = " ": AuxMes2 = " ": AuxMes3 = " ": AuxMes4 = " "

        ' Checked rows fill slots in reverse: checking rows 0, 2 and 5 puts them in slots 4, 3 and
        ' 2, leaving slot 1 at 0 and " ". A fifth checked row is counted but stored nowhere.
        For PosEvaluacion = 0 To ListFecha.Items.Count - 1           'recorre la lista, para encontrar evaluaciones seleccionadas
            If ListFecha.GetItemChecked(PosEvaluacion) = True Then
                Varcont = Varcont + 1
                Select Case Varcont
                    Case 1
                        AuxId_Evaluacion4 = VB6.GetItemData(ListFecha, PosEvaluacion) : AuxMes4 = ListFecha.Items(PosEvaluacion).ToString()
                    Case 2
                        AuxId_Evaluacion3 = VB6.GetItemData(ListFecha, PosEvaluacion) : AuxMes3 = ListFecha.Items(PosEvaluacion).ToString()
                    Case 3
                        AuxId_Evaluacion2 = VB6.GetItemData(ListFecha, PosEvaluacion) : AuxMes2 = ListFecha.Items(PosEvaluacion).ToString()
                    Case 4
                        AuxId_Evaluacion1 = VB6.GetItemData(ListFecha, PosEvaluacion) : AuxMes1 = ListFecha.Items(PosEvaluacion).ToString()
                End Select
            End If
        Next

        If Varcont = 0 Then
            MsgBox(Idioma.BuscaIdioma(362, "Debe seleccionar un periodo como minimo"), 64, "Alerta Temprana ")
            Exit Function
        End If
        ' Over four checked rows the call returns False even though four slots were already
        ' filled.
        If Varcont > MaxCarga Then
            MsgBox("Solo puede seleccionar hasta " & MaxCarga & " periodos" & vbNewLine & "Tiene Seleccionado " & Varcont & " Periodos", 64, "Alerta Temprana ")
            Exit Function
        End If

        Recorre_Lista = True
    End Function

    Public Function Recorre_Arbol() As Boolean
        ' Cleared so repeated clicks do not append to an earlier list.
        VarIndicadores = ""
        RecorrerTreeView(Arbol.Nodes)
        If VarIndicadores = "" Then
            MsgBox(Idioma.BuscaIdioma(352, "Debe seleccionar algun Item"), 64, "Alerta Temprana ")
            Recorre_Arbol = False : Exit Function
        End If
        Recorre_Arbol = True
    End Function

    Private Sub RecorrerTreeView(ByRef Nodos As System.Windows.Forms.TreeNodeCollection)
        Dim objNodo As System.Windows.Forms.TreeNode
        For Each objNodo In Nodos
            If objNodo.Nodes.Count = 0 Then
                ' A checked node adds its Tag unless it is "0"; checked tags 12 and 40 give
                ' "12,40," with a trailing comma.
                If objNodo.Tag <> "0" And objNodo.Checked = True Then
                    VarIndicadores = VarIndicadores & objNodo.Tag & ","
                End If
            Else
                ' Parent nodes add their own tag too before their children are visited.
                If objNodo.Tag <> "0" And objNodo.Checked = True Then
                    VarIndicadores = VarIndicadores & objNodo.Tag & ","
                End If
                RecorrerTreeView(objNodo.Nodes)
            End If
        Next
    End Sub

    Private Sub BtAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtAceptar.Click
        ' Periods are checked first, so only one warning appears when both selections are invalid.
        If Recorre_Lista() = False Then Exit Sub
        If Recorre_Arbol() = False Then Exit Sub


        ' Values go into the FrmExpectativas instance before it is shown, so they are in place
        ' when it opens.
        FrmExpectativas.txtInstitucion.Text = TxtInstitucion.Text
        FrmExpectativas.txtInstitucion.Tag = TxtInstitucion.Tag
        FrmExpectativas.txtPlantilla.Text = cmbPlantilla.SelectedItem.ToString
        FrmExpectativas.txtPlantilla.Tag = VB6.GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex)

        FrmExpectativas.AuxId_Evaluacion1 = AuxId_Evaluacion1
        FrmExpectativas.AuxId_Evaluacion2 = AuxId_Evaluacion2
        FrmExpectativas.AuxId_Evaluacion3 = AuxId_Evaluacion3
        FrmExpectativas.AuxId_Evaluacion4 = AuxId_Evaluacion4

        FrmExpectativas.AuxMes1 = AuxMes1
        FrmExpectativas.AuxMes2 = AuxMes2
        FrmExpectativas.AuxMes3 = AuxMes3
        FrmExpectativas.AuxMes4 = AuxMes4

        FrmExpectativas.AuxIndicadores = VarIndicadores
        ' It opens as a child of Menu_Principal, and this form closes only after it is shown.
        FrmExpectativas.MdiParent = Menu_Principal
        FrmExpectativas.Show()
        Me.Close()
    End Sub

End Class
