' Shows one evaluation's indicators. On load it translates the captions, sets the number format of
' the risk grid from the decimal separator, and fills the indicator list and the module box for
' the evaluation type derived from Ver_Evaluacion. Clicking a list row, a tree node or the module
' box passes an indicator code to Llena_Grilla_Periodo, which writes one grdRiesgo row per period.
' For numeric indicators it then calls Llena_Grafico, which reads the values back out of that grid
' to draw the two charts. AuxCodigoIndicador keeps the last chosen code for the two print buttons
' and for the formula lookup on grid clicks.
Imports Microsoft.VisualBasic.Compatibility

Public Class FrmVerEvaluacion
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Read at load and at print time. Ver_Evaluacion minus one is the evaluation type sent to the
    ''' listing calls, so 1 gives type 0 and 2 gives type 1; the value 2 also picks the management
    ''' wording in the report-selection dialog.
    ''' </summary>
    Public Ver_Evaluacion As Integer
    ''' <summary>
    ''' Set by Llena_Indice to Texto3 of the last index row, then copied into txtModulo at the end
    ''' of Load, replacing the module description written earlier; if no index rows come back it
    ''' stays unset and the box ends up empty.
    ''' </summary>
    Dim AuxNommbreIndicador As String
    ''' <summary>
    ''' Code of the indicator on screen. It comes from list column 3, a tree node's Tag or
    ''' txtModulo.Tag, and is passed as report parameter 0; while it is empty, clicking the value
    ''' column skips the formula lookup.
    ''' </summary>
    Dim AuxCodigoIndicador As String


    ''' <summary>
    ''' BtVolver makes FrmAntecedentes visible before closing this form, so that path keeps it open;
    ''' any other way of closing (antecedents still hidden) also closes FrmAntecedentes and
    ''' FrmAbrirEvaluacion.
    ''' </summary>
    Private Sub FrmVerEvaluacion_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If Not FrmAntecedentes.Visible Then
            FrmAntecedentes.Close()
            FrmAbrirEvaluacion.Close()
        End If

    End Sub

    Private Sub FrmVerEvaluacion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        BtImprimir1.Image = My.Resources.Resource1.Printer
        BtImprimir0.Image = My.Resources.Resource1.Printer
        BtVolver.Image = My.Resources.Resource1.Volver


        ' Each BuscaIdioma call takes a numeric text id plus the current caption; the four section
        ' headers are upper-cased after lookup.
        Me.Text = BuscaIdioma(1, "")
        lblParametros.Text = UCase$(BuscaIdioma(227, lblParametros.Text))
        lblGrafico.Text = UCase$(BuscaIdioma(228, lblGrafico.Text))
        _lblEstado_1.Text = UCase(BuscaIdioma(47, _lblEstado_1.Text))
        _lblValorRta_0.Text = UCase(BuscaIdioma(229, _lblValorRta_0.Text))
        Label1.Text = BuscaIdioma(192, Label1.Text)
        ToolTip1.SetToolTip(BtImprimir0, BuscaIdioma(51, "Imprimir"))
        ToolTip1.SetToolTip(BtImprimir1, BuscaIdioma(51, "Imprimir"))

        ' Starts with no selected indicator, so printing or clicking the value column before a
        ' choice works with an empty code.
        AuxCodigoIndicador = ""

        ' This grey, RGB(183,189,201), is also the highlight colour for the selected row in
        ' SpIndicadores.
        lblParametros.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(183, 189, 201))
        lblGrafico.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(183, 189, 201))
        _lblEstado_1.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(183, 189, 201))
        _lblValorRta_0.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(183, 189, 201))
        txtModulo.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(183, 189, 201))

        ' Small-layout positions for both charts. The DblClick handlers treat a width of 309 as
        ' "small", so these sizes must match the ones restored there. The charts stay hidden until
        ' a numeric indicator is loaded.
        ChartParametros.Location = New System.Drawing.Point(482, 196)
        ChartParametros.Size = New System.Drawing.Size(309, 160)
        ChartParametros.Visible = False
        chartPromedio.Location = New System.Drawing.Point(482, 362)
        chartPromedio.Size = New System.Drawing.Size(309, 160)
        chartPromedio.Visible = False

        'grilla de riesgo
        grdRiesgo.Location = New System.Drawing.Point(3, 306)

        Label1.Visible = False
        CmbTipoGrafico.Visible = False

        ' Columns 4 to 13 get float limits and two decimals. The separators are character codes:
        ' 46 is '.', 44 is ','. When GPuntoDecimal is "," the grid groups thousands with '.' and
        ' uses ',' for decimals, and "." swaps them; any other value leaves the grid defaults.
        For nCols As Short = 4 To 13
            grdRiesgo.Col = nCols
            grdRiesgo.TypeFloatMax = 999999999999999.0
            grdRiesgo.TypeFloatMin = -999999999999999.0
            Select Case GPuntoDecimal
                Case ",": grdRiesgo.TypeFloatSepChar = 46
                    grdRiesgo.TypeFloatDecimalChar = 44
                    grdRiesgo.TypeFloatDecimalPlaces = 2

                Case ".": grdRiesgo.TypeFloatSepChar = 44
                    grdRiesgo.TypeFloatDecimalChar = 46
                    grdRiesgo.TypeFloatDecimalPlaces = 2
            End Select
        Next nCols
        ' Order matters: Llena_Indice sets AuxNommbreIndicador, which is read just below. Setting
        ' SelectedIndex inside Llena_Combo_Grafico fires CmbTipoGrafico_SelectedIndexChanged, so
        ' chartPromedio starts as a 2D line chart.
        Llena_Indice()
        Llena_Combo_Grafico()

        txtModulo.Text = AuxNommbreIndicador

    End Sub
    ''' <summary>
    ''' Fills the module box from the first module row (id in Tag, description in Text), then
    ''' rebuilds SpIndicadores with one row per index record.
    ''' </summary>
    Private Sub Llena_Indice()
        Dim Cta_Ant As ObjetosBD.AuxiliaresOBD
        Dim Cta As ObjetosBD.IndicadorOBD
        Dim Colecta_Ind As Collection
        Dim i As Integer
        ' Example: Ver_Evaluacion = 2 gives type 1 for both listing calls below.
        Dim nTipo_Eval As Short = CShort(Ver_Evaluacion - 1)
        Colecta_Ind = CapaNegocio.ListarCN.Listar_Indicador_Modulo(GId_Eval, GId_Pais, CInt(nTipo_Eval))
        If Colecta_Ind.Count > 0 Then
            Cta = CType(Colecta_Ind.Item(1), ObjetosBD.IndicadorOBD)
            txtModulo.Tag = Cta.Id_Indicador
            txtModulo.Text = Cta.Descripcion
        End If
        ' The same collection variable is reused for the index list. Column 1 holds the running
        ' number, column 2 joins the trimmed Texto1 and Texto2, and column 3 holds Texto4, the
        ' indicator code read back by SpIndicadores_ClickEvent.
        Colecta_Ind = CapaNegocio.ListarCN.Carga_Indices_Evaluacion(GId_Eval, CInt(nTipo_Eval))
        ' The list is emptied, then grows by one row per record, so each call leaves exactly Count
        ' rows.
        SpIndicadores.MaxRows = 0
        For i = 1 To Colecta_Ind.Count
            Cta_Ant = CType(Colecta_Ind.Item(i), ObjetosBD.AuxiliaresOBD)
            AuxNommbreIndicador = Cta_Ant.Texto3
            SpIndicadores.MaxRows = SpIndicadores.MaxRows + 1
            SpIndicadores.SetText(1, i, i)
            SpIndicadores.SetText(2, i, Trim(Cta_Ant.Texto1) & Trim(Cta_Ant.Texto2))
            SpIndicadores.SetText(3, i, Trim(Cta_Ant.Texto4))
        Next i
    End Sub
    ''' <summary>
    ''' Highlights the clicked row and loads the indicator in its column 3 into the tree and the
    ''' period grid.
    ''' </summary>
    Private Sub SpIndicadores_ClickEvent(ByVal sender As Object, ByVal e As AxFPSpread._DSpreadEvents_ClickEvent) Handles SpIndicadores.ClickEvent
        ' Header clicks (row 0 or below) do nothing.
        If e.row < 1 Then Exit Sub
        ' First repaints the whole block, from row 1 to MaxRows and across all columns, in black
        ' on white. The clicked row is then painted grey, so only one row looks selected.
        SpIndicadores.Row = 1
        SpIndicadores.Col = -1
        SpIndicadores.Row2 = SpIndicadores.MaxRows
        SpIndicadores.Col2 = SpIndicadores.MaxCols
        SpIndicadores.BlockMode = True
        SpIndicadores.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0))
        SpIndicadores.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 255, 255))
        SpIndicadores.CellBorderColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 255, 255))

        SpIndicadores.Row = e.row
        SpIndicadores.Col = 1
        SpIndicadores.Row2 = e.row
        SpIndicadores.Col2 = SpIndicadores.MaxCols
        SpIndicadores.BlockMode = True
        SpIndicadores.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0))
        SpIndicadores.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(183, 189, 201))
        SpIndicadores.CellBorderColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 255, 255))


        SpIndicadores.Col = 3
        Dim AuxQueIndicador As String = SpIndicadores.Text
        AuxCodigoIndicador = AuxQueIndicador
        ' The tree is rebuilt before the grid, and both use the same code; the grid call also
        ' redraws the charts.
        Llena_Arbol_Especifico(AuxQueIndicador)
        Llena_Grilla_Periodo(AuxQueIndicador)
    End Sub
    ''' <summary>
    ''' Writes one grdRiesgo row per period returned for the indicator. Row i gets the label
    ''' "P"&amp;i, the date, a state picture and text, the value with sector and type averages and
    ''' their differences, the averaged institution lists (10, 11), the two range bounds (12, 13)
    ''' and a note (14). The first record also sets the summary box, the state icon and chart
    ''' visibility. Leftover rows are then blanked, and the charts are drawn only when the last
    ''' record's TipoRango is not 1.
    ''' </summary>
    Private Sub Llena_Grilla_Periodo(ByRef Indicador As String)
        Dim ColecPeriodos As Collection
        Dim i As Integer
        Dim AuxPeriodo(12) As String
        Dim Cta As ObjetosBD.IndicadorOBD
        Dim AuxTipoRango As Integer
        Dim AuxTipoRangoPF As Short = 0
        Dim AuxPrimeraRespuestaPF As Object

        i = 0
        AuxPrimeraRespuestaPF = 0
        ' This listing uses the global GId_TipoEval, not the type derived from Ver_Evaluacion.
        ColecPeriodos = CapaNegocio.ListarCN.Muestra_Analisis_por_Indicador(GId_Eval, GId_TipoEval, Indicador)
        ' With zero records the loop is skipped and the bar is hidden again at the end.
        Menu_Principal.ProgressBar.Maximum = ColecPeriodos.Count
        Menu_Principal.ProgressBar.Value = 0
        Menu_Principal.ProgressBar.Visible = True
        For i = 1 To ColecPeriodos.Count
            Cta = CType(ColecPeriodos.Item(i), ObjetosBD.IndicadorOBD)
            Menu_Principal.ProgressBar.Value = i
            ' These three texts and AuxTipoRango are overwritten on every pass, so the last
            ' record's values are the ones left.
            txtParametros.Text = Cta.Comentario
            chartPromedio.Title.Text = Cta.Descripcion
            ChartParametros.Title.Text = Cta.Descripcion
            AuxTipoRango = Cta.TipoRango
            grdRiesgo.Row = i
            grdRiesgo.Col = 1
            grdRiesgo.Text = "P" & CStr(i)
            grdRiesgo.Row = i
            grdRiesgo.Col = 2
            grdRiesgo.Text = Cta.Fecha_Formato
            'Estado
            grdRiesgo.Row = i
            grdRiesgo.Col = 3
            grdRiesgo.TypePictCenter = True
            grdRiesgo.TypePictMaintainScale = False
            grdRiesgo.TypePictStretch = False
            ' State codes 0–1, 2–3 and 4–5 pick the poor, alert and good pictures, and -1 picks
            ' the error picture; any other code leaves the cell's picture as it was.
            Select Case Cta.EstadoSemaforo
                Case "0", "1": grdRiesgo.TypePictPicture = ilsEstados.Images("imgEstadoDeficiente")
                Case "2", "3": grdRiesgo.TypePictPicture = ilsEstados.Images("imgEstadoAlerta")
                Case "4", "5": grdRiesgo.TypePictPicture = ilsEstados.Images("imgEstadoBueno")
                Case "-1": grdRiesgo.TypePictPicture = ilsEstados.Images("imgEstadoError")
            End Select

            grdRiesgo.Row = i
            grdRiesgo.Col = 4
            grdRiesgo.Font = VB6.FontChangeBold(grdRiesgo.Font, True)
            Select Case Cta.EstadoSemaforo
                ' OLE colours are BGR: 192 is RGB(192,0,0) red, 49344 = 192 + 192*256 is
                ' RGB(192,192,0), and 49152 = 192*256 is RGB(0,192,0) green.
                Case "0", "1": grdRiesgo.ForeColor = System.Drawing.ColorTranslator.FromOle(192)
                Case "2", "3": grdRiesgo.ForeColor = System.Drawing.ColorTranslator.FromOle(49344)
                Case "4", "5": grdRiesgo.ForeColor = System.Drawing.ColorTranslator.FromOle(49152)
                Case "5": grdRiesgo.ForeColor = System.Drawing.ColorTranslator.FromOle(49152)
            End Select

            grdRiesgo.Text = Cta.TextoSemaforo
            'Valor indicador
            If Cta.TipoRango <> 1 Then
                grdRiesgo.Row = i
                grdRiesgo.Col = 5
                grdRiesgo.Text = VB6.Format(Cta.Valor, "###,##0.#0")
                grdRiesgo.Row = i
                grdRiesgo.Col = 6
                grdRiesgo.Text = CStr(Cta.Promedio_Sector)
                grdRiesgo.Row = i
                grdRiesgo.Col = 7
                grdRiesgo.Text = CStr(Cta.Promedio_Tipo_Institucion)
                grdRiesgo.Row = i
                grdRiesgo.Col = 8
                grdRiesgo.Text = CStr(Math.Round(Cta.Valor - Cta.Promedio_Sector, 2))
                grdRiesgo.Row = i
                grdRiesgo.Col = 9
                grdRiesgo.Text = CStr(Math.Round(Cta.Valor - Cta.Promedio_Tipo_Institucion, 2))
            Else
                ' For a question-type indicator the answer text goes in column 5 and the average
                ' and difference columns are cleared, so they hold no stale numbers from an
                ' earlier indicator.
                AuxPrimeraRespuestaPF = 1
                grdRiesgo.Row = i
                grdRiesgo.Col = 5
                grdRiesgo.Text = Cta.Texto_Respuesta
                grdRiesgo.Row = i
                grdRiesgo.Col = 6
                grdRiesgo.Text = ""
                grdRiesgo.Row = i
                grdRiesgo.Col = 7
                grdRiesgo.Text = ""
                grdRiesgo.Row = i
                grdRiesgo.Col = 8
                grdRiesgo.Text = ""
                grdRiesgo.Row = i
                grdRiesgo.Col = 9
                grdRiesgo.Text = ""
            End If
            grdRiesgo.Row = i
            grdRiesgo.Col = 10
            grdRiesgo.Text = Cta.Inst_Prom_Sector
            grdRiesgo.Row = i
            grdRiesgo.Col = 11
            grdRiesgo.Text = Cta.Inst_Prom_Tipo_Institucion
            grdRiesgo.Row = i
            grdRiesgo.Col = 12
            grdRiesgo.Text = CStr(Cta.Rango1)
            grdRiesgo.Row = i
            grdRiesgo.Col = 13
            grdRiesgo.Text = CStr(Cta.Rango2)
            grdRiesgo.Row = i
            grdRiesgo.Col = 14
            grdRiesgo.Text = Cta.Nota   'comentario

            ' Only the first period (row P1) sets the summary value, the chart, combo and
            ' print-button visibility, and the state icon.
            If i = 1 Then                   'datos de la primera fecha
                If Cta.TipoRango <> 1 Then      'si es igual no viene de calculo de promedios
                    txtValorRta.Text = VB6.Format(Cta.Valor, "###,##0.#0")
                    ChartParametros.Visible = True
                    chartPromedio.Visible = True
                    Label1.Visible = True
                    CmbTipoGrafico.Visible = True
                    BtImprimir0.Visible = True
                    BtImprimir1.Visible = True
                Else       'indicador tipo pregunta fias
                    txtValorRta.Text = Cta.Texto_Respuesta
                    ChartParametros.Visible = False
                    chartPromedio.Visible = False
                    Label1.Visible = False
                    CmbTipoGrafico.Visible = False
                    BtImprimir0.Visible = False
                    BtImprimir1.Visible = False
                    AuxTipoRangoPF = 1
                End If
                ' Unlike the grid, Case Else here catches -1 and any unknown code as Error;
                ' txtEstado2 keeps its previous colour in that case.
                Select Case Cta.EstadoSemaforo
                    Case "0", "1": imgEstadoInd.Image = ilsEstadosInd.Images("EstadoDeficiente")
                        txtEstado.Text = BuscaIdioma(240, "Deficiente")
                        txtEstado2.ForeColor = System.Drawing.ColorTranslator.FromOle(192)
                    Case "2", "3": imgEstadoInd.Image = ilsEstadosInd.Images("EstadoAlerta")
                        txtEstado.Text = BuscaIdioma(241, "Alerta")
                        txtEstado2.ForeColor = System.Drawing.ColorTranslator.FromOle(49344)
                    Case "4", "5": imgEstadoInd.Image = ilsEstadosInd.Images("EstadoBueno")
                        txtEstado.Text = BuscaIdioma(242, "Bueno")
                        txtEstado2.ForeColor = System.Drawing.ColorTranslator.FromOle(49152)
                    Case Else : imgEstadoInd.Image = ilsEstadosInd.Images("EstadoError")
                        txtEstado.Text = BuscaIdioma(382, "Error")
                End Select
                txtEstado2.Text = CStr(Cta.TextoSemaforo)
            End If
        Next i
        ' Blanks every row after the new data, including the column 3 picture, so a shorter period
        ' list leaves no rows from the previous indicator; nothing runs when MaxRows is not above
        ' Count.
        For i = ColecPeriodos.Count + 1 To grdRiesgo.MaxRows
            grdRiesgo.Row = i
            For nCol As Integer = 1 To 14
                grdRiesgo.Col = nCol
                grdRiesgo.Text = ""
            Next nCol
            grdRiesgo.Col = 3
            grdRiesgo.TypePictPicture = Nothing
        Next i
        Menu_Principal.ProgressBar.Visible = False
        ' Depends on the last record's TipoRango. With no records it is still 0, so Llena_Grafico
        ' runs with 0 rows and draws nothing.
        If AuxTipoRango <> 1 Then
            Llena_Grafico(CDbl(ColecPeriodos.Count))
        End If
    End Sub
    ''' <summary>
    ''' Fills both charts from the grid just written, not from the data objects. Grid rows are read
    ''' in reverse, so with 3 periods chart rows 1, 2, 3 get the labels P3, P2, P1 and the
    ''' oldest-to-newest order of the grid is flipped. chartPromedio gets value, sector average and
    ''' type average from columns 5–7. ChartParametros gets Rango1, Rango2 (12, 13) and the value
    ''' (5).
    ''' </summary>
    Private Sub Llena_Grafico(ByRef Num_Evaluaciones As Double)
        chartPromedio.Plot.SeriesCollection.Item(1).ShowLine = True
        chartPromedio.Plot.SeriesCollection.Item(2).ShowLine = True
        chartPromedio.Plot.SeriesCollection.Item(3).ShowLine = True

        ' Starting series flags; the loop below sets Excluded again for series 1 and 2.
        ChartParametros.Plot.SeriesCollection.Item(1).Position.Excluded = False
        ChartParametros.Plot.SeriesCollection.Item(2).Position.Excluded = True
        ChartParametros.Plot.SeriesCollection.Item(3).ShowLine = True

        chartPromedio.RowCount = CShort(Num_Evaluaciones)
        ChartParametros.RowCount = CShort(Num_Evaluaciones)
        Dim i As Integer = CInt(Num_Evaluaciones)
        Dim j As Integer = 1
        While i >= 1
            Dim x As Integer
            x = i
            chartPromedio.Row = j
            ChartParametros.Row = j
            chartPromedio.RowLabel = "P" & CStr(x)
            ChartParametros.RowLabel = "P" & CStr(x)
            grdRiesgo.Row = i
            grdRiesgo.Col = 5
            chartPromedio.Row = j
            ChartParametros.Row = j
            chartPromedio.Column = 1
            ChartParametros.Column = 1
            ' Text that is not numeric becomes an empty data point rather than an error.
            chartPromedio.Data = CStr(IIf(IsNumeric(grdRiesgo.Text), grdRiesgo.Text, ""))
            grdRiesgo.Col = 12
            ' Columns 12 and 13 must hold numeric text within Short range, since CShort converts
            ' them. A bound of -999 excludes that series and plots 0. Excluded applies to the
            ' whole series and is reset on each pass, so the last pass (grid row 1) decides it.
            If CShort(grdRiesgo.Text) = -999 Then
                ChartParametros.Plot.SeriesCollection.Item(1).Position.Excluded = True
            Else
                ChartParametros.Plot.SeriesCollection.Item(1).Position.Excluded = False
            End If
            ChartParametros.Data = CStr(IIf(CShort(grdRiesgo.Text) = -999, 0, grdRiesgo.Text))

            grdRiesgo.Row = i
            grdRiesgo.Col = 6
            chartPromedio.Row = j
            ChartParametros.Row = j
            chartPromedio.Column = 2
            ChartParametros.Column = 2
            chartPromedio.Data = CStr(IIf(IsNumeric(grdRiesgo.Text), grdRiesgo.Text, ""))
            grdRiesgo.Col = 13
            If CShort(grdRiesgo.Text) = -999 Then
                ChartParametros.Plot.SeriesCollection.Item(2).Position.Excluded = True
            Else
                ChartParametros.Plot.SeriesCollection.Item(2).Position.Excluded = False
            End If
            ChartParametros.Data = CStr(IIf(CShort(grdRiesgo.Text) = -999, 0, grdRiesgo.Text))

            grdRiesgo.Row = i
            grdRiesgo.Col = 7
            chartPromedio.Row = j
            chartPromedio.Column = 3
            chartPromedio.Data = CStr(IIf(IsNumeric(grdRiesgo.Text), grdRiesgo.Text, ""))
            ' Series 3 of ChartParametros is the indicator value itself, read again from column 5
            ' and drawn against the two bounds.
            grdRiesgo.Col = 5
            ChartParametros.Row = j
            ChartParametros.Column = 3
            ChartParametros.Data = CStr(IIf(IsNumeric(grdRiesgo.Text), grdRiesgo.Text, ""))
            i = i - 1
            j = j + 1
        End While

    End Sub

    ''' <summary>
    ''' Toggles between the small layout (width 309) and a full-form 790x500 view at the origin that
    ''' hides both grids and the other chart. Only BtImprimir1, which prints
    ''' Graficos_Evaluacion_2.rpt, stays visible while enlarged. Restoring uses the same coordinates
    ''' as Load.
    ''' </summary>
    Private Sub ChartParametros_DblClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChartParametros.DblClick
        If ChartParametros.Size.Width = 309 Then
            grdRiesgo.Visible = False
            SpIndicadores.Visible = False
            chartPromedio.Visible = False
            ChartParametros.Location = New System.Drawing.Point(0, 0)
            ChartParametros.Size = New System.Drawing.Size(790, 500)
            Label1.Visible = False
            CmbTipoGrafico.Visible = False
            BtImprimir0.Visible = False
            BtImprimir1.Visible = True
            txtEstado2.Visible = False
        Else
            ChartParametros.Location = New System.Drawing.Point(482, 196)
            ChartParametros.Size = New System.Drawing.Size(309, 160)
            'grilla indicadores
            grdRiesgo.Visible = True
            SpIndicadores.Visible = True
            chartPromedio.Visible = True

            Label1.Visible = True
            CmbTipoGrafico.Visible = True
            BtImprimir0.Visible = True
            BtImprimir1.Visible = True
            txtEstado2.Visible = True
        End If
        'grilla indicadores
        grdRiesgo.Location = New System.Drawing.Point(3, 306)


    End Sub

    ''' <summary>
    ''' Same toggle for chartPromedio. The chart-type combo and label stay visible because they
    ''' change this chart, and only BtImprimir0 (Graficos_Evaluacion.rpt) is left showing.
    ''' </summary>
    Private Sub chartPromedio_DblClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chartPromedio.DblClick
        If chartPromedio.Size.Width = 309 Then
            grdRiesgo.Visible = False
            SpIndicadores.Visible = False
            ChartParametros.Visible = False
            chartPromedio.Location = New System.Drawing.Point(0, 0)
            chartPromedio.Size = New System.Drawing.Size(790, 500)
            BtImprimir0.Visible = True
            BtImprimir1.Visible = False
            txtEstado2.Visible = False
        Else
            chartPromedio.Location = New System.Drawing.Point(482, 362)
            chartPromedio.Size = New System.Drawing.Size(309, 160)
            'grilla indicadores
            grdRiesgo.Visible = True
            SpIndicadores.Visible = True
            ChartParametros.Visible = True
            BtImprimir0.Visible = True
            BtImprimir1.Visible = True

            txtEstado2.Visible = True
        End If
        'grilla indicadores
        grdRiesgo.Location = New System.Drawing.Point(3, 306)

    End Sub
    ''' <summary>
    ''' Builds a two-level tree of sub-indicators. Only records whose Nivel1 and Nivel2 match the
    ''' first record are used. Nivel4 = 0 makes a root node keyed "N"&amp;Nivel3; otherwise the node
    ''' goes under that key. Example: Nivel3 2, Nivel4 1 gives key "N21" under "N2". A parent must
    ''' come before its children, because Find(...)(0) fails when nothing is found. Each node's Tag
    ''' holds Id_Indicador for Arbol_AfterSelect.
    ''' </summary>
    Private Sub Llena_Arbol_Especifico(ByRef Indicador As String)
        Dim ColecIndicadores As Collection
        Dim i As Integer
        Dim aux_clave As String
        Dim Cta As ObjetosBD.IndicadorOBD
        Dim nvInd1 As Integer
        Dim nvInd2 As Integer
        Dim aux_claveP As String = ""

        Arbol.Nodes.Clear()
        ColecIndicadores = CapaNegocio.ListarCN.Carga_Indicadores_para_Arbol(GId_Eval, Indicador)
        For i = 1 To ColecIndicadores.Count
            Cta = CType(ColecIndicadores.Item(i), ObjetosBD.IndicadorOBD)
            If i = 1 Then
                nvInd1 = Cta.Nivel1
                nvInd2 = Cta.Nivel2
            End If
            If nvInd1 = Cta.Nivel1 And nvInd2 = Cta.Nivel2 Then
                If CInt(Cta.Nivel4) = 0 Then
                    aux_clave = "N" & Cta.Nivel3
                Else
                    aux_clave = "N" & Cta.Nivel3 & Cta.Nivel4
                    aux_claveP = "N" & Cta.Nivel3
                End If
                If CInt(Cta.Nivel4) = 0 Then
                    Arbol.Nodes.Add(aux_clave, Cta.Descripcion).Tag = Cta.Id_Indicador
                Else
                    Arbol.Nodes.Find(aux_claveP, True)(0).Nodes.Add(aux_clave, Cta.Descripcion).Tag = Cta.Id_Indicador
                End If

            End If
        Next i
    End Sub

    ''' <summary>
    ''' Selecting a node loads its indicator into the grid and charts; the tree itself is not
    ''' rebuilt.
    ''' </summary>
    Private Sub Arbol_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Arbol.AfterSelect
        Dim Opcion As System.Windows.Forms.TreeNode
        Opcion = e.Node
        AuxCodigoIndicador = CStr(Opcion.Tag)           'para impresion del grafico

        Llena_Grilla_Periodo(CStr(Opcion.Tag))
    End Sub

    ''' <summary>
    ''' FrmAntecedentes is made visible before Close, so FrmVerEvaluacion_FormClosed sees it visible
    ''' and does not close it.
    ''' </summary>
    Private Sub BtVolver_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtVolver.Click
        FrmAntecedentes.AuxControl = 1
        FrmAntecedentes.BtVolver.Select()
        FrmAntecedentes.Visible = True
        Me.Close()
    End Sub
    ''' <summary>
    ''' Each item's ItemData equals its index, 0 to 5. That number is assigned directly as
    ''' chartPromedio.chartType and sent as report parameter 2, so the item order must follow the
    ''' chart-type numbering.
    ''' </summary>
    Private Sub Llena_Combo_Grafico()
        CmbTipoGrafico.Items.Add(BuscaIdioma(305, "Barra 3D"))                  '0
        CmbTipoGrafico.Items.Add(BuscaIdioma(304, "Barra 2D"))                  '1
        CmbTipoGrafico.Items.Add(BuscaIdioma(442, "Línea 3D"))                  '2
        CmbTipoGrafico.Items.Add(BuscaIdioma(441, "Línea 2D"))                  '3
        CmbTipoGrafico.Items.Add(BuscaIdioma(302, "Área 3D"))                   '4
        CmbTipoGrafico.Items.Add(BuscaIdioma(301, "Área 2D"))                   '5


        VB6.SetItemData(CmbTipoGrafico, 0, 0)        'barra 3d
        VB6.SetItemData(CmbTipoGrafico, 1, 1)        'barra 2d
        VB6.SetItemData(CmbTipoGrafico, 2, 2)        'linea 3d
        VB6.SetItemData(CmbTipoGrafico, 3, 3)        'linea 2d
        VB6.SetItemData(CmbTipoGrafico, 4, 4)        'area 3d
        VB6.SetItemData(CmbTipoGrafico, 5, 5)        'area 2d

        ' Setting the index raises SelectedIndexChanged, so the chart type is applied right away.
        CmbTipoGrafico.SelectedIndex = 3
    End Sub

    Private Sub CmbTipoGrafico_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbTipoGrafico.SelectedIndexChanged
        ' For 3D types the view is fixed with the values 100 and 30.
        chartPromedio.chartType = VB6.GetItemData(CmbTipoGrafico, CmbTipoGrafico.SelectedIndex)
        If chartPromedio.Chart3d = True Then
            chartPromedio.Plot.View3d.Set(100, 30)
        End If
    End Sub

    ''' <summary>
    ''' Clears the tree and the list highlight, then shows the module-level indicator whose id
    ''' Llena_Indice stored in txtModulo.Tag.
    ''' </summary>
    Private Sub txtEmpresa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtModulo.Click
        Arbol.Nodes.Clear()
        SpIndicadores.Row = 1
        SpIndicadores.Col = -1
        SpIndicadores.Row2 = SpIndicadores.MaxRows
        SpIndicadores.Col2 = SpIndicadores.MaxCols
        SpIndicadores.BlockMode = True
        SpIndicadores.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0))
        SpIndicadores.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 255, 255))
        SpIndicadores.CellBorderColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 255, 255))

        AuxCodigoIndicador = CType(txtModulo.Tag, String)
        Llena_Grilla_Periodo(txtModulo.Tag)

    End Sub

    ''' <summary>
    ''' Asks for the report scope through FrmSeleccionReporte; a GSeleccionReporte of -1 ends
    ''' without printing. Dir$ returns an empty string when the report file is missing, and then an
    ''' error is shown. The four parameters go in this order: indicator code, evaluation id as
    ''' Double, chart type from the combo and the chosen scope. The report opens in a modeless
    ''' FrmInformes, which keeps its own reference after the local is set to Nothing.
    ''' </summary>
    Private Sub BtImprimir1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtImprimir1.Click
        Dim Reporte As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim FrmInf As New FrmInformes

        If Ver_Evaluacion = 2 Then
            FrmSeleccionReporte._OptInforme_1.Text = BuscaIdioma(675, "Imprimir todos los indicadores de Gestión")
        Else
            FrmSeleccionReporte._OptInforme_1.Text = BuscaIdioma(674, "Imprimir todos los indicadores de Riesgo")
        End If

        FrmSeleccionReporte.ShowDialog()
        If GSeleccionReporte = -1 Then Exit Sub

        If Dir$(My.Application.Info.DirectoryPath & "\Reportes\Graficos_Evaluacion_2.rpt") = "" Then
            MsgBox(BuscaIdioma(263, "No se encuentra el Archivo") & vbCrLf & My.Application.Info.DirectoryPath & "\Reportes\Graficos_Evaluacion_2.rpt", MsgBoxStyle.Critical, "Alerta Temprana ")
            Exit Sub
        End If

        Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\Graficos_Evaluacion_2.rpt")
        Reporte.ParameterFields(0).CurrentValues.AddValue(AuxCodigoIndicador)
        Reporte.ParameterFields(1).CurrentValues.AddValue(CDbl(GId_Eval))
        Reporte.ParameterFields(2).CurrentValues.AddValue(VB6.GetItemData(CmbTipoGrafico, CmbTipoGrafico.SelectedIndex))
        Reporte.ParameterFields(3).CurrentValues.AddValue(GSeleccionReporte)

        FrmInf.Text = BuscaIdioma(396, "Evaluación Graficos")
        FrmInf.Reporte = Reporte
        FrmInf.Show()
        Reporte = Nothing
        Exit Sub

    End Sub

    ''' <summary>
    ''' Same flow as BtImprimir1_Click; only the report file, Graficos_Evaluacion.rpt, differs.
    ''' </summary>
    Private Sub BtImprimir0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtImprimir0.Click
        Dim Reporte As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim FrmInf As New FrmInformes

        If Ver_Evaluacion = 2 Then
            FrmSeleccionReporte._OptInforme_1.Text = BuscaIdioma(675, "Imprimir todos los indicadores de Gestión")
        Else
            FrmSeleccionReporte._OptInforme_1.Text = BuscaIdioma(674, "Imprimir todos los indicadores de Riesgo")
        End If

        FrmSeleccionReporte.ShowDialog()
        If GSeleccionReporte = -1 Then Exit Sub

        If Dir$(My.Application.Info.DirectoryPath & "\Reportes\Graficos_Evaluacion.rpt") = "" Then
            MsgBox(BuscaIdioma(263, "No se encuentra el Archivo") & vbCrLf & My.Application.Info.DirectoryPath & "\Reportes\Graficos_Evaluacion.rpt", MsgBoxStyle.Critical, "Alerta Temprana ")
            Exit Sub
        End If

        Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\Graficos_Evaluacion.rpt")
        Reporte.ParameterFields(0).CurrentValues.AddValue(AuxCodigoIndicador)
        Reporte.ParameterFields(1).CurrentValues.AddValue(CDbl(GId_Eval))
        Reporte.ParameterFields(2).CurrentValues.AddValue(VB6.GetItemData(CmbTipoGrafico, CmbTipoGrafico.SelectedIndex))
        Reporte.ParameterFields(3).CurrentValues.AddValue(GSeleccionReporte)

        FrmInf.Text = BuscaIdioma(396, "Evaluación Graficos")
        FrmInf.Reporte = Reporte
        FrmInf.Show()
        Reporte = Nothing
        Exit Sub

    End Sub

    Private Sub txtModulo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtModulo.TextChanged

    End Sub

    Private Sub SpIndicadores_Advance(ByVal sender As System.Object, ByVal e As AxFPSpread._DSpreadEvents_AdvanceEvent) Handles SpIndicadores.Advance

    End Sub

    Private Sub grdRiesgo_Advance(ByVal sender As System.Object, ByVal e As AxFPSpread._DSpreadEvents_AdvanceEvent) Handles grdRiesgo.Advance

    End Sub

    ''' <summary>
    ''' Clicks on data rows open Detalle_Promedios. Column 5 shows the current indicator's formula
    ''' and then, if present, the note in column 14. Column 6 shows the sector institution list from
    ''' column 10, and column 7 shows the type list from column 11. An empty clicked cell ends the
    ''' handler.
    ''' </summary>
    Private Sub grdRiesgo_ClickEvent(ByVal sender As System.Object, ByVal e As AxFPSpread._DSpreadEvents_ClickEvent) Handles grdRiesgo.ClickEvent

        If e.col = 5 And e.row <> 0 Then
            grdRiesgo.Col = e.col
            grdRiesgo.Row = e.row

            If Trim$(grdRiesgo.Text) = "" Then Exit Sub
            ' The formula depends on the selected indicator, not on the clicked row, so every
            ' period row shows the same formula.
            If AuxCodigoIndicador <> "" Then

                Detalle_Promedios.Frame1.Text = BuscaIdioma(88, "Fórmula")
                Detalle_Promedios.Text = BuscaIdioma(378, "Detalle Fórmula Indicador")
                Dim Col_Ind As Collection
                Dim Cta_Al As ObjetosBD.IndicadorOBD
                Col_Ind = CapaNegocio.ListarCN.Listar_Formula_Indicador(GId_Eval, AuxCodigoIndicador)
                If Col_Ind.Count > 0 Then
                    Cta_Al = CType(Col_Ind.Item(1), ObjetosBD.IndicadorOBD)
                    If Cta_Al.Formula <> "" Then
                        Detalle_Promedios.TxtMensaje.Text = Cta_Al.Formula
                        ' Line breaks are normalised: LFs are dropped, then each CR becomes CR+LF,
                        ' so both "a"&CR&LF&"b" and "a"&CR&"b" show as two lines.
                        Detalle_Promedios.TxtMensaje.Text = Replace$(Detalle_Promedios.TxtMensaje.Text, Chr(10), "")
                        Detalle_Promedios.TxtMensaje.Text = Replace$(Detalle_Promedios.TxtMensaje.Text, Chr(13), Chr(13) & Chr(10))
                        Detalle_Promedios.ShowDialog()
                    End If
                End If
            End If

            'busca comentario x si lo tiene
            grdRiesgo.Col = 14
            ' The grid row is still the clicked row, so this reads that period's note; when the
            ' formula was shown it opens as a second dialog.
            If grdRiesgo.Text <> "" Then
                Detalle_Promedios.Frame1.Text = BuscaIdioma(376, "Detalle de Comentario")
                Detalle_Promedios.Text = BuscaIdioma(314, "Comentario a la pregunta efectuada")
                Detalle_Promedios.TxtMensaje.Text = grdRiesgo.Text
                Detalle_Promedios.ShowDialog()
            End If
        End If
        If e.col = 6 And e.row <> 0 Then
            grdRiesgo.Col = e.col
            grdRiesgo.Row = e.row

            If Trim$(grdRiesgo.Text) = "" Then Exit Sub
            ' The clicked average cell only acts as a trigger; the text shown is the list of
            ' averaged institutions from column 10 of the same row.
            grdRiesgo.Col = 10
            Detalle_Promedios.Frame1.Text = BuscaIdioma(475, "Para todo el Sector")
            Detalle_Promedios.Text = BuscaIdioma(377, "Detalle Instituciones Promediadas")
            Detalle_Promedios.TxtMensaje.Text = grdRiesgo.Text
            Detalle_Promedios.ShowDialog()
        End If
        If e.col = 7 And e.row <> 0 Then
            grdRiesgo.Col = e.col
            grdRiesgo.Row = e.row

            If Trim$(grdRiesgo.Text) = "" Then Exit Sub
            ' Same as the column 6 case, but shows the type-level list from column 11.
            grdRiesgo.Col = 11
            Detalle_Promedios.Frame1.Text = BuscaIdioma(483, "Por Tipo de Cooperativas")
            Detalle_Promedios.Text = BuscaIdioma(377, "Detalle Instituciones Promediadas")
            Detalle_Promedios.TxtMensaje.Text = grdRiesgo.Text
            Detalle_Promedios.ShowDialog()

        End If

    End Sub

End Class
