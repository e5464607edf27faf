' Loads the indicators listed for GId_Plantilla and GId_Pais into the tree Arbol and the grid
' Grilla, writing one grid row per tree node so that later handlers can read an indicator's level,
' type and range settings by row number. The add-base and add-derived handlers depend on that
' load: they read the selected grid row PosicionGrilla and the selected tree node, and they reject
' levels or types they do not accept. They then reset the range editors to default operators and
' descriptions and fill the order combo from the node's child count. Saving always runs validation
' first and writes only when it passes. Form-level state shared across these methods includes
' PosicionGrilla, NumHijos, Id_Indicador_Modificado and Id_PosicionGrilla_Modificado.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms.Application
Imports VB = Microsoft.VisualBasic
Partial Public Class AdmIndicadores_Fondo
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds both views from scratch on each call. Each indicator is written at row Grilla.Rows
    ''' - 1, and the row count grows afterwards, so the grid always ends with one empty row. With no
    ''' indicators, only rows 0 and 1 exist and both are empty.
    ''' </summary>
    Private Sub Llena_Arbol()
        '----------------------------------------
        'limpia la grilla
        '----------------------------------------

        Grilla.Clear()
        ' Two rows leave row 0 above the data and make row 1 the first row written. The 76 columns
        ' are indexed 0 to 75, and the loop never writes column 0.
        Grilla.Rows = 2
        Grilla.Cols = 76
        ' The marker is reset so that a row from an earlier load is not kept when the modified
        ' indicator is missing from the new list.
        Id_PosicionGrilla_Modificado = 0

        '----------------------------------------
        'limpia el arbol de indicadores
        '----------------------------------------
        Arbol.Nodes.Clear()

        ' The VB Collection is 1-based, so the loop runs from 1 to Count, and an empty result
        ' skips the loop entirely.
        Dim ColIndicadores As Collection = CapaNegocio.ListarCN.Listar_Indicadores_Fondo(GId_Plantilla, GId_Pais)

        For i As Integer = 1 To ColIndicadores.Count
            Dim Objeto As ObjetosBD.Indicador_FondoOBD

            Objeto = ColIndicadores.Item(i)

            ' Pending window messages are processed on each pass so the form repaints during a
            ' long load, but other event handlers can run while the tree and grid are only partly
            ' built.
            DoEvents()

            ' The first zero level ends the path. For example, Nivel1=2, Nivel2=3, Nivel3=0 gives
            ' CodigoNivel "N23" and parent "N2". Level digits are joined with no separator.
            Dim CodigoNivel As String = ""
            Dim CodigoNivelPadre As String = ""

            If Objeto.Nivel2 = 0 Then
                CodigoNivel = "N" & Objeto.Nivel1
            ElseIf Objeto.Nivel3 = 0 Then
                CodigoNivel = "N" & Objeto.Nivel1 & Objeto.Nivel2
                CodigoNivelPadre = "N" & Objeto.Nivel1
            ElseIf Objeto.Nivel4 = 0 Then
                CodigoNivel = "N" & Objeto.Nivel1 & Objeto.Nivel2 & Objeto.Nivel3
                CodigoNivelPadre = "N" & Objeto.Nivel1 & Objeto.Nivel2
            Else
                CodigoNivel = "N" & Objeto.Nivel1 & Objeto.Nivel2 & Objeto.Nivel3 & Objeto.Nivel4
                CodigoNivelPadre = "N" & Objeto.Nivel1 & Objeto.Nivel2 & Objeto.Nivel3
            End If

            ' The recorded row is the one about to be filled, taken before Grilla.Rows grows at
            ' the end of the pass.
            If Id_Indicador_Modificado = Objeto.Id_Indicador Then
                Id_PosicionGrilla_Modificado = Grilla.Rows - 1
            End If

            ' Top-level entries go at the root. Any other entry looks up its parent key across the
            ' whole tree, so the list must give each parent before its children. Otherwise Find
            ' returns an empty array and indexing (0) throws. With duplicate keys, the first match
            ' found is used.
            If Objeto.Nivel2 = 0 Then
                ' The Tag keeps Id_Indicador so a tree node can be mapped back to its indicator.
                Arbol.Nodes.Add(CodigoNivel, Objeto.Descripcion).Tag = Objeto.Id_Indicador
            Else
                Arbol.Nodes.Find(CodigoNivelPadre, True)(0).Nodes.Add(CodigoNivel, Objeto.Descripcion).Tag = Objeto.Id_Indicador
            End If

            ' Column layout: 1 id, 2 description, 3 to 6 the four levels, 7 Nivel, 8 Tipo, 9
            ' TipoRango. Handlers later read columns 1, 7 and 8.
            Grilla.set_TextMatrix(Grilla.Rows - 1, 1, Objeto.Id_Indicador)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 2, Objeto.Descripcion)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 3, Objeto.Nivel1)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 4, Objeto.Nivel2)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 5, Objeto.Nivel3)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 6, Objeto.Nivel4)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 7, Objeto.Nivel)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 8, Objeto.Tipo)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 9, Objeto.TipoRango)
            ' Each range block has 13 columns: Usar, Descripcion, then four comparison/value pairs
            ' joined by three logical operators. R0 covers columns 10 to 22, and R1 to R4 start at
            ' 23, 36, 49 and 62. For example, R3_Valor2 lands at 49 + 6 = 55.
            Grilla.set_TextMatrix(Grilla.Rows - 1, 10, Objeto.R0_Usar)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 11, Objeto.R0_Descripcion)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 12, Objeto.R0_Opcomparacion1)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 13, Objeto.R0_Valor1)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 14, Objeto.R0_Oplogico1)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 15, Objeto.R0_Opcomparacion2)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 16, Objeto.R0_Valor2)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 17, Objeto.R0_Oplogico2)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 18, Objeto.R0_Opcomparacion3)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 19, Objeto.R0_Valor3)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 20, Objeto.R0_Oplogico3)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 21, Objeto.R0_Opcomparacion4)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 22, Objeto.R0_Valor4)

            Grilla.set_TextMatrix(Grilla.Rows - 1, 23, Objeto.R1_Usar)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 24, Objeto.R1_Descripcion)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 25, Objeto.R1_OPComparacion1)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 26, Objeto.R1_Valor1)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 27, Objeto.R1_Oplogico1)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 28, Objeto.R1_OpComparacion2)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 29, Objeto.R1_Valor2)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 30, Objeto.R1_Oplogico2)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 31, Objeto.R1_Opcomparacion3)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 32, Objeto.R1_Valor3)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 33, Objeto.R1_Oplogico3)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 34, Objeto.R1_Opcomparacion4)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 35, Objeto.R1_Valor4)

            Grilla.set_TextMatrix(Grilla.Rows - 1, 36, Objeto.R2_Usar)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 37, Objeto.R2_Descripcion)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 38, Objeto.R2_OpComparacion1)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 39, Objeto.R2_Valor1)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 40, Objeto.R2_Oplogico1)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 41, Objeto.R2_Opcomparacion2)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 42, Objeto.R2_Valor2)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 43, Objeto.R2_Oplogico2)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 44, Objeto.R2_Opcomparacion3)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 45, Objeto.R2_Valor3)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 46, Objeto.R2_Oplogico3)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 47, Objeto.R2_Opcomparacion4)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 48, Objeto.R2_Valor4)

            Grilla.set_TextMatrix(Grilla.Rows - 1, 49, Objeto.R3_Usar)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 50, Objeto.R3_Descripcion)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 51, Objeto.R3_OPComparacion1)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 52, Objeto.R3_Valor1)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 53, Objeto.R3_Oplogico1)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 54, Objeto.R3_OpComparacion2)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 55, Objeto.R3_Valor2)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 56, Objeto.R3_Oplogico2)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 57, Objeto.R3_Opcomparacion3)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 58, Objeto.R3_Valor3)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 59, Objeto.R3_Oplogico3)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 60, Objeto.R3_Opcomparacion4)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 61, Objeto.R3_Valor4)

            Grilla.set_TextMatrix(Grilla.Rows - 1, 62, Objeto.R4_Usar)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 63, Objeto.R4_Descripcion)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 64, Objeto.R4_OpComparacion1)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 65, Objeto.R4_Valor1)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 66, Objeto.R4_Oplogico1)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 67, Objeto.R4_Opcomparacion2)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 68, Objeto.R4_Valor2)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 69, Objeto.R4_Oplogico2)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 70, Objeto.R4_Opcomparacion3)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 71, Objeto.R4_Valor3)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 72, Objeto.R4_Oplogico3)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 73, Objeto.R4_Opcomparacion4)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 74, Objeto.R4_Valor4)
            ' Orden takes column 75, the last index allowed by Cols = 76.
            Grilla.set_TextMatrix(Grilla.Rows - 1, 75, Objeto.Orden)

            ' The row count grows only after the row is filled, which keeps Rows - 1 pointing at
            ' the next empty row.
            Grilla.Rows = Grilla.Rows + 1
        Next

    End Sub

    Private Sub BtSalir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Prepares the editors for a new base indicator under the selected node. It stops early with a
    ''' message when the selected indicator's level or type does not allow one.
    ''' </summary>
    Private Sub BtAgregarBase_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtAgregarBase.Click
        ' Row 0 is not a data row, so a zero position means nothing usable is selected and the
        ' click is ignored.
        If PosicionGrilla = 0 Then
            Exit Sub
        End If
        ' Column 7 holds Nivel. With Option Strict Off, the cell text is converted to a number for
        ' this comparison. A cell of "1" is rejected, while "2" continues.
        If Grilla.get_TextMatrix(PosicionGrilla, 7) <= 1 Then
            Dim intsalida As MsgBoxResult
            intsalida = MsgBox(Idioma.BuscaIdioma(461, "No puede ingresar indicador base en este nivel"), MsgBoxStyle.Information + MsgBoxStyle.OKOnly, "Alerta Temprana ")
            Exit Sub
        End If

        ' Column 8 holds Tipo, and a value of 0 is rejected with the message naming the indicator
        ' id from column 1.
        If Grilla.get_TextMatrix(PosicionGrilla, 8) = 0 Then
            Dim intsalida As MsgBoxResult
            intsalida = MsgBox("El indicador [" & Grilla.get_TextMatrix(PosicionGrilla, 1) & "], es de tipo Base, y no puede contener otro Indicador Base", MsgBoxStyle.Information + MsgBoxStyle.OKOnly, "Alerta Temprana ")
            Exit Sub
        End If

        ' The base path shows these three controls. The derived handler leaves them as they are.
        cboTipoRango.Visible = True
        _lblIBase_3.Visible = True
        CmbMenu.Visible = True
        _lblCodigo_0.Text = ""
        _lblCodigo2_0.Text = ""
        ' All five editor sets, 0 to 4, get the same defaults: comparison index 0, logical index
        ' 2, empty values, and usage checked (CheckState 1). Their descriptions become "Nivel 1"
        ' to "Nivel 5" through Idioma.BuscaIdioma.
        _cboOpComparacion1_0.SelectedIndex = 0
        _txtValor1_0.Text = ""
        _cboOpLogico1_0.SelectedIndex = 2
        _cboOpComparacion2_0.SelectedIndex = 0
        _txtValor2_0.Text = ""
        _chkEstadoUsar_0.CheckState = 1
        Dim i As Integer
        _txtDescripcion_0.Text = Idioma.BuscaIdioma(452, "Nivel") & " " & 1


        _lblCodigo_1.Text = ""
        _lblCodigo2_1.Text = ""
        _cboOpComparacion1_1.SelectedIndex = 0
        _txtValor1_1.Text = ""
        _cboOpLogico1_1.SelectedIndex = 2
        _cboOpComparacion2_1.SelectedIndex = 0
        _txtValor2_1.Text = ""
        _chkEstadoUsar_1.CheckState = 1
        _txtDescripcion_1.Text = Idioma.BuscaIdioma(452, "Nivel") & " " & 2


        _lblCodigo_2.Text = ""
        _lblCodigo2_2.Text = ""
        _cboOpComparacion1_2.SelectedIndex = 0
        _txtValor1_2.Text = ""
        _cboOpLogico1_2.SelectedIndex = 2
        _cboOpComparacion2_2.SelectedIndex = 0
        _txtValor2_2.Text = ""
        _chkEstadoUsar_2.CheckState = 1
        _txtDescripcion_2.Text = Idioma.BuscaIdioma(452, "Nivel") & " " & 3

        _lblCodigo_3.Text = ""
        _lblCodigo2_3.Text = ""
        _cboOpComparacion1_3.SelectedIndex = 0
        _txtValor1_3.Text = ""
        _cboOpLogico1_3.SelectedIndex = 2
        _cboOpComparacion2_3.SelectedIndex = 0
        _txtValor2_3.Text = ""
        _chkEstadoUsar_3.CheckState = 1
        _txtDescripcion_3.Text = Idioma.BuscaIdioma(452, "Nivel") & " " & 4

        _lblCodigo_4.Text = ""
        _lblCodigo2_4.Text = ""

        _cboOpComparacion1_4.SelectedIndex = 0
        _txtValor1_4.Text = ""
        _cboOpLogico1_4.SelectedIndex = 2
        _cboOpComparacion2_4.SelectedIndex = 0
        _txtValor2_4.Text = ""
        _chkEstadoUsar_4.CheckState = 1
        _txtDescripcion_4.Text = Idioma.BuscaIdioma(452, "Nivel") & " " & 5


        ' Only direct children are counted (False). Arbol.SelectedNode must not be Nothing here.
        NumHijos = Arbol.SelectedNode.GetNodeCount(False)

        CmbOrdenBase.Items.Clear()

        ' For example, 3 children give items 1, 2 and 3 with SelectedIndex 2, showing 3. With 0
        ' children the list is empty and SelectedIndex -1 leaves nothing selected. The combo is
        ' then disabled, so the user cannot change the order.
        For i = 1 To NumHijos
            CmbOrdenBase.Items.Add(i)
        Next

        CmbOrdenBase.SelectedIndex = NumHijos - 1
        CmbOrdenBase.Enabled = False

        _txtIBase_0.Text = ""
        _txtIBase_1.Text = ""

        ' The frame is enabled and the save button shown only when the frame is already visible.
        If fraIndBase.Visible = True Then
            fraIndBase.Enabled = True
            BtGrabar.Visible = True
        Else
            fraIndBase.Enabled = False
            BtGrabar.Visible = False
        End If
        ' Type index 0 is used on the base path, while the derived handler sets 1.
        cboTipo.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Mirrors the base handler with the level check reversed, and resets the editors for derived
    ''' ranges instead.
    ''' </summary>
    Private Sub BtAgregarDerivado_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtAgregarDerivado.Click

        If PosicionGrilla = 0 Then
            Exit Sub
        End If
        ' Levels above 1 are rejected, so this path accepts exactly the levels 0 and 1 that the
        ' base handler refuses.
        If Grilla.get_TextMatrix(PosicionGrilla, 7) > 1 Then
            Dim intsalida As MsgBoxResult
            intsalida = MsgBox(Idioma.BuscaIdioma(462, "No puede ingresar indicador derivado en este nivel"), MsgBoxStyle.Information + MsgBoxStyle.OKOnly, "Alerta Temprana ")
            Exit Sub
        End If

        ' This uses the same Tipo check and message text as the base handler.
        If Grilla.get_TextMatrix(PosicionGrilla, 8) = 0 Then
            Dim intsalida As MsgBoxResult
            intsalida = MsgBox("El indicador [" & Grilla.get_TextMatrix(PosicionGrilla, 1) & "], es de tipo Base, y no puede contener otro Indicador Base", MsgBoxStyle.Information + MsgBoxStyle.OKOnly, "Alerta Temprana ")
            Exit Sub
        End If

        ' Makes the first base-indicator field editable on this path.
        _txtIBase_0.ReadOnly = False

        ' Only editor sets 0 to 3 are reset here. The fifth set keeps whatever values it already
        ' had.
        _lblCodigo_0.Text = ""
        _lblCodigo2_0.Text = ""
        _cboOpComparacion1_0.SelectedIndex = 0
        _txtValor1_0.Text = ""
        _cboOpLogico1_0.SelectedIndex = 2
        _cboOpComparacion2_0.SelectedIndex = 0
        _txtValor2_0.Text = ""
        _chkEstadoUsar_0.CheckState = 1

        _lblCodigo_1.Text = ""
        _lblCodigo2_1.Text = ""
        _cboOpComparacion1_1.SelectedIndex = 0
        _txtValor1_1.Text = ""
        _cboOpLogico1_1.SelectedIndex = 2
        _cboOpComparacion2_1.SelectedIndex = 0
        _txtValor2_1.Text = ""
        _chkEstadoUsar_1.CheckState = 1

        _lblCodigo_2.Text = ""
        _lblCodigo2_2.Text = ""
        _cboOpComparacion1_2.SelectedIndex = 0
        _txtValor1_2.Text = ""
        _cboOpLogico1_2.SelectedIndex = 2
        _cboOpComparacion2_2.SelectedIndex = 0
        _txtValor2_2.Text = ""
        _chkEstadoUsar_2.CheckState = 1

        _lblCodigo_3.Text = ""
        _lblCodigo2_3.Text = ""
        _cboOpComparacion1_3.SelectedIndex = 0
        _txtValor1_3.Text = ""
        _cboOpLogico1_3.SelectedIndex = 2
        _cboOpComparacion2_3.SelectedIndex = 0
        _txtValor2_3.Text = ""
        _chkEstadoUsar_3.CheckState = 1

        ' Fixed risk labels are taken from Idioma.BuscaIdioma codes 505, 506, 504 and 507, in that
        ' order.
        _txtDescripcion_0.Text = Idioma.BuscaIdioma(505, "Riesgo Bajo")
        _txtDescripcion_1.Text = Idioma.BuscaIdioma(506, "Riesgo Medio")
        _txtDescripcion_2.Text = Idioma.BuscaIdioma(504, "Riesgo Alto")
        _txtDescripcion_3.Text = Idioma.BuscaIdioma(507, "Riesgo Muy Alto")


        '---------------------------------
        'Datos objetos
        '---------------------------------
        NumHijos = Arbol.SelectedNode.GetNodeCount(False)

        CmbOrdenBase.Items.Clear()

        ' Items are added as strings here, whereas the base handler adds integers. Code reading
        ' CmbOrdenBase items therefore sees different item types depending on which handler ran
        ' last.
        For i As Short = 1 To NumHijos
            CmbOrdenBase.Items.Add(CStr(i))
        Next

        CmbOrdenBase.SelectedIndex = NumHijos - 1
        CmbOrdenBase.Enabled = False

        _txtIBase_0.Text = ""
        _txtIBase_1.Text = ""

        If fraIndBase.Visible = True Then
            fraIndBase.Enabled = True
            BtGrabar.Visible = True
        Else
            fraIndBase.Enabled = False
            BtGrabar.Visible = False
        End If

        ' Type index 1 marks the derived path, against 0 in the base handler.
        cboTipo.SelectedIndex = 1


    End Sub

    ''' <summary>
    ''' Valida_Indicador_Base must return True before Graba_Indicador_Base runs. A False result
    ''' returns without saving anything.
    ''' </summary>
    Private Sub BtGrabar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtGrabar.Click
        If Me.Valida_Indicador_Base = False Then
            Exit Sub
        End If
        Graba_Indicador_Base()
    End Sub


End Class
