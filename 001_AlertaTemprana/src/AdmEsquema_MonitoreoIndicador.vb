' Manages which indicators belong to a chosen template for the current user's country. On load it
' localizes the captions, runs the administration-menu check on the add and delete buttons, and
' fills the template combo. Choosing a template rebuilds the indicator grid. Clicking a grid row
' puts its code in txtId_Indicador, which delete needs, while add takes its code from
' gstrCodigo_Seleccionado after a selection dialog closes. Every add or delete ends by rebuilding
' the grid.
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports ObjetosBD

Public Class AdmEsquema_MonitoreoIndicador

    Private Sub AdmDetalle_Informe_Dinamico_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BtAgregar.Image = My.Resources.Resource1.Nuevo
        BtEliminar.Image = My.Resources.Resource1.Borrar
        BtSalir.Image = My.Resources.Resource1.Salir

        Me.Text = Idioma.BuscaIdioma(790, Me.Text)
        Frame2.Text = Idioma.BuscaIdioma(789, Frame2.Text)
        Label3.Text = Idioma.BuscaIdioma(49, Label3.Text)
        Label1.Text = Idioma.BuscaIdioma(106, Label1.Text)

        Validaciones.Valida_Menu_Administracion(BtAgregar)
        Validaciones.Valida_Menu_Administracion(BtEliminar)

        ToolTip1.SetToolTip(BtAgregar, Idioma.BuscaIdioma(75, "Agregar"))
        ToolTip1.SetToolTip(BtEliminar, Idioma.BuscaIdioma(55, "Eliminar"))
        ToolTip1.SetToolTip(BtSalir, Idioma.BuscaIdioma(67, "Salir"))

        Llena_Combo_Plantilla()
    End Sub

    Private Sub Llena_Combo_Plantilla()
        Dim I As Integer
        Dim colección As Collection
        Dim ClsPlantilla As PlantillaOBD

        cmbPlantilla.Items.Clear()

        ' The list comes from the current user and country held in Globales.
        colección = CapaNegocio.ListarCN.Listar_Plantilla_Usuario(Globales.GId_Usuario, Globales.GId_Pais, 0)
        For I = 1 To colección.Count
            ClsPlantilla = colección.Item(I)
            cmbPlantilla.Items.Add(ClsPlantilla.Id_Plantilla & ".- " & ClsPlantilla.Descripcion)
            ' The collection is 1-based but combo indexes start at 0, so the template at I=1
            ' stores its Id_Plantilla as item data of index 0.
            SetItemData(cmbPlantilla, I - 1, ClsPlantilla.Id_Plantilla)
        Next I
        ' Setting index 0 raises SelectedIndexChanged, which fills the grid. With no templates
        ' nothing is selected.
        If cmbPlantilla.Items.Count > 0 Then cmbPlantilla.SelectedIndex = 0
    End Sub

    Private Sub cmbPlantilla_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPlantilla.SelectedIndexChanged
        ' Clearing the code means a row picked under the old template cannot be deleted under the
        ' new one.
        txtId_Indicador.Text = ""
        Llena_Grilla()
    End Sub

    Private Sub Llena_Grilla()
        Dim colección As Collection
        Dim ClsClasificadores As IndicadorOBD
        Dim I As Integer

        Grilla.Clear()

        Grilla.set_TextMatrix(0, 0, Idioma.BuscaIdioma(73, "Codigo"))
        Grilla.set_TextMatrix(0, 1, Idioma.BuscaIdioma(74, "Descripcion"))
        Grilla.set_ColWidth(0, 1600)
        Grilla.set_ColWidth(1, 5000)

        ' The selected template's Id_Plantilla is read from the combo item data, not parsed from
        ' the item text.
        colección = CapaNegocio.ListarCN.Esquema_MetasIndicador(GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex), GId_Pais)

        ' Only the header row is kept, and each indicator appends one row, so three indicators
        ' give Rows = 4 with data in rows 1 to 3.
        Grilla.Rows = 1

        For I = 1 To colección.Count
            ClsClasificadores = colección.Item(I)
            Grilla.Rows = Grilla.Rows + 1
            Grilla.set_TextMatrix(Grilla.Rows - 1, 0, ClsClasificadores.Id_Indicador)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 1, ClsClasificadores.Descripcion)
            ' The current row ends on the last indicator added.
            Grilla.Row = Grilla.Rows - 1
        Next I
    End Sub

    Private Sub BtAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtAgregar.Click
        ' The old selection is cleared first so that no stale code stays in the text box.
        txtId_Indicador.Text = ""

        FrmSeleccionDatos.AuxTipoListado = 1
        ' The dialog is shown modally, so it gets the list type and the template id, as a Short,
        ' before it opens.
        FrmSeleccionDatos.PId_Plantilla = CShort(GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex))
        FrmSeleccionDatos.ShowDialog()

        ' A record is saved only when the dialog has left a non-blank code in the global variable.
        If Trim(gstrCodigo_Seleccionado) <> "" Then
            Call CapaNegocio.AgregarCN.Esquema_MetasIndicador(gstrCodigo_Seleccionado, GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex), GId_Pais)
            MsgBox(Idioma.BuscaIdioma(720, "Se ha grabado el dato"), MsgBoxStyle.Information, "Alerta Temprana ")
        End If

        Llena_Grilla()
    End Sub

    Private Sub BtEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtEliminar.Click
        If Trim(txtId_Indicador.Text) = "" Then
            MsgBox(Idioma.BuscaIdioma(363, "Debe seleccionar un registro"), MsgBoxStyle.Information, "Alerta Temprana ")
            Exit Sub
        End If

        ' The record is deleted only on Yes, but the selection is cleared and the grid reloaded
        ' either way.
        If MsgBox("¿Esta seguro de eliminar el registro?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Call CapaNegocio.EliminarCN.Esquema_MetasIndicador(txtId_Indicador.Text, GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex), GId_Pais)
            MsgBox("Se ha eliminado el datos", MsgBoxStyle.Information, "Alerta Temprana ")
        End If

        txtId_Indicador.Text = ""
        Llena_Grilla()
    End Sub

    Private Sub BtSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtSalir.Click
        Me.Close()
    End Sub

    Private Sub Grilla_ClickEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles Grilla.ClickEvent
        txtId_Indicador.Text = ""
        ' A blank code cell leaves the text box empty, so delete will refuse to go on.
        If Grilla.get_TextMatrix(Grilla.Row, 0) <> "" Then
            txtId_Indicador.Text = Grilla.get_TextMatrix(Grilla.Row, 0)
        End If
    End Sub
End Class
