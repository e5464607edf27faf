' Lets the user pick a template, a federation, a cooperative type and an evaluation date, lists
' the matching evaluations, and prints a dynamic institutions report for up to six checked
' evaluations through Crystal Reports. Each combo keeps an id for every item with VB6.SetItemData
' at the item's index, and index 0 is usually a placeholder with id 0. The template combo drives
' the rest: its id keys the date list, the report list and the evaluation query. Changing any
' filter rebuilds the evaluation list, and printing reads the ids back by index.
Option Strict Off
Option Explicit On
Imports CrystalDecisions.CrystalReports.Engine
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Public Class Datos_Reporte_Dinamico_Instituciones

    Private Sub BtSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each caption is passed through BuscaIdioma with its current text as the second argument. The
    ''' tooltips pass their Spanish words the same way.
    ''' </summary>
    Private Sub Datos_Reporte_Dinamico_Instituciones_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        BtImprimir.Image = My.Resources.Resource1.Printer
        BtSalir.Image = My.Resources.Resource1.Salir

        Frame1.Text = BuscaIdioma(187, Frame1.Text)
        Label1.Text = BuscaIdioma(49, Label1.Text)
        Label7.Text = BuscaIdioma(45, Label7.Text)
        Label2.Text = BuscaIdioma(69, Label2.Text)
        Fecha.Text = BuscaIdioma(1, Fecha.Text)
        Label6.Text = BuscaIdioma(44, Label6.Text)


        ToolTip1.SetToolTip(Me.BtImprimir, BuscaIdioma(51, "Imprimir"))
        ToolTip1.SetToolTip(Me.BtSalir, BuscaIdioma(67, "Salir"))

        ListFecha.Items.Clear()
        CmbInforme.Items.Clear()
        ' Order matters. Selecting the first template fires cmbPlantilla_SelectedIndexChanged, and
        ' that fills CmbInforme. The date combo is still empty at that point, so Llena_Lista
        ' exits. The lists are only filled once LLena_Combo_Fecha, called last, selects its first
        ' date.
        Llena_Combo_Plantilla()
        Llena_Combo_Federacion()
        Llena_Combo_Tipo_Cooperativa()
        LLena_Combo_Fecha()

    End Sub

    Private Sub Llena_Combo_Plantilla()
        Dim Resp As Collection
        Dim Plantillas As ObjetosBD.PlantillaOBD
        Dim I As Integer

        cmbPlantilla.Items.Clear()
        Resp = CapaNegocio.ListarCN.Listar_Plantilla_Usuario(GId_Usuario, GId_Pais, 0)
        For I = 1 To Resp.Count
            Plantillas = Resp.Item(I)
            cmbPlantilla.Items.Add(Plantillas.Id_Plantilla & ".- " & Plantillas.Descripcion)
            VB6.SetItemData(cmbPlantilla, I - 1, Plantillas.Id_Plantilla)
        Next
        If cmbPlantilla.Items.Count > 0 Then cmbPlantilla.SelectedIndex = 0

    End Sub

    Private Sub Llena_Combo_Federacion()
        Dim Resp As Collection
        Dim Federacion As ObjetosBD.InstitucionOBD
        Dim I As Integer
        Dim J As Integer

        cmbFederacion.Items.Clear()
        ' User types 1, 5 and 7 get every federation of the country, with an "all" entry holding
        ' id 0 first. Other users get only the federations tied to their institution, with no
        ' placeholder.
        If GId_Tipo_Usuario = 1 Or GId_Tipo_Usuario = 5 Or GId_Tipo_Usuario = 7 Then
            Resp = CapaNegocio.ListarCN.Federacion(GId_Pais)
            cmbFederacion.Items.Add(BuscaIdioma(261, "Todas"))
            VB6.SetItemData(cmbFederacion, 0, 0)
            ' J tracks the combo index apart from I, so ids stay aligned whether or not the
            ' placeholder took index 0.
            J = 1
        Else
            Resp = CapaNegocio.ListarCN.Listar_Federaciones_Asociada_Cooperativa(GId_Institucion, GId_Pais)
            J = 0
        End If

        For I = 1 To Resp.Count
            Federacion = Resp.Item(I)
            cmbFederacion.Items.Add(Federacion.Descripcion)
            VB6.SetItemData(cmbFederacion, J, Federacion.Id_Institucion)
            J += 1
        Next
        ' Setting SelectedIndex to 0 throws if the combo is empty, which can happen here when a
        ' user has no associated federations, so it is only set when there are items.
        If cmbFederacion.Items.Count > 0 Then cmbFederacion.SelectedIndex = 0


    End Sub
    Private Sub Llena_Combo_Tipo_Cooperativa()
        Dim Resp As Collection
        Dim Cooperativas As ObjetosBD.Tipo_CooperativaOBD
        Dim I As Integer

        Resp = CapaNegocio.ListarCN.Tipo_Cooperativas(GId_Pais)
        cmbTipoCooperativa.Items.Clear()
        cmbTipoCooperativa.Items.Add(BuscaIdioma(261, "Todas"))
        VB6.SetItemData(cmbTipoCooperativa, 0, 0)
        For I = 1 To Resp.Count
            Cooperativas = Resp.Item(I)
            cmbTipoCooperativa.Items.Add(Cooperativas.Descripcion)
            VB6.SetItemData(cmbTipoCooperativa, I, Cooperativas.Id_Tipo_Cooperativa)
        Next
        ' Setting the index fires the handler, which calls Llena_Lista. Llena_Lista exits while
        ' the date combo is still empty.
        cmbTipoCooperativa.SelectedIndex = 0
    End Sub

    Private Sub LLena_Combo_Fecha()
        Dim Resp As Collection
        Dim Evaluaciones As ObjetosBD.EvaluacionOBD
        Dim I As Integer

        CmbFecha.Items.Clear()
        ' Without a template there is no id to query, so the date combo stays empty. Llena_Lista
        ' then exits on its guard.
        If cmbPlantilla.SelectedIndex = -1 Then Exit Sub
        Resp = CapaNegocio.ListarCN.Listado_Fecha_Evaluaciones(VB6.GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex), GId_Pais)
        CmbFecha.Items.Add(BuscaIdioma(542, "Todas las Fechas"))
        VB6.SetItemData(CmbFecha, 0, 0)
        For I = 1 To Resp.Count
            Evaluaciones = Resp.Item(I)
            ' DoEvents lets the form process pending messages while the loop runs.
            Application.DoEvents()
            CmbFecha.Items.Add(Evaluaciones.Mes & " " & Evaluaciones.Año)
            ' The item data is Fecha with the digits 25 appended, converted to an integer. For
            ' example, a Fecha of 201403 becomes 20140325. The "all dates" placeholder keeps 0.
            VB6.SetItemData(CmbFecha, I, CInt(Evaluaciones.Fecha & "25"))
        Next
        CmbFecha.SelectedIndex = 0
    End Sub

    Private Sub Llena_Lista()
        Dim Resp As Collection
        Dim Lista As ObjetosBD.EvaluacionOBD
        Dim I As Integer

        ' Nothing is queried until the date, template and federation combos all have a selection.
        ' That happens during load, before every combo is filled.
        If CmbFecha.SelectedIndex = -1 Or cmbPlantilla.SelectedIndex = -1 Or cmbFederacion.SelectedIndex = -1 Then Exit Sub
        ListFecha.Items.Clear()
        ' Each filter is passed as the id stored behind its selected item, so a placeholder row
        ' passes 0.
        Resp = CapaNegocio.ListarCN.Listado_Informe_Distintas_Instituciones(GId_Usuario, VB6.GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex), GId_Pais, VB6.GetItemData(CmbFecha, CmbFecha.SelectedIndex), VB6.GetItemData(cmbTipoCooperativa, cmbTipoCooperativa.SelectedIndex), VB6.GetItemData(cmbFederacion, cmbFederacion.SelectedIndex))
        For I = 1 To Resp.Count
            Lista = Resp.Item(I)
            ListFecha.Items.Add(Lista.Fecha & " - " & Lista.Descripcion)
            ' Each row keeps its Id_Evaluacion at its list index. Imprimir_Dinamico reads these
            ' ids for the checked rows.
            VB6.SetItemData(ListFecha, I - 1, Lista.Id_Evaluacion)
        Next


    End Sub

    Private Sub cmbPlantilla_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPlantilla.SelectedIndexChanged
        ' The date combo is rebuilt only after its first fill, which is done by Load. Because of
        ' this, the template selection made during load skips it.
        If CmbFecha.Items.Count > 0 Then LLena_Combo_Fecha()
        Llena_Lista()
        Llena_Combo_Informe()
    End Sub


    Private Sub cmbFederacion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFederacion.SelectedIndexChanged
        Llena_Lista()
    End Sub

    Private Sub cmbTipoCooperativa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTipoCooperativa.SelectedIndexChanged
        Llena_Lista()
    End Sub

    Private Sub CmbFecha_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbFecha.SelectedIndexChanged
        Llena_Lista()
    End Sub

    Private Sub BtImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtImprimir.Click
        Dim Sel As Short
        Dim J As Object
        Dim Msg As String = " periodos "
        ' The report has nine parameters: three fixed ones and six period slots. This caps the
        ' checked periods at six.
        Dim MinofCU As Short = 6
        ' Index 0 of CmbInforme is the "select a report" placeholder with id 0. This branch stops
        ' printing when it is still selected.
        If VB6.GetItemData(CmbInforme, CmbInforme.SelectedIndex) = 0 Then
            MsgBox(BuscaIdioma(688, "Debe seleccionar un informe"), MsgBoxStyle.Information, "Alerta Temprana ")
            Exit Sub
        End If
        Sel = 0
        ' Counts the checked rows. The count must be between one and MinofCU inclusive before
        ' printing.
        For J = 0 To ListFecha.Items.Count - 1
            If ListFecha.GetItemChecked(J) Then Sel = Sel + 1
        Next
        If Sel = 0 Then
            MsgBox(BuscaIdioma(362, "Debe seleccionar un periodo como mínimo"), MsgBoxStyle.Information, "Alerta Temprana ")
            Exit Sub
        End If
        If Sel > MinofCU Then
            If MinofCU = 1 Then
                Msg = " " & BuscaIdioma(265, "periodo") & " "
            End If
            MsgBox("Solo puede seleccionar hasta " & MinofCU & Msg & vbCrLf & "Tiene Seleccionado " & Sel & " Periodos", MsgBoxStyle.Information, "Alerta Temprana ")
            Exit Sub
        End If

        If GNumReporte = 18 Then 'Informe Dinamico 

            Imprimir_Dinamico()
        End If
    End Sub

    Private Sub Imprimir_Dinamico()
        Dim rptdoc As ReportDocument
        Dim Frm As FrmInformes
        Dim J As Integer
        Dim K As Integer

        rptdoc = New ReportDocument
        Frm = New FrmInformes
        If GNumReporte = 18 Then
            ' The .rpt file is checked first, so a missing file shows its path in a message rather
            ' than failing inside Load.
            If Dir$(My.Application.Info.DirectoryPath & "\Reportes\Informe_Dinamico_Instituciones.rpt") = "" Then
                MsgBox(BuscaIdioma(263, "No se encuentra el Archivo") & vbCrLf & My.Application.Info.DirectoryPath & "\Reportes\Informe_Dinamico_Instituciones.rpt", MsgBoxStyle.Critical, "Alerta Temprana ")
                Exit Sub
            End If
            rptdoc.Load(My.Application.Info.DirectoryPath & "\Reportes\Informe_Dinamico_Instituciones.rpt")
            ' Parameter 0 is the report id, 1 is the template id and 2 is the country.
            rptdoc.ParameterFields(0).CurrentValues.AddValue(VB6.GetItemData(CmbInforme, CmbInforme.SelectedIndex))
            rptdoc.ParameterFields(1).CurrentValues.AddValue(VB6.GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex))
            rptdoc.ParameterFields(2).CurrentValues.AddValue(GId_Pais)
            ' K is the next free parameter slot, just after the three fixed ones. Each checked
            ' evaluation fills one slot in list order.
            K = 3
            For J = 0 To ListFecha.Items.Count - 1
                If ListFecha.GetItemChecked(J) Then
                    rptdoc.ParameterFields(K).CurrentValues.AddValue(VB6.GetItemData(ListFecha, J))
                    K += 1
                End If
            Next
            ' Every remaining slot up to index 8 gets 0, so all nine parameters have a value. For
            ' example, two checked rows fill slots 3 and 4, and this loop zeroes slots 5 to 8.
            For J = K To 8 ' 9 es lo que tiene definido el informe Asi que si se aumentan fechas o parametros se debe tocar aqui
                rptdoc.ParameterFields(J).CurrentValues.AddValue(0)
            Next
            Frm.Text = CmbInforme.Text
            ' The viewer form takes the document and is shown modelessly. Clearing the local
            ' variable afterwards drops only this method's reference.
            Frm.Reporte = rptdoc
            Frm.Show()
            rptdoc = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Lists the dynamic reports of the selected template behind an "select a report" entry with id
    ''' 0. BtImprimir rejects that entry, and selecting it here resets any earlier choice after a
    ''' template change.
    ''' </summary>
    Sub Llena_Combo_Informe()
        Dim Resp As Collection
        Dim Informe As ObjetosBD.Informe_DinamicoOBD
        Dim I As Integer
        CmbInforme.Items.Clear()
        Resp = CapaNegocio.ListarCN.Informe_Dinamico(VB6.GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex), GId_Pais, 1)
        CmbInforme.Items.Add(BuscaIdioma(696, "Seleccione un Informe"))
        VB6.SetItemData(CmbInforme, 0, 0)
        For I = 1 To Resp.Count
            Informe = Resp.Item(I)
            CmbInforme.Items.Add(Informe.Descripcion)
            VB6.SetItemData(CmbInforme, I, Informe.Id_Informe_Dinamico)
        Next
        CmbInforme.SelectedIndex = 0
    End Sub


End Class
