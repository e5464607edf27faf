' Maintains the detail lines of a dynamic report: the user picks a template, then one of that
' template's reports, and the grid lists that report's lines. Selection changes cascade through
' change handlers: a template selection refills the report combo, and resetting that combo clears
' the edit boxes and reloads the grid. Clicking a grid row copies its hidden and visible columns
' into the text boxes, and BtGrabar and BtEliminar send them to CapaNegocio. An empty
' txtId_Detalle_Informe_Dinamico makes the next save an insert, and a filled one makes it an
' update. The four marker options open FrmSeleccionDatos modally and read the chosen code and text
' back from the gstrCodigo_Seleccionado and gstrTexto_Seleccionado globals.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Public Class AdmDetalle_Informe_Dinamico
    ''' <summary>
    ''' Row index of the grid row most recently copied into the edit boxes, set in
    ''' Grilla_ClickEvent.
    ''' </summary>
    Dim Fila As Integer

    ''' <summary>
    ''' Sets icons first, then passes each caption through Idioma.BuscaIdioma with a numeric key and
    ''' its current text. The edit buttons then go through the user checks, and the combos are
    ''' filled last, type before template.
    ''' </summary>
    Private Sub AdmDetalle_Informe_Dinamico_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BtAgregar.Image = My.Resources.Resource1.Nuevo
        Me.BtEditar.Image = My.Resources.Resource1.Editar
        Me.BtEliminar.Image = My.Resources.Resource1.Borrar
        Me.BtGrabar.Image = My.Resources.Resource1.Grabar
        Me.BtSalir.Image = My.Resources.Resource1.Salir
        Me.Text = Idioma.BuscaIdioma(693, Me.Text)
        Me.Frame2.Text = Idioma.BuscaIdioma(694, Me.Frame2.Text)
        Me.Label3.Text = Idioma.BuscaIdioma(49, Me.Label3.Text)
        Me.Label4.Text = Idioma.BuscaIdioma(2, Me.Label4.Text)
        Me.Label1.Text = Idioma.BuscaIdioma(695, Me.Label1.Text)
        Me._OptMarcador_1.Text = Idioma.BuscaIdioma(106, Me._OptMarcador_1.Text)
        Me._OptMarcador_2.Text = Idioma.BuscaIdioma(120, Me._OptMarcador_2.Text)
        Me._OptMarcador_3.Text = Idioma.BuscaIdioma(121, Me._OptMarcador_3.Text)
        Me._OptMarcador_4.Text = Idioma.BuscaIdioma(126, Me._OptMarcador_4.Text)
        Me.ToolTip1.SetToolTip(Me.BtAgregar, Idioma.BuscaIdioma(75, "Agregar"))
        Me.ToolTip1.SetToolTip(Me.BtEditar, Idioma.BuscaIdioma(79, "Editar"))
        Me.ToolTip1.SetToolTip(Me.BtGrabar, Idioma.BuscaIdioma(66, "Grabar"))
        Me.ToolTip1.SetToolTip(Me.BtEliminar, Idioma.BuscaIdioma(55, "Eliminar"))
        Me.ToolTip1.SetToolTip(Me.BtSalir, Idioma.BuscaIdioma(67, "Salir"))
        '*****Validaciones Usuario*****
        Validaciones.Valida_Menu_Administracion(Me.BtAgregar)
        Validaciones.Valida_Menu_Administracion(Me.BtEditar)
        Validaciones.Valida_Menu_Administracion(Me.BtGrabar)
        Validaciones.Valida_Menu_Administracion(Me.BtEliminar)
        '*****************************
        Llena_Combo_Tipo()
        ' Filling the template combo may already cascade into the report combo and the grid
        ' through the change handlers.
        Llena_Combo_Plantilla()
        ' With no templates, SelectedIndex stays -1, and reading ItemData for index -1 in
        ' Llena_Combo_Informe must be avoided, so loading stops here.
        If Me.cmbPlantilla.SelectedIndex < 0 Then Exit Sub
        ' When templates exist, the handler has already filled the report list, so this call
        ' rebuilds it once more and leaves the placeholder selected again.
        Llena_Combo_Informe()
    End Sub

    ''' <summary>
    ''' Lists the templates returned for the current GId_Usuario and GId_Pais. Each entry shows
    ''' "id.- description" and keeps the numeric id as ItemData, so later code reads the id and
    ''' never parses the text.
    ''' </summary>
    Private Sub Llena_Combo_Plantilla()
        Dim Plantilla As ObjetosBD.PlantillaOBD, X As Integer
        Dim Lc_Plantilla As Collection

        Me.cmbPlantilla.Items.Clear()
        Lc_Plantilla = CapaNegocio.ListarCN.Listar_Plantilla_Usuario(GId_Usuario, GId_Pais, 0)
        ' The Collection is 1-based and the combo is 0-based, so item X lands at combo index X -
        ' 1. For example, template 7 "Norte" becomes index 0 with text "7.- Norte" and ItemData 7.
        For X = 1 To Lc_Plantilla.Count
            Plantilla = Lc_Plantilla.Item(X)
            Me.cmbPlantilla.Items.Add(Plantilla.Id_Plantilla & ".- " & Plantilla.Descripcion)
            VB6.Support.SetItemData(Me.cmbPlantilla, (X - 1), CInt(Plantilla.Id_Plantilla))
        Next
        ' With at least one template, this assignment already triggers Llena_Combo_Informe
        ' through the change handler.
        If Me.cmbPlantilla.Items.Count > 0 Then Me.cmbPlantilla.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Two fixed entries whose ItemData is one more than their index: Grupo is index 0 with
    ''' ItemData 1, and Tipo de Dato is index 1 with ItemData 2. CmbTipo_SelectedIndexChanged tests
    ''' ItemData, while BtGrabar and Grilla_ClickEvent test the index.
    ''' </summary>
    Private Sub Llena_Combo_Tipo()
        Me.CmbTipo.Items.Clear()
        Me.CmbTipo.Items.Add(Idioma.BuscaIdioma(697, "Grupo"))
        VB6.Support.SetItemData(Me.CmbTipo, 0, 1)
        Me.CmbTipo.Items.Add(Idioma.BuscaIdioma(698, "Tipo de Dato"))
        VB6.Support.SetItemData(Me.CmbTipo, 1, 2)
        ' Selecting index 0 raises CmbTipo_SelectedIndexChanged with ItemData 1, which hides the
        ' marker options and txtItem on startup.
        Me.CmbTipo.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Loads the reports of the selected template for GId_Pais. A placeholder with ItemData 0 goes
    ''' first, and other handlers treat 0 as "no report chosen".
    ''' </summary>
    Private Sub Llena_Combo_Informe()
        Dim Informe As ObjetosBD.Informe_DinamicoOBD, X As Integer
        Dim Lc_Informe As Collection
        Dim Y As Integer

        Me.CmbInforme.Items.Clear()
        ' The template id comes from ItemData, so the cmbPlantilla.SelectedIndex passed here must
        ' be a valid index.
        Lc_Informe = CapaNegocio.ListarCN.Informe_Dinamico(VB6.Support.GetItemData(Me.cmbPlantilla, Me.cmbPlantilla.SelectedIndex), GId_Pais, -1)

        Y = 0
        Me.CmbInforme.Items.Add(Idioma.BuscaIdioma(696, "Seleccione un informe"))
        VB6.Support.SetItemData(Me.CmbInforme, Y, 0)
        ' The placeholder occupies index 0, so collection item X goes to combo index X without an
        ' offset. For example, the first report is index 1 with its Id_Informe_Dinamico as
        ' ItemData.
        For X = 1 To Lc_Informe.Count
            Informe = Lc_Informe.Item(X)
            Me.CmbInforme.Items.Add(Informe.Descripcion)
            VB6.Support.SetItemData(Me.CmbInforme, X, Informe.Id_Informe_Dinamico)
        Next
        ' Selecting the placeholder raises CmbInforme_SelectedIndexChanged, which clears the edit
        ' boxes and reloads the grid for report 0.
        Me.CmbInforme.SelectedIndex = 0
    End Sub

    Private Sub cmbPlantilla_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPlantilla.SelectedIndexChanged
        Llena_Combo_Informe()
    End Sub

    ''' <summary>
    ''' Empties the edit boxes before reloading, so a row loaded from the previous report cannot be
    ''' saved or deleted against the newly selected one.
    ''' </summary>
    Private Sub CmbInforme_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbInforme.SelectedIndexChanged
        Me.txtTitulo.Text = ""
        Me.txtItem.Text = ""
        Me.txtId_Detalle_Informe_Dinamico.Text = ""
        Me.txtOrden.Text = ""
        Llena_Grilla()
    End Sub

    ''' <summary>
    ''' Rebuilds the grid for the selected report. Columns 0, 1 and 5 hold the detail id, report id
    ''' and order at width 0, so they stay out of view but remain available to Grilla_ClickEvent.
    ''' Columns 2 to 4 show text, group and code.
    ''' </summary>
    Private Sub Llena_Grilla()
        Dim DetalleInforme As ObjetosBD.Detalle_Informe_DinamicoOBD, X As Integer
        Dim Lc_DetalleInforme As Collection

        Me.Grilla.Clear()
        Me.Grilla.set_TextMatrix(0, 0, "")
        Me.Grilla.set_TextMatrix(0, 1, "")
        Me.Grilla.set_TextMatrix(0, 2, Idioma.BuscaIdioma(695, "Texto"))
        Me.Grilla.set_TextMatrix(0, 3, Idioma.BuscaIdioma(697, "Grupo"))
        Me.Grilla.set_TextMatrix(0, 4, Idioma.BuscaIdioma(73, "Codigo"))
        Me.Grilla.set_TextMatrix(0, 5, "")
        Me.Grilla.set_ColWidth(0, 0)
        Me.Grilla.set_ColWidth(1, 0)
        Me.Grilla.set_ColAlignment(2, 0)
        Me.Grilla.set_ColWidth(2, 5145)
        Me.Grilla.set_ColWidth(3, 690)
        Me.Grilla.set_ColWidth(4, 1245)
        Me.Grilla.set_ColWidth(5, 0)

        ' The report id is read from ItemData, so the placeholder yields 0 and whatever the
        ' business layer returns for id 0.
        Lc_DetalleInforme = CapaNegocio.ListarCN.Detalle_Informe_Dinamico(VB6.Support.GetItemData(Me.CmbInforme, Me.CmbInforme.SelectedIndex))
        ' Resetting to one row keeps only the header row 0, whose column 1 is blank;
        ' Grilla_ClickEvent relies on that blank to ignore header clicks.
        Me.Grilla.Rows = 1
        For X = 1 To Lc_DetalleInforme.Count
            DetalleInforme = Lc_DetalleInforme.Item(X)
            ' Each detail adds one row, so row N (N >= 1) holds collection item N.
            Me.Grilla.Rows = Me.Grilla.Rows + 1
            Me.Grilla.set_TextMatrix(Me.Grilla.Rows - 1, 0, DetalleInforme.Id_Detalle_Informe_Dinamico)
            Me.Grilla.set_TextMatrix(Me.Grilla.Rows - 1, 1, DetalleInforme.Id_Informe_Dinamico)
            Me.Grilla.set_TextMatrix(Me.Grilla.Rows - 1, 2, DetalleInforme.Texto)
            Me.Grilla.set_TextMatrix(Me.Grilla.Rows - 1, 3, DetalleInforme.Grupo)
            Me.Grilla.set_TextMatrix(Me.Grilla.Rows - 1, 4, DetalleInforme.Codigo)
            Me.Grilla.set_TextMatrix(Me.Grilla.Rows - 1, 5, DetalleInforme.Orden)
            ' CellBackColor colours the cell at the current Row and Col, so the current row is
            ' moved to the new line before colouring.
            Me.Grilla.Row = Me.Grilla.Rows - 1

            ' Lines without a code are painted grey in the visible columns. These are the entries
            ' saved while Grupo was selected, since that choice clears txtItem.
            If DetalleInforme.Codigo = "" Then
                Me.Grilla.Col = 2
                Me.Grilla.CellBackColor = Color.FromArgb(192, 192, 192)
                Me.Grilla.Col = 3
                Me.Grilla.CellBackColor = Color.FromArgb(192, 192, 192)
                Me.Grilla.Col = 4
                Me.Grilla.CellBackColor = Color.FromArgb(192, 192, 192)

            End If
        Next


    End Sub

    ''' <summary>
    ''' ItemData 0 means the placeholder is selected, so there is no report to add to.
    ''' </summary>
    Private Sub BtAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtAgregar.Click
        If VB6.Support.GetItemData(Me.CmbInforme, Me.CmbInforme.SelectedIndex) = 0 Then
            MsgBox("Debe seleccionar un informe", MsgBoxStyle.Information, "Alerta Temprana ")
            Me.CmbInforme.Focus()
            Exit Sub
        End If
        ' Clearing the id box makes the next BtGrabar call an insert, not an update.
        Me.txtTitulo.Text = ""
        Me.txtItem.Text = ""
        Me.txtId_Detalle_Informe_Dinamico.Text = ""
        Me.txtOrden.Text = ""
        Me.txtTitulo.ReadOnly = False
    End Sub

    ''' <summary>
    ''' Only unlocks the title and warns when no row is loaded; the change itself is saved by
    ''' BtGrabar.
    ''' </summary>
    Private Sub BtEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtEditar.Click
        Me.txtTitulo.ReadOnly = False

        If Trim(Me.txtTitulo.Text) = "" Then
            MsgBox(Idioma.BuscaIdioma(363, "Debe seleccionar un registro"), MsgBoxStyle.Information, "Alerta Temprana ")
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Both title and id must be filled, which happens only after Grilla_ClickEvent has loaded a
    ''' data row.
    ''' </summary>
    Private Sub BtEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtEliminar.Click
        If Trim(Me.txtTitulo.Text) = "" Or Me.txtId_Detalle_Informe_Dinamico.Text = "" Then
            MsgBox(Idioma.BuscaIdioma(363, "Debe seleccionar un registro"), MsgBoxStyle.Information, "Alerta Temprana ")
            Exit Sub
        End If
        If MsgBox("¿Esta seguro de eliminar el registro?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            ' Sends the loaded id, report id, trimmed title, a fixed 0, the code and the order
            ' converted with CInt.
            CapaNegocio.EliminarCN.Detalle_Informe_Dinamico(CInt(Me.txtId_Detalle_Informe_Dinamico.Text), VB6.Support.GetItemData(Me.CmbInforme, Me.CmbInforme.SelectedIndex), Trim(Me.txtTitulo.Text), 0, Me.txtItem.Text, CInt(Me.txtOrden.Text))
            MsgBox("Se ha eliminado el datos", MsgBoxStyle.Information, "Alerta Temprana ")
        End If
        ' The boxes are cleared and the grid reloaded whether the user answered Yes or No, so the
        ' row must be clicked again to act on it.
        Me.txtTitulo.Text = ""
        Me.txtItem.Text = ""
        Me.txtId_Detalle_Informe_Dinamico.Text = ""
        Me.txtOrden.Text = ""
        Llena_Grilla()
    End Sub

    Private Sub BtSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checks run in order: a real report, then a non-blank title, then a code when Tipo de Dato
    ''' (index 1) is selected. The first failing check shows its message and stops the save.
    ''' </summary>
    Private Sub BtGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtGrabar.Click

        If VB6.Support.GetItemData(Me.CmbInforme, Me.CmbInforme.SelectedIndex) = 0 Then
            MsgBox(Idioma.BuscaIdioma(688, "Debe seleccionar un informe"), MsgBoxStyle.Information, "Alerta Temprana ")
            Me.CmbInforme.Focus()
            Exit Sub
        End If

        If Trim(Me.txtTitulo.Text) = "" Then
            MsgBox(Idioma.BuscaIdioma(337, "Debe ingresar una descripción"), MsgBoxStyle.Information, "Alerta Temprana ")
            Me.txtTitulo.Focus()
            Exit Sub
        End If


        If Me.CmbTipo.SelectedIndex = 1 And Me.txtItem.Text = "" Then
            MsgBox(Idioma.BuscaIdioma(699, "Debe seleccionar un tipo de dato"), MsgBoxStyle.Information, "Alerta Temprana ")
            Exit Sub
        End If

        ' An empty id means a new line: AgregarCN receives id 0 and order 0. Otherwise ModificarCN
        ' keeps the loaded id and order. Both calls pass 0 as the fourth argument.
        If Me.txtId_Detalle_Informe_Dinamico.Text = "" Then
            CapaNegocio.AgregarCN.Detalle_Informe_Dinamico(0, VB6.Support.GetItemData(Me.CmbInforme, Me.CmbInforme.SelectedIndex), Trim(Me.txtTitulo.Text), 0, Me.txtItem.Text, 0)
        Else
            CapaNegocio.ModificarCN.Detalle_Informe_Dinamico(CInt(Me.txtId_Detalle_Informe_Dinamico.Text), VB6.Support.GetItemData(Me.CmbInforme, Me.CmbInforme.SelectedIndex), Trim(Me.txtTitulo.Text), 0, Me.txtItem.Text, CInt(Me.txtOrden.Text))
        End If
        MsgBox(Idioma.BuscaIdioma(700, "Se ha grabado el registro"), MsgBoxStyle.Information, "Alerta Temprana ")
        ' Clearing the id after saving ensures a second click on BtGrabar inserts a new line and
        ' does not update the same one again.
        Me.txtTitulo.Text = ""
        Me.txtItem.Text = ""
        Me.txtId_Detalle_Informe_Dinamico.Text = ""
        Me.txtOrden.Text = ""
        Me.txtTitulo.ReadOnly = False
        Llena_Grilla()

    End Sub

    ''' <summary>
    ''' Clears the boxes first, so a click that is not on a data row leaves nothing selected.
    ''' </summary>
    Private Sub Grilla_ClickEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles Grilla.ClickEvent
        Me.txtTitulo.Text = ""
        Me.txtItem.Text = ""
        Me.txtId_Detalle_Informe_Dinamico.Text = ""
        Me.txtOrden.Text = ""

        ' The header row has a blank column 1, so clicking row 0 exits here with every box empty.
        If Me.Grilla.get_TextMatrix(Me.Grilla.Row, 1) = "" Then Exit Sub
        Fila = Grilla.Row
        Me.txtId_Detalle_Informe_Dinamico.Text = Me.Grilla.get_TextMatrix(Me.Grilla.Row, 0)
        Me.txtTitulo.Text = Me.Grilla.get_TextMatrix(Me.Grilla.Row, 2)
        Me.txtGrupo.Text = Me.Grilla.get_TextMatrix(Me.Grilla.Row, 3)
        Me.txtItem.Text = Me.Grilla.get_TextMatrix(Me.Grilla.Row, 4)
        Me.txtOrden.Text = Me.Grilla.get_TextMatrix(Me.Grilla.Row, 5)

        ' The code decides the type: an empty code selects Grupo and hides the markers, and a code
        ' selects Tipo de Dato and shows them. Each assignment also raises
        ' CmbTipo_SelectedIndexChanged, which applies the same visibility.
        If Me.txtItem.Text = "" Then
            Me.txtItem.Visible = False
            Me.CmbTipo.SelectedIndex = 0
            Me._OptMarcador_1.Visible = False
            Me._OptMarcador_2.Visible = False
            Me._OptMarcador_3.Visible = False
            Me._OptMarcador_4.Visible = False
        Else
            Me.txtItem.Visible = True
            Me.CmbTipo.SelectedIndex = 1
            Me._OptMarcador_1.Visible = True
            Me._OptMarcador_2.Visible = True
            Me._OptMarcador_3.Visible = True
            Me._OptMarcador_4.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Disables all four options while the modal dialog is open. It then asks FrmSeleccionDatos for
    ''' listing 1 of the selected template, whose ItemData must fit in a Short for CShort.
    ''' </summary>
    Private Sub _OptMarcador_1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _OptMarcador_1.Click
        Me._OptMarcador_1.Enabled = False
        Me._OptMarcador_2.Enabled = False
        Me._OptMarcador_3.Enabled = False
        Me._OptMarcador_4.Enabled = False
        FrmSeleccionDatos.AuxTipoListado = 1
        FrmSeleccionDatos.PId_Plantilla = CShort(VB6.Support.GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex))
        FrmSeleccionDatos.ShowDialog()
        ' A blank selected code leaves the current code and title untouched, so cancelling the
        ' dialog changes nothing.
        If Trim(gstrCodigo_Seleccionado) <> "" Then
            Me.txtItem.Text = Trim(gstrCodigo_Seleccionado)
            Me.txtTitulo.Text = Trim(gstrTexto_Seleccionado)
        End If
        Me._OptMarcador_1.Enabled = True
        Me._OptMarcador_2.Enabled = True
        Me._OptMarcador_3.Enabled = True
        Me._OptMarcador_4.Enabled = True
        ' Unchecking the option leaves no marker selected once the choice has been copied.
        Me._OptMarcador_1.Checked = False
    End Sub

    ''' <summary>
    ''' Same flow as _OptMarcador_1_Click, with listing 2.
    ''' </summary>
    Private Sub _OptMarcador_2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _OptMarcador_2.Click
        Me._OptMarcador_1.Enabled = False
        Me._OptMarcador_2.Enabled = False
        Me._OptMarcador_3.Enabled = False
        Me._OptMarcador_4.Enabled = False
        FrmSeleccionDatos.AuxTipoListado = 2
        FrmSeleccionDatos.PId_Plantilla = CShort(VB6.Support.GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex))
        FrmSeleccionDatos.ShowDialog()
        If Trim(gstrCodigo_Seleccionado) <> "" Then
            Me.txtItem.Text = Trim(gstrCodigo_Seleccionado)
            Me.txtTitulo.Text = Trim(gstrTexto_Seleccionado)
        End If
        Me._OptMarcador_1.Enabled = True
        Me._OptMarcador_2.Enabled = True
        Me._OptMarcador_3.Enabled = True
        Me._OptMarcador_4.Enabled = True
        Me._OptMarcador_2.Checked = False
    End Sub

    ''' <summary>
    ''' Same flow as _OptMarcador_1_Click, with listing 3.
    ''' </summary>
    Private Sub _OptMarcador_3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _OptMarcador_3.Click
        Me._OptMarcador_1.Enabled = False
        Me._OptMarcador_2.Enabled = False
        Me._OptMarcador_3.Enabled = False
        Me._OptMarcador_4.Enabled = False
        FrmSeleccionDatos.AuxTipoListado = 3
        FrmSeleccionDatos.PId_Plantilla = CShort(VB6.Support.GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex))
        FrmSeleccionDatos.ShowDialog()
        If Trim(gstrCodigo_Seleccionado) <> "" Then
            Me.txtItem.Text = Trim(gstrCodigo_Seleccionado)
            Me.txtTitulo.Text = Trim(gstrTexto_Seleccionado)
        End If
        Me._OptMarcador_1.Enabled = True
        Me._OptMarcador_2.Enabled = True
        Me._OptMarcador_3.Enabled = True
        Me._OptMarcador_4.Enabled = True
        Me._OptMarcador_3.Checked = False
    End Sub

    ''' <summary>
    ''' Same flow as _OptMarcador_1_Click, with listing 4.
    ''' </summary>
    Private Sub _OptMarcador_4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _OptMarcador_4.Click
        Me._OptMarcador_1.Enabled = False
        Me._OptMarcador_2.Enabled = False
        Me._OptMarcador_3.Enabled = False
        Me._OptMarcador_4.Enabled = False
        FrmSeleccionDatos.AuxTipoListado = 4
        FrmSeleccionDatos.PId_Plantilla = CShort(VB6.Support.GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex))
        FrmSeleccionDatos.ShowDialog()
        If Trim(gstrCodigo_Seleccionado) <> "" Then
            Me.txtItem.Text = Trim(gstrCodigo_Seleccionado)
            Me.txtTitulo.Text = Trim(gstrTexto_Seleccionado)
        End If
        Me._OptMarcador_1.Enabled = True
        Me._OptMarcador_2.Enabled = True
        Me._OptMarcador_3.Enabled = True
        Me._OptMarcador_4.Enabled = True
        Me._OptMarcador_4.Checked = False
    End Sub

    ''' <summary>
    ''' ItemData 1 (Grupo) hides the markers and the code box and empties the code, so a Grupo line
    ''' is saved with an empty code and later shown grey. ItemData 2 shows them again for choosing a
    ''' data code.
    ''' </summary>
    Private Sub CmbTipo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbTipo.SelectedIndexChanged
        If VB6.Support.GetItemData(Me.CmbTipo, Me.CmbTipo.SelectedIndex) = 1 Then
            Me._OptMarcador_1.Visible = False
            Me._OptMarcador_2.Visible = False
            Me._OptMarcador_3.Visible = False
            Me._OptMarcador_4.Visible = False
            Me.txtItem.Visible = False
            Me.txtItem.Text = ""
        Else
            Me._OptMarcador_1.Visible = True
            Me._OptMarcador_2.Visible = True
            Me._OptMarcador_3.Visible = True
            Me._OptMarcador_4.Visible = True
            Me.txtItem.Visible = True
        End If
    End Sub

    Private Sub Grilla_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Grilla.Enter

    End Sub

    Private Sub _OptMarcador_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _OptMarcador_1.CheckedChanged

    End Sub

    Private Sub _OptMarcador_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _OptMarcador_2.CheckedChanged

    End Sub

    Private Sub BtInsertar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtInsertar.Click

    End Sub
End Class
