' Maintains the items of a selected template's financial-statement scheme, shown in five grids.
' The selected tab's index plus one is the scheme type sent to the business layer: 1 Activos, 2
' Pasivos, 3 Patrimonios, 4 Ingresos, 5 Gastos. Loading fills the sum combo, then the template
' combo, then every grid, and picking a template or entering any tab reloads all five grids and
' clears the edit fields. Clicking a grid row copies its hidden id, order and sum flag into the
' text boxes and remembers the row in Fila; the toolbar buttons then add, insert above that row,
' modify or delete through CapaNegocio and reload. The text boxes and BtInsertar's visibility are
' the state the handlers share, and the two option buttons fill the title and code from a modal
' selection form through global variables.
Imports Microsoft.VisualBasic.Compatibility.VB6

Public Class AdmEsquema_Monitoreo_EstadosFinancieros
    ''' <summary>
    ''' Grid row of the last clicked item that had a description; it is set only by Click_Grilla and
    ''' read by BtInsertar_Click as the row above which a blank line is opened.
    ''' </summary>
    Dim Fila As Int16
   
    Private Sub AdmEsquema_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BtAgregar.Image = My.Resources.Resource1.Nuevo ' Cargamos las imagenes almenu de navegación
        BtEditar.Image = My.Resources.Resource1.Editar
        BtEliminar.Image = My.Resources.Resource1.Borrar
        BtGrabar.Image = My.Resources.Resource1.Grabar
        BtSalir.Image = My.Resources.Resource1.Salir
        ' Each caption is looked up by its numeric key in Idioma, with the current text or the
        ' given literal as the fallback.
        Me.Text = Idioma.BuscaIdioma(793, Me.Text)
        Frame2.Text = Idioma.BuscaIdioma(793, Frame2.Text)
        Label3.Text = Idioma.BuscaIdioma(49, Label3.Text)
        Label1.Text = Idioma.BuscaIdioma(695, Label1.Text)
        Label2.Text = Idioma.BuscaIdioma(73, Label2.Text)
        BtInsertar.Text = Idioma.BuscaIdioma(799, "Insertar Fila")

        _OptMarcador_2.Text = Idioma.BuscaIdioma(120, _OptMarcador_2.Text)
        _OptMarcador_4.Text = Idioma.BuscaIdioma(126, _OptMarcador_4.Text)
        ToolTip1.SetToolTip(BtAgregar, Idioma.BuscaIdioma(75, "Agregar"))
        ToolTip1.SetToolTip(BtEditar, Idioma.BuscaIdioma(79, "Editar"))
        ToolTip1.SetToolTip(BtGrabar, Idioma.BuscaIdioma(66, "Grabar"))
        ToolTip1.SetToolTip(BtEliminar, Idioma.BuscaIdioma(55, "Eliminar"))
        ToolTip1.SetToolTip(BtSalir, Idioma.BuscaIdioma(67, "Salir"))
        ' Each button is passed to Validaciones, which decides its availability for the current
        ' user's administration menu.
        Validaciones.Valida_Menu_Administracion(BtAgregar)
        Validaciones.Valida_Menu_Administracion(BtEditar)
        Validaciones.Valida_Menu_Administracion(BtGrabar)
        Validaciones.Valida_Menu_Administracion(BtEliminar)
        Validaciones.Valida_Menu_Administracion(BtInsertar)
        ' Order matters here. Selecting the first template raises
        ' cmbPlantilla_SelectedIndexChanged, which reloads the grids and sets
        ' CmbSumar.SelectedIndex to 1, so CmbSumar must already hold its two items or that
        ' assignment throws. The explicit reload below also covers an empty template list, where
        ' no selection event fires.
        Llena_Combo_Tipo()
        Llena_Combo_Plantilla()
        Llenar_Inicializar_Grillas()
    End Sub

    ''' <summary>
    ''' Rebuilds all five grids from the selected template and returns the form to its idle state:
    ''' fields cleared and locked, options hidden, insert allowed again. Every save, delete,
    ''' template change and tab entry calls this, so any of them discards a blank row opened by
    ''' BtInsertar.
    ''' </summary>
    Private Sub Llenar_Inicializar_Grillas()
        Llena_Grilla(GrillaActivos, 1)
        Llena_Grilla(GrillaPasivos, 2)
        Llena_Grilla(GrillaPatrimonios, 3)
        Llena_Grilla(GrillaIngresos, 4)
        Llena_Grilla(GrillaGastos, 5)
        txtTitulo.Text = ""
        txtItem.Text = ""
        txtId_Esquema.Text = ""
        txtOrden.Text = ""
        txtTitulo.Enabled = False
        txtItem.Enabled = False
        _OptMarcador_2.Visible = False
        _OptMarcador_4.Visible = False
        BtInsertar.Visible = True
        ' Defaults the sum choice to index 1, the Sumar entry, so a new item sums unless the user
        ' changes it.
        CmbSumar.SelectedIndex = 1

    End Sub
    Private Sub Llena_Combo_Plantilla()
        Dim ListaPlantillas As Collection
        Dim PlantillaBD As ObjetosBD.PlantillaOBD
        Dim Contador As Integer

        cmbPlantilla.Items.Clear()
        ' Templates are fetched for the current user and country, with 0 passed as the third
        ' argument.
        ListaPlantillas = CapaNegocio.ListarCN.Listar_Plantilla_Usuario(Globales.GId_Usuario, Globales.GId_Pais, 0)
        For Contador = 1 To ListaPlantillas.Count
            PlantillaBD = ListaPlantillas.Item(Contador)
            cmbPlantilla.Items.Add(PlantillaBD.Id_Plantilla & ".- " & PlantillaBD.Descripcion)
            ' The template id is stored as item data at the zero-based combo index while the
            ' Collection is read one-based, hence Contador - 1. Other handlers read the id back
            ' with GetItemData instead of parsing the text.
            SetItemData(cmbPlantilla, Contador - 1, PlantillaBD.Id_Plantilla)
        Next Contador
        ' With an empty template list there is no index 0, so the combo is left without a selection.
        If cmbPlantilla.Items.Count > 0 Then
            cmbPlantilla.SelectedIndex = 0
        End If
    End Sub
    Private Sub Llena_Combo_Tipo()
        CmbSumar.Items.Clear()

        ' Item data equals the flag value later sent as Suma: index 0 carries 0 (No Sumar) and
        ' index 1 carries 1 (Sumar).
        CmbSumar.Items.Add(Idioma.BuscaIdioma(745, "No Sumar"))
        SetItemData(CmbSumar, 0, 0)
        CmbSumar.Items.Add(Idioma.BuscaIdioma(178, "Sumar"))
        SetItemData(CmbSumar, 1, 1)

        CmbSumar.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Column layout relied on by the other handlers: 0 Id_Esquema, 1 description, 2 code, 3 sum
    ''' text, 4 Suma flag, 5 Orden, 6 unused. Columns 0, 4, 5 and 6 have zero width, so they hold
    ''' data without showing it.
    ''' </summary>
    Private Sub Llena_Grilla(ByVal Grilla As AxMSFlexGridLib.AxMSFlexGrid, ByVal Tipo_Esquema As Integer)
        Dim ListaEsquema As Collection
        Dim EsquemaBD As ObjetosBD.EsquemaOBD
        Dim Contador As Integer

        Grilla.Clear()
        Grilla.Cols = 7
        Grilla.set_TextMatrix(0, 0, "")
        Grilla.set_TextMatrix(0, 1, Idioma.BuscaIdioma(74, "Descripción"))
        Grilla.set_TextMatrix(0, 2, Idioma.BuscaIdioma(73, "Codigo"))
        Grilla.set_TextMatrix(0, 3, "")
        Grilla.set_TextMatrix(0, 4, "")
        Grilla.set_TextMatrix(0, 5, "")
        Grilla.set_TextMatrix(0, 6, "")
        Grilla.set_ColWidth(0, 0)
        Grilla.set_ColWidth(1, 3720)
        Grilla.set_ColWidth(2, 1590)
        Grilla.set_ColWidth(3, 1020)
        Grilla.set_ColWidth(4, 0)
        Grilla.set_ColWidth(5, 0)
        Grilla.set_ColWidth(6, 0)

        ' With no template selected, only the header row remains, so the grid reads as empty.
        If cmbPlantilla.SelectedIndex < 0 Then
            Grilla.Rows = 1
            Exit Sub
        End If
        ' Items come back for the chosen template id, the current country and this grid's scheme
        ' type. They are appended in collection order, one row per item, starting at row 1.
        ListaEsquema = CapaNegocio.ListarCN.Esquema(GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex), Globales.GId_Pais, Tipo_Esquema)
        Grilla.Rows = 1
        For Contador = 1 To ListaEsquema.Count
            EsquemaBD = ListaEsquema.Item(Contador)

            Grilla.Rows = Grilla.Rows + 1
            Grilla.set_TextMatrix(Grilla.Rows - 1, 0, EsquemaBD.Id_Esquema)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 1, EsquemaBD.Descripcion)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 2, EsquemaBD.Id_Codigo)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 3, IIf(EsquemaBD.Suma = 0, Idioma.BuscaIdioma(745, "No Sumar"), Idioma.BuscaIdioma(178, "Sumar")))
            Grilla.set_TextMatrix(Grilla.Rows - 1, 4, EsquemaBD.Suma)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 5, EsquemaBD.Orden)
            ' CellBackColor applies to the current Row and Col, so the new row is made current
            ' before the shading below.
            Grilla.Row = Grilla.Rows - 1

            ' Summing items get the fixed OLE color on columns 1 to 4, which sets them apart from
            ' plain items.
            If EsquemaBD.Suma = 1 Then
                Grilla.Col = 1
                Grilla.CellBackColor = ColorTranslator.FromOle(12632256)
                Grilla.Col = 2
                Grilla.CellBackColor = ColorTranslator.FromOle(12632256)
                Grilla.Col = 3
                Grilla.CellBackColor = ColorTranslator.FromOle(12632256)
                Grilla.Col = 4
                Grilla.CellBackColor = ColorTranslator.FromOle(12632256)
            End If
        Next Contador
    End Sub

    ''' <summary>
    ''' Prepares a new item. An empty txtId_Esquema is what later makes BtGrabar add instead of
    ''' modify, and the options are shown so the title and code can be picked from the selection
    ''' form.
    ''' </summary>
    Private Sub BtAgregar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtAgregar.Click
        txtTitulo.Text = ""
        txtItem.Text = ""
        txtId_Esquema.Text = ""
        txtOrden.Text = ""
        txtTitulo.Enabled = True
        txtItem.Enabled = True
        _OptMarcador_2.Visible = True
        _OptMarcador_4.Visible = True
    End Sub

    ''' <summary>
    ''' The option buttons are shown only when a row has been loaded into txtTitulo; nothing is
    ''' written here, since saving is left to BtGrabar.
    ''' </summary>
    Private Sub BtEditar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtEditar.Click
        txtTitulo.Enabled = True
        txtItem.Enabled = True

        If Trim(txtTitulo.Text) = "" Then
            MsgBox(Idioma.BuscaIdioma(363, "Debe seleccionar un registro"), MsgBoxStyle.Information, "Alerta Temprana ")
            Exit Sub
        End If
        _OptMarcador_2.Visible = True
        _OptMarcador_4.Visible = True
    End Sub

    Private Sub BtEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtEliminar.Click

        ' Both a title and an id are required, so a blank or not yet saved item cannot be deleted.
        If Trim(txtTitulo.Text) = "" Or txtId_Esquema.Text = "" Then
            MsgBox(Idioma.BuscaIdioma(363, "Debe seleccionar un registro"), MsgBoxStyle.Information, "Alerta Temprana ")
            Exit Sub
        End If

        Dim Tipo_Esquema As Integer

        ' The scheme type is the selected tab's zero-based index plus one; the same mapping picks
        ' the grid in BtInsertar_Click. For example, the third tab gives 3 (Patrimonios).
        Tipo_Esquema = TabControl1.SelectedIndex + 1
        If MsgBox("¿Esta seguro de eliminar el registro?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            ' The whole item is handed to the business layer along with its id, including the sum
            ' flag, order, template and country.
            CapaNegocio.EliminarCN.Esquema(txtId_Esquema.Text, txtTitulo.Text, txtItem.Text, Tipo_Esquema, _
                                           GetItemData(CmbSumar, CmbSumar.SelectedIndex), txtOrden.Text, _
                                           GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex), Globales.GId_Pais)
            MsgBox("Se ha eliminado el datos", MsgBoxStyle.Information, "Alerta Temprana ")
        End If
        ' The reload runs whether or not the deletion was confirmed, so cancelling still clears
        ' the selection.
        Llenar_Inicializar_Grillas()
    End Sub

    Private Sub BtSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtSalir.Click
        Me.Close()
    End Sub

    Private Sub BtGrabar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtGrabar.Click
        Dim Tipo_Esquema As Integer

        ' Title and code are both required. Only the title is trimmed, so a code is rejected only
        ' when it is truly empty.
        If Trim(txtTitulo.Text) = "" Then
            MsgBox(Idioma.BuscaIdioma(337, "Debe ingresar una descripción"), MsgBoxStyle.Information, "Alerta Temprana ")
            txtTitulo.Focus()
            Exit Sub
        End If
        If txtItem.Text = "" Then
            MsgBox(Idioma.BuscaIdioma(699, "Debe seleccionar un tipo de dato"), MsgBoxStyle.Information, "Alerta Temprana ")
            Exit Sub
        End If
      
        Tipo_Esquema = TabControl1.SelectedIndex + 1
        ' An empty txtId_Esquema means a new item. BtInsertar is hidden only between
        ' BtInsertar_Click and the next grid click or reload, so this branch tells a plain add (order 0,
        ' last argument 1) from an insert above the selected row (txtOrden, last argument 4).
        If txtId_Esquema.Text = "" Then
            If BtInsertar.Visible Then
                CapaNegocio.AgregarCN.Esquema(0, txtTitulo.Text, txtItem.Text, Tipo_Esquema, _
                                          GetItemData(CmbSumar, CmbSumar.SelectedIndex), 0, _
                                          GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex), Globales.GId_Pais, 1)
            Else
                CapaNegocio.AgregarCN.Esquema(0, txtTitulo.Text, txtItem.Text, Tipo_Esquema, _
                                          GetItemData(CmbSumar, CmbSumar.SelectedIndex), txtOrden.Text, _
                                          GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex), Globales.GId_Pais, 4)
            End If
        Else
            ' An existing item keeps its id and order; the text, code, sum flag, current tab's
            ' type and template are sent with them.
            CapaNegocio.ModificarCN.Esquema(txtId_Esquema.Text, txtTitulo.Text, txtItem.Text, Tipo_Esquema, _
                                          GetItemData(CmbSumar, CmbSumar.SelectedIndex), txtOrden.Text, _
                                          GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex), Globales.GId_Pais)
        End If
       
        MsgBox(Idioma.BuscaIdioma(700, "Se ha grabado el registro"), MsgBoxStyle.Information, "Alerta Temprana ")
        ' Reloading shows the stored order after an add or insert and clears the form for the next
        ' item.
        Llenar_Inicializar_Grillas()
    End Sub

    ''' <summary>
    ''' Loads the clicked row into the edit fields. BtInsertar becomes visible again, so a following
    ''' save is a plain add or a modify rather than an insert.
    ''' </summary>
    Private Sub Click_Grilla(ByVal Grilla As AxMSFlexGridLib.AxMSFlexGrid)
        txtTitulo.Text = ""
        txtItem.Text = ""
        txtId_Esquema.Text = ""
        txtOrden.Text = ""
        BtInsertar.Visible = True
        ' Rows with an empty description, such as the blank line opened by BtInsertar, only clear
        ' the fields and leave Fila unchanged.
        If Not Grilla.get_TextMatrix(Grilla.Row, 1) = "" Then
            Fila = Grilla.Row
            txtId_Esquema.Text = Grilla.get_TextMatrix(Grilla.Row, 0)
            txtTitulo.Text = Grilla.get_TextMatrix(Grilla.Row, 1)
            txtItem.Text = Grilla.get_TextMatrix(Grilla.Row, 2)
            txtOrden.Text = Grilla.get_TextMatrix(Grilla.Row, 5)
            
            ' The hidden Suma text is compared with 0 numerically: 0 selects No Sumar and any
            ' other value selects Sumar.
            If Grilla.get_TextMatrix(Grilla.Row, 4) = 0 Then
                CmbSumar.SelectedIndex = 0
            Else
                CmbSumar.SelectedIndex = 1
            End If
            ' The options stay hidden for a loaded row until Agregar, Editar or Insertar shows
            ' them again.
            _OptMarcador_2.Visible = False
            _OptMarcador_4.Visible = False
        End If
    End Sub
    
    ''' <summary>
    ''' Both options are disabled while the modal selection form is open. The globals are cleared
    ''' first, so if the form closes without a choice the code stays empty and the current title and
    ''' code are kept. The form receives listing type 2 and the selected template id.
    ''' </summary>
    Private Sub _OptMarcador_2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _OptMarcador_2.Click
        _OptMarcador_2.Enabled = False
        _OptMarcador_4.Enabled = False
        FrmSeleccionDatos.AuxTipoListado = 2
        FrmSeleccionDatos.PId_Plantilla = GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex)
        gstrTexto_Seleccionado = ""
        gstrCodigo_Seleccionado = ""
        FrmSeleccionDatos.ShowDialog()

        If Trim(gstrCodigo_Seleccionado) <> "" Then
            txtTitulo.Text = Trim(gstrTexto_Seleccionado)
            txtItem.Text = Trim(gstrCodigo_Seleccionado)
        End If
        _OptMarcador_2.Enabled = True
        _OptMarcador_4.Enabled = True
        ' The option is unchecked after each pick, so it never stays selected.
        _OptMarcador_2.Checked = False
    End Sub

    ''' <summary>
    ''' Same flow as _OptMarcador_2_Click, but with listing type 4.
    ''' </summary>
    Private Sub _OptMarcador_4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _OptMarcador_4.Click
        _OptMarcador_2.Enabled = False
        _OptMarcador_4.Enabled = False
        FrmSeleccionDatos.AuxTipoListado = 4
        FrmSeleccionDatos.PId_Plantilla = GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex)
        gstrTexto_Seleccionado = ""
        gstrCodigo_Seleccionado = ""
        FrmSeleccionDatos.ShowDialog()

        If Trim(gstrCodigo_Seleccionado) <> "" Then
            txtTitulo.Text = Trim(gstrTexto_Seleccionado)
            txtItem.Text = Trim(gstrCodigo_Seleccionado)
        End If
        _OptMarcador_2.Enabled = True
        _OptMarcador_4.Enabled = True
        _OptMarcador_4.Checked = False
    End Sub

    ''' <summary>
    ''' Changing the template reloads all five grids for it and discards any unsaved edit.
    ''' </summary>
    Private Sub cmbPlantilla_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPlantilla.SelectedIndexChanged
        Llenar_Inicializar_Grillas()
    End Sub

    Private Sub GrillaActivos_ClickEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrillaActivos.ClickEvent
        Click_Grilla(GrillaActivos)
    End Sub

    Private Sub GrillaGastos_ClickEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrillaGastos.ClickEvent
        Click_Grilla(GrillaGastos)
    End Sub

    Private Sub GrillaIngresos_ClickEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrillaIngresos.ClickEvent
        Click_Grilla(GrillaIngresos)
    End Sub

    Private Sub GrillaPasivos_ClickEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrillaPasivos.ClickEvent
        Click_Grilla(GrillaPasivos)
    End Sub

    Private Sub GrillaPatrimonios_ClickEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrillaPatrimonios.ClickEvent
        Click_Grilla(GrillaPatrimonios)
    End Sub

    ''' <summary>
    ''' Opens a blank line above the selected row in the current tab's grid without saving anything.
    ''' Hiding BtInsertar is the signal BtGrabar reads to add the new item at txtOrden with mode 4.
    ''' </summary>
    Private Sub BtInsertar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtInsertar.Click
        Dim Grilla As New AxMSFlexGridLib.AxMSFlexGrid
        Dim Tipo_Esquema As Integer
        Dim i As Integer
        
        If txtId_Esquema.Text = "" Then
            MsgBox("Debe seleccionar un elemento para poder inserta arriba de el", MsgBoxStyle.Critical, "Alerta Temprana ")
            Exit Sub
        End If
        Tipo_Esquema = TabControl1.SelectedIndex + 1
        Select Case Tipo_Esquema
            Case 1
                Grilla = GrillaActivos
            Case 2
                Grilla = GrillaPasivos
            Case 3
                Grilla = GrillaPatrimonios
            Case 4
                Grilla = GrillaIngresos
            Case 5
                Grilla = GrillaGastos
        End Select
        ' Rows are shifted down one place, from the bottom up to Fila, each copying the row above.
        ' For example, with 4 rows (header plus three items) and Fila = 2: Rows becomes 5, row 4
        ' takes row 3, row 3 takes row 2 and row 2 takes row 1. Row 2 is then blanked below,
        ' leaving the old rows 2 and 3 at 3 and 4.
        Grilla.Rows = Grilla.Rows + 1
        For i = Grilla.Rows - 1 To Fila Step -1
            Grilla.set_TextMatrix(i, 0, Grilla.get_TextMatrix(i - 1, 0))
            Grilla.set_TextMatrix(i, 1, Grilla.get_TextMatrix(i - 1, 1))
            Grilla.set_TextMatrix(i, 2, Grilla.get_TextMatrix(i - 1, 2))
            Grilla.set_TextMatrix(i, 3, Grilla.get_TextMatrix(i - 1, 3))
            Grilla.set_TextMatrix(i, 4, Grilla.get_TextMatrix(i - 1, 4))
            Grilla.set_TextMatrix(i, 5, Grilla.get_TextMatrix(i - 1, 5))
            Grilla.set_TextMatrix(i, 6, Grilla.get_TextMatrix(i - 1, 6))
        Next
        Grilla.set_TextMatrix(Fila, 0, "")
        Grilla.set_TextMatrix(Fila, 1, "")
        Grilla.set_TextMatrix(Fila, 2, "")
        Grilla.set_TextMatrix(Fila, 3, "")
        Grilla.set_TextMatrix(Fila, 4, "")
        Grilla.set_TextMatrix(Fila, 5, "")
        Grilla.set_TextMatrix(Fila, 6, "")
        ' txtOrden is not cleared, so it still holds the selected row's order for BtGrabar.
        txtTitulo.Text = ""
        txtItem.Text = ""
        txtId_Esquema.Text = ""
        txtTitulo.Enabled = True
        txtItem.Enabled = True
        _OptMarcador_2.Visible = True
        _OptMarcador_4.Visible = True
        BtInsertar.Visible = False
    End Sub
    ''' <summary>
    ''' Entering any tab rebuilds every grid, which also drops a blank insert row and clears the
    ''' fields.
    ''' </summary>
    Private Sub TabPage1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage1.Enter
        Llenar_Inicializar_Grillas()
    End Sub
    Private Sub TabPage2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage2.Enter
        Llenar_Inicializar_Grillas()
    End Sub
    Private Sub TabPage3_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage3.Enter
        Llenar_Inicializar_Grillas()
    End Sub
    Private Sub TabPage4_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage4.Enter
        Llenar_Inicializar_Grillas()
    End Sub
    Private Sub TabPage5_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage5.Enter
        Llenar_Inicializar_Grillas()
    End Sub
    ''' <summary>
    ''' No body; picking through this option is handled in _OptMarcador_2_Click.
    ''' </summary>
    Private Sub _OptMarcador_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _OptMarcador_2.CheckedChanged

    End Sub

    ''' <summary>
    ''' No body; row selection in this grid is handled by GrillaActivos_ClickEvent.
    ''' </summary>
    Private Sub GrillaActivos_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrillaActivos.Enter

    End Sub
End Class
