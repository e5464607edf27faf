' Collects an institution, a year and a template, then opens the monitoring goals entry form for
' that choice. On load it translates captions with BuscaIdioma and fills the template and year
' combos. The institution comes from a separate picker dialog through shared global selection
' values. Accept checks the inputs with the business layer, copies the choices onto
' FrmIngresoMetasMonitoreo, shows it inside Menu_Principal and closes this dialog.
Imports CapaNegocio
Imports ObjetosBD
Imports Microsoft.VisualBasic.Compatibility.VB6

Public Class Datos_IngresoMetasMonitoreo
    Dim strTiposCtas(16) As String
    Dim VarIndicadores As String
    Dim VarEvaluaciones As String
    Dim AuxId_Evaluacion1 As Long
    Dim AuxId_Evaluacion2 As Long
    Dim AuxId_Evaluacion3 As Long
    Dim AuxId_Evaluacion4 As Long
    Dim AuxMes1, AuxMes2 As String
    Dim AuxMes3, AuxMes4 As String
    Private Sub BtSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtSalir.Click
        Me.Close()
    End Sub

    Private Sub Datos_Expectativas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BtAceptar.Image = My.Resources.Resource1.aceptar
        BtSalir.Image = My.Resources.Resource1.Salir

        Frame1.Text = BuscaIdioma(732, Frame1.Text)
        Label1.Text = BuscaIdioma(49, Label1.Text)
        Label2.Text = BuscaIdioma(188, Label2.Text)
        Label3.Text = BuscaIdioma(733, Label3.Text)
        RbManual.Text = BuscaIdioma(734, RbManual.Text)
        RbAutomatico.Text = BuscaIdioma(735, RbAutomatico.Text)

        ToolTip1.SetToolTip(BtAceptar, BuscaIdioma(185, "Aceptar"))
        ToolTip1.SetToolTip(BtSalir, BuscaIdioma(67, "Salir"))
        Llena_Combo_Plantilla()
        Llena_Combo_Año()
    End Sub

    Private Sub Llena_Combo_Plantilla()

        cmbPlantilla.Items.Clear()
        Dim Plantillas As Collection
        Plantillas = ListarCN.Listar_Plantilla_Usuario(GId_Usuario, GId_Pais, 0)

        ' The Collection is 1-based while combo items are 0-based, so the template at collection
        ' position 1 goes to combo item 0 and its Id_Plantilla is stored there as item data.
        For I = 1 To Plantillas.Count
            Dim Plantilla As PlantillaOBD
            Plantilla = Plantillas(I)

            cmbPlantilla.Items.Add(Plantilla.Id_Plantilla & ".- " & Plantilla.Descripcion)
            Call SetItemData(cmbPlantilla, I - 1, Plantilla.Id_Plantilla)
        Next
        ' With no templates for the user, index 0 does not exist, so nothing is selected.
        If cmbPlantilla.Items.Count > 0 Then
            cmbPlantilla.SelectedIndex = 0
        End If

    End Sub

    Private Sub CmdInstituciones_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdInstituciones.Click
        FrmInstituciones.ShowDialog()
        ' The picker returns its choice through the globals. An empty code means nothing was
        ' picked, so the previously chosen institution is kept. Tag holds the code and Text holds
        ' the display name.
        If gstrCodigo_Seleccionado <> "" Then
            TxtInstitucion.Tag = gstrCodigo_Seleccionado
            TxtInstitucion.Text = gstrTexto_Seleccionado
        End If
    End Sub

    Private Sub BtAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtAceptar.Click
        ' Only Text is checked here. The code in Tag is what the later checks and the goals form
        ' receive.
        If TxtInstitucion.Text = "" Then
            MsgBox(BuscaIdioma(368, "Debe Seleccionar una Institución"), MsgBoxStyle.Information, "Alerta Temprana ")
            TxtInstitucion.Focus()
            Exit Sub
        End If
        ' Entry is refused when goals already exist for this user, institution, year, template and
        ' country.
        If ValidarCN.Buscar_MetasMonitoreo(GId_Usuario, TxtInstitucion.Tag, CmbAño.SelectedItem.ToString, GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex), GId_Pais) = True Then
            MsgBox(BuscaIdioma(742, "Ya existe metas ingresadas para el año seleccionado"), MsgBoxStyle.Exclamation, "Alerta Temprana ")
            Exit Sub
        End If
        If RbAutomatico.Checked = True Then
            ' Automatic generation also needs the December evaluation that the check looks up.
            ' Manual mode skips this check.
            If ValidarCN.Buscar_Evaluacion_Diciembre_MetasMonitoreo(TxtInstitucion.Tag, CmbAño.SelectedItem.ToString, GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex), GId_Pais) = False Then
                MsgBox(BuscaIdioma(743, "No existe evaluacion ingresada para el mes de diciembre del año anterior al año seleccionado para poder generar las metas automaticamente"), MsgBoxStyle.Exclamation, "Alerta Temprana ")
                Exit Sub
            End If
        End If

        FrmIngresoMetasMonitoreo.txtAño.Text = CmbAño.SelectedItem.ToString
        FrmIngresoMetasMonitoreo.txtInstitucion.Text = TxtInstitucion.Text
        FrmIngresoMetasMonitoreo.txtInstitucion.Tag = TxtInstitucion.Tag
        FrmIngresoMetasMonitoreo.txtPlantilla.Text = cmbPlantilla.SelectedItem.ToString
        FrmIngresoMetasMonitoreo.txtPlantilla.Tag = GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex)

        ' AuxTipo_Metas is 1 for manual and 2 for automatic. If neither button is checked, the
        ' goals form keeps whatever value it already had.
        If RbManual.Checked = True Then
            FrmIngresoMetasMonitoreo.AuxTipo_Metas = 1
        End If
        If RbAutomatico.Checked = True Then
            FrmIngresoMetasMonitoreo.AuxTipo_Metas = 2
        End If

        ' The goals form is shown inside the main MDI window before this dialog closes, so it
        ' stays open afterwards.
        FrmIngresoMetasMonitoreo.MdiParent = Menu_Principal
        FrmIngresoMetasMonitoreo.Show()
        Me.Close()
    End Sub

    Private Sub Llena_Combo_Año()

        CmbAño.Items.Clear()
        ' Offers the previous, current and next year. For a current year Y the items are Y-1, Y
        ' and Y+1, and index 1 preselects Y.
        CmbAño.Items.Add(Year(Today) - 1)

        CmbAño.Items.Add(Year(Today))

        CmbAño.Items.Add(Year(Today) + 1)

        CmbAño.SelectedIndex = 1
    End Sub
End Class
