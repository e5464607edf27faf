
''' <summary>
''' The user's evaluations, filtered by type, state, year, month, cooperative type, federation
''' and approval: one is opened, a new one started, one deleted, or its state or approval
''' changed. FrmVerEvaluacion closes this form when the evaluation shown is left.
''' </summary>
Public Class FrmAbrirEvaluacion
    ''' <summary>
    ''' The grid's first visible row, saved by Recarga before a reload so that Marca_Evaluacion can
    ''' scroll back to it; when the reloaded grid has fewer rows than this, the marked row is
    ''' scrolled to instead.
    ''' </summary>
    Dim Aux_TopRow As Integer
    ' Filling the combos fires their SelectedIndexChanged; the list is loaded once they all hold
    ' a selection.
    Dim Cargando As Boolean

    Private Sub FrmAbrirEvaluacion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BtAbrir.Image = My.Resources.Resource1.Editar
        BtAgregar.Image = My.Resources.Resource1.Nuevo
        BtEliminar.Image = My.Resources.Resource1.Borrar
        BtEstado.Image = My.Resources.Resource1.unlock
        BtVistoBueno.Image = My.Resources.Resource1.aceptar
        BtSalir.Image = My.Resources.Resource1.Salir

        Me.Text = BuscaIdioma(1, Me.Text)
        Frame1.Text = BuscaIdioma(0, Frame1.Text)
        Label1.Text = BuscaIdioma(0, Label1.Text)
        Label2.Text = BuscaIdioma(47, Label2.Text)
        Label3.Text = BuscaIdioma(0, Label3.Text)
        Label4.Text = BuscaIdioma(0, Label4.Text)
        Label5.Text = BuscaIdioma(0, Label5.Text)
        Label6.Text = BuscaIdioma(0, Label6.Text)
        Label7.Text = BuscaIdioma(0, Label7.Text)
        ToolTip1.SetToolTip(BtAbrir, BuscaIdioma(0, "Abrir"))
        ToolTip1.SetToolTip(BtAgregar, BuscaIdioma(52, "Nueva"))
        ToolTip1.SetToolTip(BtEliminar, BuscaIdioma(55, "Eliminar"))
        ToolTip1.SetToolTip(BtEstado, BuscaIdioma(0, "Cambiar Estado"))
        ToolTip1.SetToolTip(BtVistoBueno, BuscaIdioma(0, "Visto Bueno"))
        ToolTip1.SetToolTip(BtSalir, BuscaIdioma(67, "Salir"))

        ' As in FrmAbrirMetasMonitoreo, only an administrator who may edit deletes.
        BtEliminar.Visible = (GId_Tipo_Usuario = 1 And GVisualizarAdministracion = 0)

        ' Each SelectedIndex = 0 inside Llena_Combos fires Filtro_SelectedIndexChanged. Without
        ' the flag, the grid would load once per combo, some of those times while later combos
        ' still have no selection. The single Llena_Grilla that follows runs with every filter on
        ' "Todas".
        Cargando = True
        Llena_Combos()
        Cargando = False
        Llena_Grilla()
    End Sub

    ''' <summary>
    ''' Each combo puts "Todas" at index 0 and then the 1-based collection item i at index i. The
    ''' ItemData at index i is the id that Llena_Grilla sends. For example, collection item 1 goes
    ''' to index 1 with that item's id, and index 0 sends 0.
    ''' </summary>
    Private Sub Llena_Combos()
        Dim Col As Collection
        Dim i As Integer

        ' Every filter lists all with 0. Estado and VistoBueno take the state plus one: 1 open or
        ' without approval, 2 closed or approved.
        CmbTipoEvaluacion.Items.Clear()
        CmbTipoEvaluacion.Items.Add(BuscaIdioma(261, "Todas"))
        VB6.SetItemData(CmbTipoEvaluacion, 0, 0)
        Col = ListarCN.Tipo_Evaluacion()
        For i = 1 To Col.Count
            Dim Tipo As Tipo_EvaluacionOBD = Col.Item(i)
            CmbTipoEvaluacion.Items.Add(Tipo.Descripción)
            VB6.SetItemData(CmbTipoEvaluacion, i, Tipo.Id_Tipo_Evaluacion)
        Next
        CmbTipoEvaluacion.SelectedIndex = 0

        CmbEstado.Items.Clear()
        CmbEstado.Items.Add(BuscaIdioma(261, "Todas"))
        CmbEstado.Items.Add(BuscaIdioma(0, "Abierta"))
        CmbEstado.Items.Add(BuscaIdioma(0, "Cerrada"))
        CmbEstado.SelectedIndex = 0

        CmbVistoBueno.Items.Clear()
        CmbVistoBueno.Items.Add(BuscaIdioma(261, "Todas"))
        CmbVistoBueno.Items.Add(BuscaIdioma(0, "Sin Visto Bueno"))
        CmbVistoBueno.Items.Add(BuscaIdioma(0, "Con Visto Bueno"))
        CmbVistoBueno.SelectedIndex = 0

        CmbAño.Items.Clear()
        CmbAño.Items.Add(BuscaIdioma(261, "Todas"))
        VB6.SetItemData(CmbAño, 0, 0)
        Col = ListarCN.Lista_Años_Evaluaciones(GId_Pais)
        For i = 1 To Col.Count
            Dim Año As EvaluacionOBD = Col.Item(i)
            CmbAño.Items.Add(Año.Fecha)
            ' The ItemData is the Fecha of each listed row turned into an integer, so the year
            ' filter sends that number.
            VB6.SetItemData(CmbAño, i, CInt(Año.Fecha))
        Next
        CmbAño.SelectedIndex = 0

        CmbMes.Items.Clear()
        CmbMes.Items.Add(BuscaIdioma(261, "Todas"))
        VB6.SetItemData(CmbMes, 0, 0)
        ' Months are named in the current culture and capitalised by ProperCase. Their ItemData
        ' equals the month number, from 1 to 12.
        For i = 1 To 12
            CmbMes.Items.Add(StrConv(MonthName(i), VbStrConv.ProperCase))
            VB6.SetItemData(CmbMes, i, i)
        Next
        CmbMes.SelectedIndex = 0

        CmbTipoCooperativa.Items.Clear()
        CmbTipoCooperativa.Items.Add(BuscaIdioma(261, "Todas"))
        VB6.SetItemData(CmbTipoCooperativa, 0, 0)
        Col = ListarCN.Tipo_Cooperativas(GId_Pais)
        For i = 1 To Col.Count
            Dim Tipo As Tipo_CooperativaOBD = Col.Item(i)
            CmbTipoCooperativa.Items.Add(Tipo.Descripcion)
            VB6.SetItemData(CmbTipoCooperativa, i, Tipo.Id_Tipo_Cooperativa)
        Next
        CmbTipoCooperativa.SelectedIndex = 0

        CmbFederacion.Items.Clear()
        CmbFederacion.Items.Add(BuscaIdioma(261, "Todas"))
        VB6.SetItemData(CmbFederacion, 0, 0)
        Col = ListarCN.Federacion(GId_Pais)
        For i = 1 To Col.Count
            Dim Federacion As InstitucionOBD = Col.Item(i)
            CmbFederacion.Items.Add(Federacion.Descripcion)
            VB6.SetItemData(CmbFederacion, i, Federacion.Id_Institucion)
        Next
        CmbFederacion.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Any filter change reloads the grid, and Llena_Grilla then leaves no row marked.
    ''' </summary>
    Private Sub Filtro_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbTipoEvaluacion.SelectedIndexChanged, CmbEstado.SelectedIndexChanged, CmbAño.SelectedIndexChanged, CmbMes.SelectedIndexChanged, CmbTipoCooperativa.SelectedIndexChanged, CmbFederacion.SelectedIndexChanged, CmbVistoBueno.SelectedIndexChanged
        If Not Cargando Then Llena_Grilla()
    End Sub

    Sub Llena_Grilla()
        Dim Col_Evaluaciones As Collection
        Dim Evaluacion As EvaluacionOBD
        Dim i As Integer

        Sp_Evaluacion.MaxCols = 8
        Sp_Evaluacion.SetText(1, 0, "N°")
        Sp_Evaluacion.SetText(2, 0, BuscaIdioma(0, "Fecha Contable"))
        Sp_Evaluacion.SetText(3, 0, BuscaIdioma(188, "Institución"))
        Sp_Evaluacion.SetText(4, 0, BuscaIdioma(0, "Descripción"))
        Sp_Evaluacion.SetText(5, 0, BuscaIdioma(49, "N°.Plantilla"))
        Sp_Evaluacion.SetText(6, 0, BuscaIdioma(0, "Tipo Institución"))
        Sp_Evaluacion.SetText(7, 0, BuscaIdioma(47, "Estado"))
        Sp_Evaluacion.SetText(8, 0, BuscaIdioma(0, "Visto Bueno"))

        ' CmbEstado and CmbVistoBueno carry no ItemData, so their SelectedIndex itself is sent (0
        ' all, 1 or 2). All the other filters send their ItemData.
        Col_Evaluaciones = ListarCN.Lista_Evaluaciones(VB6.GetItemData(CmbTipoEvaluacion, CmbTipoEvaluacion.SelectedIndex), GId_Usuario, GId_Pais, _
                                                        CmbEstado.SelectedIndex, VB6.GetItemData(CmbAño, CmbAño.SelectedIndex), _
                                                        VB6.GetItemData(CmbMes, CmbMes.SelectedIndex), VB6.GetItemData(CmbTipoCooperativa, CmbTipoCooperativa.SelectedIndex), _
                                                        VB6.GetItemData(CmbFederacion, CmbFederacion.SelectedIndex), CmbVistoBueno.SelectedIndex, 0, 0)

        ' Rows are cleared first, so a reload after a delete or a change leaves no stale row.
        Sp_Evaluacion.MaxRows = 0
        For i = 1 To Col_Evaluaciones.Count
            Evaluacion = Col_Evaluaciones.Item(i)
            ' MaxRows grows by one before each row is written, so the grid ends with exactly
            ' Col_Evaluaciones.Count rows. An empty collection leaves only the header row.
            Sp_Evaluacion.MaxRows = i
            ' Column 1 holds the evaluation id that every button reads back.
            Sp_Evaluacion.SetText(1, i, CStr(Evaluacion.Id_Evaluacion))
            ' Fecha is converted with CDate and shown as a short date in the current culture.
            Sp_Evaluacion.SetText(2, i, CDate(Evaluacion.Fecha).ToShortDateString())
            Sp_Evaluacion.SetText(3, i, Evaluacion.NombreInstitucion)
            Sp_Evaluacion.SetText(4, i, Evaluacion.Descripcion)
            Sp_Evaluacion.SetText(5, i, CStr(Evaluacion.Id_Plantilla))
            Sp_Evaluacion.SetText(6, i, Evaluacion.TipoInstitucion)
            Sp_Evaluacion.SetText(7, i, Evaluacion.DescripcionEstado)
            Sp_Evaluacion.SetText(8, i, Evaluacion.DescripcionVistoBueno)
        Next i
        ' With Row at 0, Evaluacion_Seleccionada reports no selection until a row is clicked, so
        ' no id from before the reload is acted on.
        Sp_Evaluacion.Row = 0
    End Sub

    Private Sub Sp_Evaluacion_ClickEvent(ByVal sender As System.Object, ByVal e As AxFPSpread._DSpreadEvents_ClickEvent) Handles Sp_Evaluacion.ClickEvent
        ' Every row back to white, then the chosen one marked, as in FrmAbrirMetasMonitoreo.
        Sp_Evaluacion.Row = 1
        Sp_Evaluacion.Col = -1
        Sp_Evaluacion.Row2 = Sp_Evaluacion.MaxRows
        Sp_Evaluacion.Col2 = Sp_Evaluacion.MaxCols
        Sp_Evaluacion.BlockMode = True
        Sp_Evaluacion.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0))
        Sp_Evaluacion.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 255, 255))
        Sp_Evaluacion.CellBorderColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 255, 255))

        Sp_Evaluacion.Row = e.row
        Sp_Evaluacion.Col = 1
        Sp_Evaluacion.Row2 = e.row
        Sp_Evaluacion.Col2 = Sp_Evaluacion.MaxCols
        Sp_Evaluacion.BlockMode = True
        Sp_Evaluacion.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0))
        Sp_Evaluacion.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(190, 204, 241))
        Sp_Evaluacion.CellBorderColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 255, 255))
    End Sub

    ''' <summary>
    ''' The id of the marked row, or 0 (after the program's message) when no row is marked.
    ''' </summary>
    Private Function Evaluacion_Seleccionada() As Long
        ' The id is read from column 1 of the current Row, which the last click or
        ' Marca_Evaluacion set. For example, if the marked row holds "57" in column 1, the result
        ' is 57.
        Sp_Evaluacion.Col = 1
        If Sp_Evaluacion.Row = 0 Or Sp_Evaluacion.Text = "" Then
            MsgBox(BuscaIdioma(0, "Seleccione una Evaluación"), MsgBoxStyle.Information, "Alerta Temprana ")
            Return 0
        End If
        Return CLng(Sp_Evaluacion.Text)
    End Function

    ''' <summary>
    ''' Marks the row of GId_Eval again after a reload and scrolls to it.
    ''' </summary>
    Sub Marca_Evaluacion()
        Dim i As Integer

        ' GId_Eval is compared as text with column 1 of each row. A match is marked through the
        ' click handler, which also sets Row to that row. If the evaluation is not listed, for
        ' example because its new state no longer passes the filter, Row returns to 0 and nothing
        ' is marked.
        For i = 1 To Sp_Evaluacion.MaxRows
            Sp_Evaluacion.Col = 1
            Sp_Evaluacion.Row = i
            If CStr(GId_Eval) = Sp_Evaluacion.Text Then
                Sp_Evaluacion_ClickEvent(Sp_Evaluacion, New AxFPSpread._DSpreadEvents_ClickEvent(1, i))
                ' Example: if Aux_TopRow was 10 and the reload left 6 rows, TopRow becomes the
                ' matched row; otherwise the earlier scroll position is kept.
                If Aux_TopRow > Sp_Evaluacion.MaxRows Then
                    Sp_Evaluacion.TopRow = i
                Else
                    Sp_Evaluacion.TopRow = Aux_TopRow
                End If
                Exit Sub
            End If
        Next i
        Sp_Evaluacion.Row = 0
    End Sub

    Private Sub BtAbrir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtAbrir.Click
        Dim Id As Long = Evaluacion_Seleccionada()
        If Id = 0 Then Exit Sub
        GId_Eval = Id
        ' With the type filter on "Todas" this is 0. Abrir_Evaluacion then selects the type whose
        ' id matches, or its first type when none does.
        GId_TipoEval = VB6.GetItemData(CmbTipoEvaluacion, CmbTipoEvaluacion.SelectedIndex)
        FrmAntecedentes.MdiParent = Menu_Principal
        FrmAntecedentes.Abrir_Evaluacion()
    End Sub

    ''' <summary>
    ''' The new evaluation is entered in FrmAntecedentes, and this grid is not reloaded here.
    ''' </summary>
    Private Sub BtAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtAgregar.Click
        FrmAntecedentes.MdiParent = Menu_Principal
        FrmAntecedentes.Nueva_Evaluacion()
    End Sub

    Private Sub BtEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtEliminar.Click
        Dim Id As Long = Evaluacion_Seleccionada()
        If Id = 0 Then Exit Sub
        If MsgBox(BuscaIdioma(661, "¿Esta Seguro de Borrar este registro?"), MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' After the delete, Llena_Grilla lists the remaining evaluations with no row marked.
            EliminarCN.Evaluacion(Id)
            MsgBox(BuscaIdioma(270, "Registro Eliminado"), MsgBoxStyle.Information, "Alerta Temprana ")
            Llena_Grilla()
        End If
    End Sub

    Private Sub BtEstado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtEstado.Click
        Dim Id As Long = Evaluacion_Seleccionada()
        If Id = 0 Then Exit Sub
        ' The procedure's message is shown first. Recarga then reloads and marks the same
        ' evaluation again, so its new state appears in column 7.
        Muestra_Respuesta(Validacion_Evaluacion.Cambia_Estado_Evaluacion(Id))
        Recarga(Id)
    End Sub

    Private Sub BtVistoBueno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtVistoBueno.Click
        Dim Id As Long = Evaluacion_Seleccionada()
        If Id = 0 Then Exit Sub
        ' This works like BtEstado, and the new approval appears in column 8.
        Muestra_Respuesta(Validacion_Evaluacion.Cambia_VistoBueno_Evaluacion(Id))
        Recarga(Id)
    End Sub

    ' The procedures answer with a row whose Texto1 tells the outcome.
    Private Sub Muestra_Respuesta(ByVal Respuesta As Collection)
        If Respuesta.Count > 0 Then
            Dim Datos As AuxiliaresOBD = Respuesta.Item(1)
            If Trim(Datos.Texto1) <> "" Then MsgBox(Datos.Texto1, MsgBoxStyle.Information, "Alerta Temprana ")
        End If
    End Sub

    Private Sub Recarga(ByVal Id As Long)
        ' TopRow is saved before Llena_Grilla sets MaxRows to 0, which would lose it. GId_Eval is
        ' set before Marca_Evaluacion, which searches for it.
        Aux_TopRow = Sp_Evaluacion.TopRow
        GId_Eval = Id
        Llena_Grilla()
        Marca_Evaluacion()
    End Sub

    Private Sub BtSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtSalir.Click
        ' Closing this form does not reload or close FrmAntecedentes.
        Me.Close()
    End Sub
End Class
