' Collects an institution, a year and a template, then opens the goal-entry form with those
' choices. On load it translates captions through BuscaIdioma and fills the template and year
' lists. The institution comes from a picker dialog through shared globals, and its code is kept
' in the text box's Tag. On accept it asks ValidarCN whether goals already exist for this user,
' institution, year, template and country. If none exist, it copies the choices into
' FrmIngresoMetasIndicador, shows that form inside the main MDI window and closes itself.
Imports CapaNegocio
Imports ObjetosBD
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Public Class Datos_IngresoMetasIndicador
    Dim strTiposCtas(16) As String 'Define la cantidad de Cuentas soportadas por el sistema
    Dim VarIndicadores As String
    Dim VarEvaluaciones As String
    Dim AuxId_Evaluacion1, AuxId_Evaluacion2, AuxId_Evaluacion3, AuxId_Evaluacion4 As Long
    Dim AuxMes1, AuxMes2, AuxMes3, AuxMes4 As String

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
        ToolTip1.SetToolTip(BtAceptar, BuscaIdioma(185, "Aceptar"))
        ToolTip1.SetToolTip(BtSalir, BuscaIdioma(67, "Salir"))

        Llena_Combo_Plantilla()
        Llena_Combo_Año()
    End Sub
    Private Sub Llena_Combo_Plantilla()
        Dim i As Integer
        Dim Lista_Plantillas As Collection
        Dim D_Plantilla As PlantillaOBD
        cmbPlantilla.Items.Clear()
        Lista_Plantillas = ListarCN.Listar_Plantilla_Usuario(Globales.GId_Usuario, Globales.GId_Pais, 0)
        For i = 1 To Lista_Plantillas.Count
            D_Plantilla = Lista_Plantillas.Item(i)
            cmbPlantilla.Items.Add(D_Plantilla.Id_Plantilla & ".- " & D_Plantilla.Descripcion)
            ' The Collection is 1-based and the combo is 0-based, so item i is stored at index i -
            ' 1. The template id is attached here, and Accept reads it back from here instead of
            ' parsing the display text.
            VB6.SetItemData(cmbPlantilla, i - 1, D_Plantilla.Id_Plantilla)
        Next
        ' The first template is preselected only when at least one is returned.
        If cmbPlantilla.Items.Count > 0 Then cmbPlantilla.SelectedIndex = 0
    End Sub
    Private Sub CmdInstituciones_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdInstituciones.Click
        FrmInstituciones.ShowDialog()
        ' An empty code leaves the previous institution unchanged. Tag holds the code sent to
        ' validation, and Text holds the shown name.
        If gstrCodigo_Seleccionado <> "" Then
            TxtInstitucion.Tag = gstrCodigo_Seleccionado
            TxtInstitucion.Text = gstrTexto_Seleccionado
        End If
    End Sub

    Private Sub BtAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtAceptar.Click
        If TxtInstitucion.Text = "" Then
            MsgBox(BuscaIdioma(368, "Debe Seleccionar una Institución"), MsgBoxStyle.Information, "Alerta Temprana ")
            TxtInstitucion.Focus()
            Exit Sub
        End If

        ' The year is passed as the text of the selected combo item, and the template is passed as
        ' the id stored by Llena_Combo_Plantilla.
        If ValidarCN.Buscar_MetasIndicador(GId_Usuario, TxtInstitucion.Tag, CmbAño.SelectedItem.ToString, VB6.GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex), Globales.GId_Pais) Then
            MsgBox(BuscaIdioma(742, "Ya existe metas ingresadas para el año seleccionado"), MsgBoxStyle.Exclamation, "Alerta Temprana ")
        Else
            ' The values are written into the target form's default instance before Show, so that
            ' form can read them when it opens.
            FrmIngresoMetasIndicador.txtAño.Text = CmbAño.SelectedItem.ToString
            FrmIngresoMetasIndicador.txtInstitucion.Text = TxtInstitucion.Text
            FrmIngresoMetasIndicador.txtInstitucion.Tag = TxtInstitucion.Tag
            FrmIngresoMetasIndicador.txtPlantilla.Text = cmbPlantilla.SelectedItem.ToString
            FrmIngresoMetasIndicador.txtPlantilla.Tag = VB6.GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex)
            FrmIngresoMetasIndicador.MdiParent = Menu_Principal
            FrmIngresoMetasIndicador.Show()
            Me.Close()
        End If

    End Sub
    Private Sub Llena_Combo_Año()

        CmbAño.Items.Clear()
        ' If the current year is Y, the list holds Y-1, Y and Y+1, and index 1 preselects Y.
        CmbAño.Items.Add(DateAndTime.Year(Today) - 1)
        CmbAño.Items.Add(DateAndTime.Year(Today))
        CmbAño.Items.Add(DateAndTime.Year(Today) + 1)
        CmbAño.SelectedIndex = 1

    End Sub
End Class
