' Lets the user choose a template, a dynamic report for that template, an institution and up to
' six of its evaluation periods, then loads a Crystal Reports file, fills its parameters and shows
' it in a separate report form. Loading fills the template combo, and selecting a template refills
' both the period list and the report combo. Picking an institution through a dialog also refills
' the period list. Printing validates the choices before building the report. Ids travel as item
' data on the combos and list, alongside the globals for user, country, report number and the
' dialog's selection.
Imports CapaNegocio
Imports ObjetosBD
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.Shared
Imports Microsoft.VisualBasic.Compatibility.VB6
Public Class Datos_Reporte_Dinamico
    Private Sub BtSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtSalir.Click
        Me.Close()
    End Sub

    Private Sub Datos_Reporte_Dinamico_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BtImprimir.Image = My.Resources.Resource1.Printer
        Me.BtSalir.Image = My.Resources.Resource1.Salir

        Me.Frame1.Text = BuscaIdioma(187, Me.Frame1.Text)
        Me.Label1.Text = BuscaIdioma(49, Me.Label1.Text)
        Me.Label2.Text = BuscaIdioma(188, Me.Label2.Text)
        Me.Fecha.Text = BuscaIdioma(69, Me.Fecha.Text)

        ToolTip1.SetToolTip(Me.BtImprimir, BuscaIdioma(51, "Imprimir"))
        ToolTip1.SetToolTip(Me.BtSalir, BuscaIdioma(67, "Salir"))

        Me.ListFecha.Items.Clear()
        Me.CmbInforme.Items.Clear()
        Me.TxtInstitucion.Text = ""
        ' Tag starts at 0, but Llena_Lista decides whether an institution exists from the empty
        ' Text, not from this Tag.
        Me.TxtInstitucion.Tag = 0

        ' Setting SelectedIndex to 0 inside this call raises cmbPlantilla_SelectedIndexChanged,
        ' which fills the period list and the report combo; with no templates, CmbInforme stays
        ' empty.
        Llena_Combo_Plantilla()

    End Sub

    Private Sub Llena_Combo_Plantilla()
        Me.cmbPlantilla.Items.Clear()
        Dim cPlantilla As Collection
        Dim oPlantilla As PlantillaOBD

        cPlantilla = ListarCN.Listar_Plantilla_Usuario(gId_Usuario, gId_Pais, 0)
        ' The Collection is 1-based while combo indices are 0-based, hence i - 1 for the item
        ' data.
        For i As Integer = 1 To cPlantilla.Count()
            oPlantilla = cPlantilla.Item(i)
            Me.cmbPlantilla.Items.Add(CStr(oPlantilla.Id_Plantilla) + ".- " + oPlantilla.Descripcion)
            SetItemData(Me.cmbPlantilla, i - 1, oPlantilla.Id_Plantilla)

        Next i

        If Me.cmbPlantilla.Items.Count > 0 Then
            Me.cmbPlantilla.SelectedIndex = 0
        End If
    End Sub

    Private Sub Llena_Combo_Informe()
        Me.CmbInforme.Items.Clear()
        Dim cInforme_Dinamico As Collection
        Dim oInforme As Informe_DinamicoOBD

        cInforme_Dinamico = ListarCN.Informe_Dinamico(GetItemData(Me.cmbPlantilla, Me.cmbPlantilla.SelectedIndex), gId_Pais, 1)
        ' A placeholder with item data 0 takes index 0, so report i lands at combo index i;
        ' BtImprimir_Click treats item data 0 as "no report chosen".
        Me.CmbInforme.Items.Add(BuscaIdioma(696, "Seleccione un Informe"))
        SetItemData(Me.CmbInforme, 0, 0)
        For i As Integer = 1 To cInforme_Dinamico.Count
            oInforme = cInforme_Dinamico.Item(i)
            Me.CmbInforme.Items.Add(oInforme.Descripcion)
            SetItemData(Me.CmbInforme, i, oInforme.Id_Informe_Dinamico)
        Next

        Me.CmbInforme.SelectedIndex = 0
    End Sub

    Private Sub CmdInstituciones_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdInstituciones.Click

        FrmInstituciones.ShowDialog()

        ' The dialog returns its choice through globals; an empty code leaves the current
        ' institution and period list unchanged.
        If gstrCodigo_Seleccionado <> "" Then
            Me.TxtInstitucion.Tag = gstrCodigo_Seleccionado
            Me.TxtInstitucion.Text = gstrTexto_Seleccionado
            Llena_Lista()
        End If

    End Sub

    Private Sub Llena_Lista()
        Dim cFecha As Collection
        Dim oFecha As EvaluacionOBD
        Dim Id_Institucion As Short

        If Me.cmbPlantilla.SelectedIndex = -1 Then
            Exit Sub
        End If

        If Trim(Me.TxtInstitucion.Text) = "" Then
            Me.ListFecha.Items.Clear()
            Exit Sub

        Else
            ' Tag holds the code string from the dialog and is converted implicitly to Short here.
            Id_Institucion = Me.TxtInstitucion.Tag
        End If

        Me.ListFecha.Items.Clear()

        cFecha = ListarCN.Fechas_Evaluaciones_Instituciones(Id_Institucion, GetItemData(Me.cmbPlantilla, Me.cmbPlantilla.SelectedIndex), gId_Pais, 1, gId_Usuario)
        For i As Integer = 1 To cFecha.Count
            oFecha = cFecha.Item(i)
            Me.ListFecha.Items.Add(oFecha.Fecha_Contable)
            SetItemData(Me.ListFecha, i - 1, oFecha.Id_Evaluacion)
        Next

    End Sub

    Private Sub BtImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtImprimir.Click
        Dim Reporte As String = " periodos "
        Dim Numero_Elementos As Short
        ' Six periods at most, matching parameter slots 3 through 8 that Imprimir_Dinamico fills.
        Dim Cuantos_Permitidos As Short = 7 - 1

        If GetItemData(Me.CmbInforme, Me.CmbInforme.SelectedIndex) = 0 Then
            MsgBox(BuscaIdioma(688, "Debe seleccionar un informe"), MsgBoxStyle.Information, "Alerta Temprana ")
            Exit Sub
        End If

        Numero_Elementos = 0
        For indice As Object = 0 To Me.ListFecha.Items.Count - 1
            If Me.ListFecha.GetItemChecked(indice) = True Then
                Numero_Elementos = Numero_Elementos + 1
            End If
        Next indice

        If Numero_Elementos = 0 Then
            MsgBox(BuscaIdioma(362, "Debe seleccionar un periodo como mínimo"), MsgBoxStyle.Information, "Alerta Temprana ")
            Exit Sub
        End If

        If Numero_Elementos > Cuantos_Permitidos Then

            ' With the limit at 6 this never applies, so the plural " periodos " is shown.
            If Cuantos_Permitidos = 1 Then
                Reporte = " " + BuscaIdioma(265, "periodo") + " "
            End If

            MsgBox("Solo puede seleccionar hasta " + CStr(Cuantos_Permitidos) + Reporte + vbNewLine + _
                   "Tiene Seleccionado " + CStr(Numero_Elementos) + " Periodos", MsgBoxStyle.Information, "Alerta Temprana ")
            Exit Sub
        End If

        ' Only report number 17 leads to printing; other values do nothing here.
        If gNumReporte = 17 Then
            Imprimir_Dinamico()
        End If

    End Sub

    Private Sub Imprimir_Dinamico()
        Dim rptDocument As CrystalDecisions.CrystalReports.Engine.ReportDocument = New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim Indice_Combo As Integer
        Dim Elemento As Integer
        Dim Form As FrmInformes = New FrmInformes


        If gNumReporte = 17 Then
            If Dir$(My.Application.Info.DirectoryPath & "\Reportes\Informe_Dinamico.rpt") = "" Then
                MsgBox(BuscaIdioma(263, "No se encuentra el Archivo") & vbNewLine & My.Application.Info.DirectoryPath & "\Reportes\Informe_Dinamico.rpt", MsgBoxStyle.Critical, "Alerta Temprana ")
                Exit Sub
            End If

            ' Parameter layout: 0 report id, 1 template id, 2 country, then 3 to 8 one evaluation
            ' id each.
            rptDocument.Load(My.Application.Info.DirectoryPath + "\Reportes\Informe_Dinamico.rpt")

            rptDocument.ParameterFields(0).CurrentValues.AddValue(GetItemData(Me.CmbInforme, Me.CmbInforme.SelectedIndex))
            rptDocument.ParameterFields(1).CurrentValues.AddValue(GetItemData(Me.cmbPlantilla, Me.cmbPlantilla.SelectedIndex))
            rptDocument.ParameterFields(2).CurrentValues.AddValue(gId_Pais)
            Elemento = 3
            ' Checked periods fill slots in list order; for example, items 1 and 4 checked put
            ' their ids in slots 3 and 4 and leave Elemento at 5.
            For Indice_Combo = 0 To Me.ListFecha.Items.Count - 1
                If Me.ListFecha.GetItemChecked(Indice_Combo) = True Then
                    rptDocument.ParameterFields(Elemento).CurrentValues.AddValue(GetItemData(Me.ListFecha, Indice_Combo))
                    Elemento = Elemento + 1
                End If
            Next

            ' Continuing the example, slots 5 to 8 receive 0, so all six period parameters carry a
            ' value even when fewer periods are checked.
            For Indice_Combo = Elemento To 8
                rptDocument.ParameterFields(Indice_Combo).CurrentValues.AddValue(0)
            Next

            Form.Text = Me.CmbInforme.Text
            ' The report form keeps the document; clearing the local variable afterwards only
            ' drops this method's reference.
            Form.Reporte = rptDocument
            Form.Show()
            rptDocument = Nothing
        End If
    End Sub

    ''' <summary>
    ''' The period list is refreshed before the report combo, and both use the newly selected
    ''' template id.
    ''' </summary>
    Private Sub cmbPlantilla_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPlantilla.SelectedIndexChanged
        Llena_Lista()
        Llena_Combo_Informe()
    End Sub
End Class
