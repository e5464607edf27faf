' Runs the indicator administration form. As the logical-operator combos change, the condition
' rows show or hide their second comparison. The range-type combo switches the base panel between
' a formula and a question, and the add, edit and delete buttons work on the indicator tree.
' Adding an indicator opens NuevoIndicador and reads the new code and text back from
' GTextoIdIndicador and GTextoIndicador. It then checks the code through ListarCN.Indicadores,
' hangs a node under a parent key built from objMember's levels, and clears the base or derived
' panel for data entry. objMember, holding the selected indicator, decides which additions are
' allowed, GId_Plantilla and GId_Pais scope every data call, and the derived path ends by
' refilling the weights grid through Llena_GrillaGenerador.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports ObjetosBD
Imports System.Threading.Thread
Imports System.IO.StringReader
Imports System.IO.StringWriter


Partial Public Class AdmIndicadores
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows or hides the second half of condition row _1 of the fourth column. Index 0 or 1 shows
    ''' the comparison combo and the code label, plus one value control picked by cboTipoRango: 0
    ''' the text box, 1 the answer combo, 2 the variable combo. The other two value controls are
    ''' left as they were. Index 2 hides the comparison combo, the label and all three value
    ''' controls.
    ''' </summary>
    Private Sub _cboOpLogico3_1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cboOpLogico3_1.SelectedIndexChanged
        ' While Sw is 0 the handler returns at once, so selections made then leave the row's
        ' visibility as it was; any other value of Sw lets it run.
        If Sw = 0 Then Exit Sub

        Select Case _cboOpLogico3_1.SelectedIndex
            Case 0, 1
                Me._cboOpComparacion4_1.Visible = True

                ' The value control follows the range type, so with cboTipoRango at 1 the answer
                ' combo _cboRespuesta4_1 appears, not the text box.
                Select Case cboTipoRango.SelectedIndex
                    Case 0
                        Me._txtValor4_1.Visible = True
                    Case 1
                        Me._cboRespuesta4_1.Visible = True
                    Case 2
                        Me._cboVariable4_1.Visible = True
                End Select

                Me._lblCodigo4_1.Visible = True
            ' Index 2 hides all three value controls, whichever one cboTipoRango had shown, so
            ' none is left visible.
            Case 2
                Me._cboOpComparacion4_1.Visible = False
                Me._txtValor4_1.Visible = False
                Me._cboVariable4_1.Visible = False
                Me._cboRespuesta4_1.Visible = False
                Me._lblCodigo4_1.Visible = False

        End Select
    End Sub
    ''' <summary>
    ''' Same rule as the row _1 handler, applied to row _2: index 0 or 1 shows the comparison, the
    ''' label and the value control chosen by cboTipoRango, and index 2 hides them all.
    ''' </summary>
    Private Sub _cboOpLogico3_2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cboOpLogico3_2.SelectedIndexChanged
        If Sw = 0 Then Exit Sub

        Select Case _cboOpLogico3_2.SelectedIndex
            Case 0, 1
                Me._cboOpComparacion4_2.Visible = True

                ' With cboTipoRango at 2, only _cboVariable4_2 is turned on; _txtValor4_2 and
                ' _cboRespuesta4_2 keep their current visibility.
                Select Case cboTipoRango.SelectedIndex
                    Case 0
                        Me._txtValor4_2.Visible = True
                    Case 1
                        Me._cboRespuesta4_2.Visible = True
                    Case 2
                        Me._cboVariable4_2.Visible = True
                End Select

                Me._lblCodigo4_2.Visible = True
            Case 2
                Me._cboOpComparacion4_2.Visible = False
                Me._txtValor4_2.Visible = False
                Me._cboVariable4_2.Visible = False
                Me._cboRespuesta4_2.Visible = False
                Me._lblCodigo4_2.Visible = False

        End Select

    End Sub
    ''' <summary>
    ''' Same rule for row _3, also gated by Sw, so it does nothing while Sw is 0.
    ''' </summary>
    Private Sub _cboOpLogico3_3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cboOpLogico3_3.SelectedIndexChanged
        If Sw = 0 Then Exit Sub

        Select Case _cboOpLogico3_3.SelectedIndex
            Case 0, 1
                Me._cboOpComparacion4_3.Visible = True

                Select Case cboTipoRango.SelectedIndex
                    Case 0
                        Me._txtValor4_3.Visible = True
                    Case 1
                        Me._cboRespuesta4_3.Visible = True
                    Case 2
                        Me._cboVariable4_3.Visible = True
                End Select

                Me._lblCodigo4_3.Visible = True
            Case 2
                Me._cboOpComparacion4_3.Visible = False
                Me._txtValor4_3.Visible = False
                Me._cboVariable4_3.Visible = False
                Me._cboRespuesta4_3.Visible = False
                Me._lblCodigo4_3.Visible = False

        End Select
    End Sub
    ''' <summary>
    ''' Same rule for row _4: operators at index 0 or 1 reveal the second comparison, and index 2
    ''' removes it.
    ''' </summary>
    Private Sub _cboOpLogico3_4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cboOpLogico3_4.SelectedIndexChanged
        If Sw = 0 Then Exit Sub

        Select Case _cboOpLogico3_4.SelectedIndex
            Case 0, 1
                Me._cboOpComparacion4_4.Visible = True

                Select Case cboTipoRango.SelectedIndex
                    Case 0
                        Me._txtValor4_4.Visible = True
                    Case 1
                        Me._cboRespuesta4_4.Visible = True
                    Case 2
                        Me._cboVariable4_4.Visible = True
                End Select

                Me._lblCodigo4_4.Visible = True
            Case 2
                Me._cboOpComparacion4_4.Visible = False
                Me._txtValor4_4.Visible = False
                Me._cboVariable4_4.Visible = False
                Me._cboRespuesta4_4.Visible = False
                Me._lblCodigo4_4.Visible = False


        End Select

    End Sub
    ''' <summary>
    ''' Same rule for row _5, the last row of this column that has a handler here.
    ''' </summary>
    Private Sub _cboOpLogico3_5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cboOpLogico3_5.SelectedIndexChanged
        If Sw = 0 Then Exit Sub

        Select Case _cboOpLogico3_5.SelectedIndex
            Case 0, 1
                Me._cboOpComparacion4_5.Visible = True

                Select Case cboTipoRango.SelectedIndex
                    Case 0
                        Me._txtValor4_5.Visible = True
                    Case 1
                        Me._cboRespuesta4_5.Visible = True
                    Case 2
                        Me._cboVariable4_5.Visible = True
                End Select
                Me._lblCodigo4_5.Visible = True
            Case 2
                Me._cboOpComparacion4_5.Visible = False
                Me._txtValor4_5.Visible = False
                Me._cboVariable4_5.Visible = False
                Me._cboRespuesta4_5.Visible = False
                Me._lblCodigo4_5.Visible = False

        End Select
    End Sub
    Private Sub BtSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtSalir.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Unlocks whichever panel is visible for editing and shows its save button, and hides the save
    ''' button of the panel that is not visible. Both order combos are enabled whichever panel is in
    ''' use.
    ''' </summary>
    Private Sub BtEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtEditar.Click
        CmbOrdenBase.Enabled = True
        CmbOrdenDerivado.Enabled = True

        If fraIndDerivado.Visible = True Then
            fraIndDerivado.Enabled = True
            BtGrabarDerivado.Visible = True
        Else
            fraIndDerivado.Enabled = False
            BtGrabarDerivado.Visible = False

        End If

        If fraIndBase.Visible = True Then
            fraIndBase.Enabled = True
            BtGrabar.Visible = True
            ' Index 1 of cboTipoRango is question mode, which has no formula. This matches
            ' cboTipoRango_SelectedIndexChanged, which also hides BtFormula for that index.
            If Me.cboTipoRango.SelectedIndex = 1 Then
                BtFormula.Visible = False
            Else
                BtFormula.Visible = True
            End If

        Else
            fraIndBase.Enabled = False
            BtGrabar.Visible = False
            BtFormula.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Deletes the indicator shown in txtId_Indicador after the user confirms. It refuses on level
    ''' 1 and warns that a derived indicator takes its base indicators with it.
    ''' </summary>
    Private Sub BtEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtEliminar.Click
        Dim Leyenda As String
        Leyenda = ""
        ' txtNivel.Text is compared with the number 1 through Visual Basic's implicit conversion,
        ' so a text of "1" blocks the deletion.
        If Me.txtNivel.Text <> 1 Then
            If Me.txtTipo.Text = 1 Then  'Derivado
                Leyenda = " " & BuscaIdioma(266, "y todos sus Indicadores Bases")
            End If

            If MsgBox(BuscaIdioma(663, "¿Esta Seguro de Eliminar el Indicador ") + " " + Me.txtId_Indicador.Text + Leyenda + "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' The deletion is scoped by GId_Plantilla and GId_Pais. Both panels are hidden and
                ' the form's Load handler is run again, so the tree and panels are rebuilt without
                ' the removed indicator.
                CapaNegocio.EliminarCN.Indicador(Me.txtId_Indicador.Text, GId_Plantilla, GId_Pais)
                MsgBox(BuscaIdioma(380, "El Indicador ha sido Eliminado"), MsgBoxStyle.Information, "Alerta Temprana ")
                Me.fraIndDerivado.Visible = False
                Me.fraIndBase.Visible = False
                Me.AdmIndicadores_Load(Me, New System.EventArgs)
            End If
        Else
            MsgBox(BuscaIdioma(460, "No puede Eliminar Indicadores en este Nivel"), MsgBoxStyle.Information, "Alerta Temprana ")
        End If
    End Sub
    ''' <summary>
    ''' Shows or hides the second comparison of derived condition row 0. Unlike the _cboOpLogico3
    ''' handlers it has no Sw check, so it also runs when BtAgregarDerivado_Click sets these combos
    ''' to index 2.
    ''' </summary>
    Private Sub _cboOpLogico1ID_0_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cboOpLogico1ID_0.SelectedIndexChanged

        Select Case _cboOpLogico1ID_0.SelectedIndex
            Case 0, 1
                Me._cboOpComparacion2ID_0.Visible = True
                Me._txtValor2ID_0.Visible = True
                ' Each derived row's label is not numbered like its row: row 0 uses
                ' _lblCodigoID_1, row 1 uses _lblCodigoID_3, and row 3 uses _lblCodigoID_6.
                Me._lblCodigoID_1.Visible = True
            ' Index 2 hides the comparison combo, the value box and the label. This is the state
            ' every derived row gets when a new derived indicator is started.
            Case 2
                Me._cboOpComparacion2ID_0.Visible = False
                Me._txtValor2ID_0.Visible = False
                Me._lblCodigoID_1.Visible = False

        End Select
    End Sub
    ''' <summary>
    ''' Same rule for derived row 1, paired with label _lblCodigoID_3.
    ''' </summary>
    Private Sub _cboOpLogico1ID_1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cboOpLogico1ID_1.SelectedIndexChanged

        Select Case _cboOpLogico1ID_1.SelectedIndex
            Case 0, 1
                Me._cboOpComparacion2ID_1.Visible = True
                Me._txtValor2ID_1.Visible = True
                Me._lblCodigoID_3.Visible = True
            Case 2
                Me._cboOpComparacion2ID_1.Visible = False
                Me._txtValor2ID_1.Visible = False
                Me._lblCodigoID_3.Visible = False

        End Select
    End Sub

    ''' <summary>
    ''' Same rule for derived row 2, paired with label _lblCodigoID_5.
    ''' </summary>
    Private Sub _cboOpLogico1ID_2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cboOpLogico1ID_2.SelectedIndexChanged

        Select Case _cboOpLogico1ID_2.SelectedIndex
            Case 0, 1
                Me._cboOpComparacion2ID_2.Visible = True
                Me._txtValor2ID_2.Visible = True
                Me._lblCodigoID_5.Visible = True
            Case 2
                Me._cboOpComparacion2ID_2.Visible = False
                Me._txtValor2ID_2.Visible = False
                Me._lblCodigoID_5.Visible = False

        End Select
    End Sub
    ''' <summary>
    ''' Same rule for derived row 3, paired with label _lblCodigoID_6.
    ''' </summary>
    Private Sub _cboOpLogico1ID_3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cboOpLogico1ID_3.SelectedIndexChanged

        Select Case _cboOpLogico1ID_3.SelectedIndex
            Case 0, 1
                Me._cboOpComparacion2ID_3.Visible = True
                Me._txtValor2ID_3.Visible = True
                Me._lblCodigoID_6.Visible = True
            Case 2
                Me._cboOpComparacion2ID_3.Visible = False
                Me._txtValor2ID_3.Visible = False
                Me._lblCodigoID_6.Visible = False

        End Select
    End Sub
    ''' <summary>
    ''' Same rule for derived row 4, paired with label _lblCodigoID_8.
    ''' </summary>
    Private Sub _cboOpLogico1ID_4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cboOpLogico1ID_4.SelectedIndexChanged

        Select Case _cboOpLogico1ID_4.SelectedIndex
            Case 0, 1
                Me._cboOpComparacion2ID_4.Visible = True
                Me._txtValor2ID_4.Visible = True
                Me._lblCodigoID_8.Visible = True
            Case 2
                Me._cboOpComparacion2ID_4.Visible = False
                Me._txtValor2ID_4.Visible = False
                Me._lblCodigoID_8.Visible = False

        End Select
    End Sub
    ''' <summary>
    ''' Same rule for derived row 5, paired with label _lblCodigoID_10.
    ''' </summary>
    Private Sub _cboOpLogico1ID_5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cboOpLogico1ID_5.SelectedIndexChanged

        Select Case _cboOpLogico1ID_5.SelectedIndex
            Case 0, 1
                Me._cboOpComparacion2ID_5.Visible = True
                Me._txtValor2ID_5.Visible = True
                Me._lblCodigoID_10.Visible = True
            Case 2
                Me._cboOpComparacion2ID_5.Visible = False
                Me._txtValor2ID_5.Visible = False
                Me._lblCodigoID_10.Visible = False

        End Select
    End Sub
    ''' <summary>
    ''' Switches the base panel between question mode (index 1) and formula mode (any other index).
    ''' Question mode hides the chart and the formula controls, unchecks _chkRango_1 and
    ''' _chkRango_2, and relabels _lblIBase_7. Formula mode restores the chart and the formula
    ''' controls but leaves the two check boxes as they are.
    ''' </summary>
    Private Sub cboTipoRango_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTipoRango.SelectedIndexChanged
        If Me.cboTipoRango.SelectedIndex = 1 Then
            Me.Grafica.Visible = False
            Me._chkRango_1.CheckState = CheckState.Unchecked
            Me._chkRango_2.CheckState = CheckState.Unchecked
            Me.BtFormula.Visible = False
            Me.txtPregunta.Visible = True
            Me.txtFormula.Visible = False
            Me._lblIBase_7.Text = BuscaIdioma(226, "Pregunta :")
        Else
            Me.Grafica.Visible = True
            Me.BtFormula.Visible = True
            Me.txtPregunta.Visible = False
            Me.txtFormula.Visible = True
            Me._lblIBase_7.Text = BuscaIdioma(88, "Formula") & " :"
        End If

        ' Cambia_Combo_TipoRango receives the new index and objMember only while the base panel is
        ' enabled. When BtAgregarBase_Click resets the index to 0, it runs only if the panel was
        ' still enabled from earlier editing, and only if the index actually changed.
        If Me.fraIndBase.Enabled = True Then
            Cambia_Combo_TipoRango(Me.cboTipoRango.SelectedIndex, objMember)
        End If


    End Sub


    ''' <summary>
    ''' Adds a base indicator under the selected one. The checks come first, then NuevoIndicador
    ''' supplies the code and name. The tree, the order combo and the base panel are then prepared
    ''' so the user can fill in the data and save.
    ''' </summary>
    Private Sub BtAgregarBase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtAgregarBase.Click
        ' Level 1 refuses a base indicator only when Nivel1 is 1 or 2. Nivel 1 with Nivel1 3
        ' passes this check.
        If objMember.Nivel = 1 And objMember.Nivel1 <= 2 Then
            MsgBox(BuscaIdioma(461, "No puede ingresar indicador base en este nivel"), MsgBoxStyle.Information, "Alerta Temprana ")
            Exit Sub
        End If

        'Debo validar que no esté agregando un indicador Base a un indicador Base
        If objMember.Tipo = 0 Then  'Es Base
            MsgBox("El indicador [" & objMember.Id_Indicador & "], es de tipo Base, y no puede contener otro Indicador Base", MsgBoxStyle.Information, "Alerta Temprana ")
            Exit Sub
        End If

        ' Me.Tag is set to 2 before the dialog opens; BtAgregarDerivado_Click uses 1 instead.
        Me.Tag = 2 'Base
        NuevoIndicador.ShowDialog()

        ' An empty GTextoIdIndicador after the dialog leaves the form unchanged.
        If GTextoIdIndicador <> "" Then
            '1. Actualizo el codigo en todas las secciones, para su eventual chequeo
            _lblCodigo_0.Text = GTextoIdIndicador
            _lblCodigo_1.Text = GTextoIdIndicador
            _lblCodigo_2.Text = GTextoIdIndicador
            _lblCodigo_3.Text = GTextoIdIndicador
            _lblCodigo_4.Text = GTextoIdIndicador
            _lblCodigo_5.Text = GTextoIdIndicador

            _lblCodigo2_0.Text = GTextoIdIndicador
            _lblCodigo2_1.Text = GTextoIdIndicador
            _lblCodigo2_2.Text = GTextoIdIndicador
            _lblCodigo2_3.Text = GTextoIdIndicador
            _lblCodigo2_4.Text = GTextoIdIndicador
            _lblCodigo2_5.Text = GTextoIdIndicador

            _lblCodigo3_0.Text = GTextoIdIndicador
            _lblCodigo3_1.Text = GTextoIdIndicador
            _lblCodigo3_2.Text = GTextoIdIndicador
            _lblCodigo3_3.Text = GTextoIdIndicador
            _lblCodigo3_4.Text = GTextoIdIndicador
            _lblCodigo3_5.Text = GTextoIdIndicador

            _lblCodigo4_0.Text = GTextoIdIndicador
            _lblCodigo4_1.Text = GTextoIdIndicador
            _lblCodigo4_2.Text = GTextoIdIndicador
            _lblCodigo4_3.Text = GTextoIdIndicador
            _lblCodigo4_4.Text = GTextoIdIndicador
            _lblCodigo4_5.Text = GTextoIdIndicador

            '2. Define el codigo del indicador en el arbol
            Dim Colec As Collection
            ' A count of exactly 1 is taken as meaning the code already exists, and the routine
            ' stops there. The code labels above have already been overwritten with the rejected
            ' code by then.
            Colec = CapaNegocio.ListarCN.Indicadores(GId_Plantilla, GId_Pais, GTextoIdIndicador)

            If Colec.Count = 1 Then 'Significa que el Codigo del indicador ya existe para el Proyecto
                MsgBox(BuscaIdioma(273, "El Codigo del Indicador ya existe"), MsgBoxStyle.Information, "Alerta Temprana ")
                Exit Sub
            End If

            ' Builds the parent node's key from objMember's levels, adding each level only while
            ' the one before it is non-zero. Nivel1 2, Nivel2 3 and Nivel3 0 give "N23"; Nivel4 is
            ' added only when Nivel3 is also non-zero.
            Dim Id_Indicador As String = "N" & (objMember.Nivel1)
            If objMember.Nivel2 <> 0 Then
                Id_Indicador = Id_Indicador & (objMember.Nivel2)
                If objMember.Nivel3 <> 0 Then
                    Id_Indicador = Id_Indicador & (objMember.Nivel3)
                    If objMember.Nivel4 <> 0 Then Id_Indicador = Id_Indicador & (objMember.Nivel4)
                End If
            End If

            Dim Padre As String = Id_Indicador
            Dim TextoIndicador As String = GTextoIndicador
            Dim CodigoIndicador As String = GTextoIdIndicador

            Dim Hijo As TreeNode
            ' Find searches the whole tree by node key and the first match becomes the parent. If
            ' no node has that key, indexing the empty result throws. The new node is keyed by the
            ' indicator code, so later Find calls can locate it.
            Hijo = Arbol.Nodes.Find(Padre, True)(0).Nodes.Add(CodigoIndicador, TextoIndicador)
            Hijo.Tag = GTextoIdIndicador

            Dim TotalNodos As Integer
            ' Counts only the direct children of the selected node. When that node is the parent
            ' just used, the count includes the new child, so three existing children give 4.
            TotalNodos = Arbol.SelectedNode.GetNodeCount(False)
            MsgBox(BuscaIdioma(274, "Ahora debe completar los datos del indicador y presionar el botón Grabar."), MsgBoxStyle.Information)

            ' The tree stays disabled while the new indicator's data are entered, so the selection
            ' that fixed the parent and the count cannot change meanwhile.
            Arbol.Enabled = False

            'Defino el Correlativo Nuevo
            Me.CmbOrdenBase.Items.Clear()
            ' Lists the positions 1 to TotalNodos and selects the last one, which places the new
            ' indicator after its siblings: a count of 4 lists 1 to 4 and selects 4. The combo is
            ' then disabled so that position stays fixed.
            For i As Integer = 1 To TotalNodos
                Me.CmbOrdenBase.Items.Add(i)
            Next
            Me.CmbOrdenBase.SelectedIndex = TotalNodos - 1
            Me.CmbOrdenBase.Enabled = False

            _txtIBase_0.Text = GTextoIdIndicador
            _txtIBase_1.Text = GTextoIndicador
            _txtIBase_2.Text = ""
            txtNivelID.Text = ""
            ' Starts the new base indicator in formula mode; cboTipoRango_SelectedIndexChanged
            ' then shows the formula box and the chart.
            Me.cboTipoRango.SelectedIndex = 0
            txtFormula.Text = ""
            Me.BtFormula.Visible = True
            Me.BtGrabar.Visible = True

            ' Every first comparison goes back to index 0 and every value box is emptied, so
            ' nothing from the previously shown indicator carries over.
            _cboOpComparacion1_0.SelectedIndex = 0
            _cboOpComparacion1_1.SelectedIndex = 0
            _cboOpComparacion1_2.SelectedIndex = 0
            _cboOpComparacion1_3.SelectedIndex = 0
            _cboOpComparacion1_4.SelectedIndex = 0
            _cboOpComparacion1_5.SelectedIndex = 0

            _txtValor1_0.Text = ""
            _txtValor1_1.Text = ""
            _txtValor1_2.Text = ""
            _txtValor1_3.Text = ""
            _txtValor1_4.Text = ""
            _txtValor1_5.Text = ""

            ' Every first logical operator is set to index 2, which in this form's handlers is the
            ' choice that hides a row's second comparison.
            _cboOpLogico1_0.SelectedIndex = 2
            _cboOpLogico1_1.SelectedIndex = 2
            _cboOpLogico1_2.SelectedIndex = 2
            _cboOpLogico1_3.SelectedIndex = 2
            _cboOpLogico1_4.SelectedIndex = 2
            _cboOpLogico1_5.SelectedIndex = 2

            _cboOpComparacion2_0.SelectedIndex = 0
            _cboOpComparacion2_1.SelectedIndex = 0
            _cboOpComparacion2_2.SelectedIndex = 0
            _cboOpComparacion2_3.SelectedIndex = 0
            _cboOpComparacion2_4.SelectedIndex = 0
            _cboOpComparacion2_5.SelectedIndex = 0

            _txtValor2_0.Text = ""
            _txtValor2_1.Text = ""
            _txtValor2_2.Text = ""
            _txtValor2_3.Text = ""
            _txtValor2_4.Text = ""
            _txtValor2_5.Text = ""

            ' Only the base panel is shown and editable; the derived panel is hidden so that just
            ' one panel collects data.
            fraIndDerivado.Visible = False
            fraIndBase.Visible = True
            fraIndBase.Enabled = True

        End If
    End Sub


    ''' <summary>
    ''' Adds a derived indicator under the selected one. The steps match BtAgregarBase_Click, but
    ''' with a different level rule. It fills the derived panel, and it refreshes both grids at the
    ''' end.
    ''' </summary>
    Private Sub BtAgregarDerivado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtAgregarDerivado.Click

        'Debo validar que no esté agregando un indicador derivado al Base
        If objMember.Tipo = 0 Then  'Base
            MsgBox("El indicador [" & objMember.Id_Indicador & "], es de tipo Base, y no puede contener un Indicador Derivado", MsgBoxStyle.Information, "Alerta Temprana ")
            Exit Sub
        End If

        ' Any selection at Nivel 3 is refused here, while the base path refuses only at level 1
        ' with Nivel1 up to 2.
        If objMember.Nivel = 3 Then
            MsgBox(BuscaIdioma(462, "No puede ingresar indicador derivado en este nivel"), MsgBoxStyle.Information, "Alerta Temprana ")
            Exit Sub
        End If

        Me.Tag = 1 'Derivado
        NuevoIndicador.ShowDialog()

        If GTextoIdIndicador <> "" Then
            '1. Actualizo el codigo en todas las secciones, para su eventual chequeo
            _lblCodigoID_0.Text = GTextoIdIndicador
            _lblCodigoID_1.Text = GTextoIdIndicador
            _lblCodigoID_2.Text = GTextoIdIndicador
            _lblCodigoID_3.Text = GTextoIdIndicador
            _lblCodigoID_4.Text = GTextoIdIndicador
            _lblCodigoID_5.Text = GTextoIdIndicador
            _lblCodigoID_6.Text = GTextoIdIndicador
            _lblCodigoID_7.Text = GTextoIdIndicador
            _lblCodigoID_8.Text = GTextoIdIndicador
            _lblCodigoID_9.Text = GTextoIdIndicador
            _lblCodigoID_10.Text = GTextoIdIndicador
            _lblCodigoID_11.Text = GTextoIdIndicador

            '2. Define el codigo del indicador en el arbol
            Dim Colec As Collection
            Colec = CapaNegocio.ListarCN.Indicadores(GId_Plantilla, GId_Pais, GTextoIdIndicador)

            ' As in the base path, a count of exactly 1 means the code is taken. The _lblCodigoID
            ' labels already hold the rejected code at this point.
            If Colec.Count = 1 Then 'Significa que el Codigo del indicador ya existe para el Proyecto
                MsgBox(BuscaIdioma(273, "El Codigo del Indicador ya existe"), MsgBoxStyle.Information, "Alerta Temprana ")
                Exit Sub
            End If

            ' Same parent key as in the base path: "N" followed by each non-zero level in order,
            ' such as "N1" or "N124".
            Dim Id_Indicador As String = "N" & (objMember.Nivel1)
            If objMember.Nivel2 <> 0 Then
                Id_Indicador = Id_Indicador & (objMember.Nivel2)
                If objMember.Nivel3 <> 0 Then
                    Id_Indicador = Id_Indicador & (objMember.Nivel3)
                    If objMember.Nivel4 <> 0 Then Id_Indicador = Id_Indicador & (objMember.Nivel4)
                End If
            End If

            Dim Padre As String = Id_Indicador
            Dim TextoIndicador As String = GTextoIndicador
            Dim CodigoIndicador As String = GTextoIdIndicador

            Dim Hijo As TreeNode
            Hijo = Arbol.Nodes.Find(Padre, True)(0).Nodes.Add(CodigoIndicador, TextoIndicador)
            Hijo.Tag = GTextoIdIndicador

            MsgBox(BuscaIdioma(274, "Ahora debe completar los datos del indicador y presionar el botón Grabar."), MsgBoxStyle.Information)

            Arbol.Enabled = False

            fraIndBase.Visible = False

            fraIndDerivado.Visible = True
            fraIndDerivado.Enabled = True
            BtGrabarDerivado.Visible = True

            ' Counted after the new node is added, so the new indicator gets the last position.
            ' Here the items are stored as strings, while the base order list stores integers.
            Dim TotalNodos As Integer
            TotalNodos = Arbol.SelectedNode.GetNodeCount(False)

            Dim i As Int16
            Me.CmbOrdenDerivado.Items.Clear()
            For i = 1 To TotalNodos
                Me.CmbOrdenDerivado.Items.Add(CStr(i))
            Next
            Me.CmbOrdenDerivado.SelectedIndex = TotalNodos - 1
            Me.CmbOrdenDerivado.Enabled = False

            _txtIBaseID_0.Text = GTextoIdIndicador
            _txtIBaseID_1.Text = GTextoIndicador
            _txtIBaseID_2.Text = ""
            txtNivelID.Text = ""

            ' Resets all six derived condition rows. Setting the logical combos to index 2 fires
            ' the _cboOpLogico1ID handlers, which hide each row's second comparison.
            _cboOpComparacion1ID_0.SelectedIndex = 0
            _cboOpComparacion1ID_1.SelectedIndex = 0
            _cboOpComparacion1ID_2.SelectedIndex = 0
            _cboOpComparacion1ID_3.SelectedIndex = 0
            _cboOpComparacion1ID_4.SelectedIndex = 0
            _cboOpComparacion1ID_5.SelectedIndex = 0

            _txtValor1ID_0.Text = ""
            _txtValor1ID_1.Text = ""
            _txtValor1ID_2.Text = ""
            _txtValor1ID_3.Text = ""
            _txtValor1ID_4.Text = ""
            _txtValor1ID_5.Text = ""

            _cboOpLogico1ID_0.SelectedIndex = 2
            _cboOpLogico1ID_1.SelectedIndex = 2
            _cboOpLogico1ID_2.SelectedIndex = 2
            _cboOpLogico1ID_3.SelectedIndex = 2
            _cboOpLogico1ID_4.SelectedIndex = 2
            _cboOpLogico1ID_5.SelectedIndex = 2

            _cboOpComparacion2ID_0.SelectedIndex = 0
            _cboOpComparacion2ID_1.SelectedIndex = 0
            _cboOpComparacion2ID_2.SelectedIndex = 0
            _cboOpComparacion2ID_3.SelectedIndex = 0
            _cboOpComparacion2ID_4.SelectedIndex = 0
            _cboOpComparacion2ID_5.SelectedIndex = 0

            _txtValor2ID_0.Text = ""
            _txtValor2ID_1.Text = ""
            _txtValor2ID_2.Text = ""
            _txtValor2ID_3.Text = ""
            _txtValor2ID_4.Text = ""
            _txtValor2ID_5.Text = ""

            ' Both grids are refilled after the panel is reset. Llena_GrillaGenerador gets no
            ' code, so it uses its default empty code.
            Llena_GrillaGenerador()
            Llena_GrillaTotales()
        End If

    End Sub
    ''' <summary>
    ''' Rebuilds the weights grid. It empties the rows, writes the eight column headers into row 0,
    ''' and then adds one row per item that ListarCN.Ponderaciones returns for Codigo and the
    ''' current plantilla and country. Grid row i matches collection item i, because MaxRows grows
    ''' by one before each row is written. With no items the grid is left with headers only.
    ''' </summary>
    Public Sub Llena_GrillaGenerador(Optional ByRef Codigo As String = "")
        Dim i As Integer
        Dim Ms_Gen As Collection

        Me.GrillaGenerador.MaxRows = 0

        Me.GrillaGenerador.SetText(1, 0, BuscaIdioma(159, "Nombre"))
        Me.GrillaGenerador.SetText(2, 0, BuscaIdioma(73, "Código"))
        Me.GrillaGenerador.SetText(3, 0, BuscaIdioma(277, "(R-)Malo"))
        Me.GrillaGenerador.SetText(4, 0, BuscaIdioma(278, "(R+)Malo"))
        Me.GrillaGenerador.SetText(5, 0, BuscaIdioma(275, "(A-)Regular"))
        Me.GrillaGenerador.SetText(6, 0, BuscaIdioma(276, "(A+)Regular"))
        Me.GrillaGenerador.SetText(7, 0, BuscaIdioma(279, "(V-)Bueno"))
        Me.GrillaGenerador.SetText(8, 0, BuscaIdioma(280, "(V+)Bueno"))

        Ms_Gen = CapaNegocio.ListarCN.Ponderaciones(Codigo, GId_Plantilla, GId_Pais)
        For i = 1 To Ms_Gen.Count
            ' objMemberPonderacion is a form-level field, not a local, so it is overwritten on
            ' each pass and still holds the last item after the loop.
            objMemberPonderacion = Ms_Gen(i)
            Me.GrillaGenerador.MaxRows = Me.GrillaGenerador.MaxRows + 1
            Me.GrillaGenerador.SetText(1, i, objMemberPonderacion.Descripcion)
            Me.GrillaGenerador.SetText(2, i, objMemberPonderacion.Codigo_Ind)
            ' Ponderacion0 to Ponderacion5 go to columns 3 to 8 in order. A weight of -1 is shown
            ' as "X"; any other value is shown as its text, so 0.5 appears as "0.5".
            Me.GrillaGenerador.SetText(3, i, IIf(objMemberPonderacion.Ponderacion0 = -1, "X", objMemberPonderacion.Ponderacion0.ToString))
            Me.GrillaGenerador.SetText(4, i, IIf(objMemberPonderacion.Ponderacion1 = -1, "X", objMemberPonderacion.Ponderacion1.ToString))
            Me.GrillaGenerador.SetText(5, i, IIf(objMemberPonderacion.Ponderacion2 = -1, "X", objMemberPonderacion.Ponderacion2.ToString))
            Me.GrillaGenerador.SetText(6, i, IIf(objMemberPonderacion.Ponderacion3 = -1, "X", objMemberPonderacion.Ponderacion3.ToString))
            Me.GrillaGenerador.SetText(7, i, IIf(objMemberPonderacion.Ponderacion4 = -1, "X", objMemberPonderacion.Ponderacion4.ToString))
            Me.GrillaGenerador.SetText(8, i, IIf(objMemberPonderacion.Ponderacion5 = -1, "X", objMemberPonderacion.Ponderacion5.ToString))
            ' A -1 weight also locks its cell. Col and Row are set first so the lock falls on the
            ' cell holding the X: Ponderacion2 at -1 on item 4 locks column 5 of row 4.
            If objMemberPonderacion.Ponderacion0 = -1 Then	'Bloqueo
                Me.GrillaGenerador.Col = 3
                Me.GrillaGenerador.Row = i
                Me.GrillaGenerador.Lock = True
            End If
            If objMemberPonderacion.Ponderacion1 = -1 Then	'Bloqueo
                Me.GrillaGenerador.Col = 4
                Me.GrillaGenerador.Row = i
                Me.GrillaGenerador.Lock = True
            End If
            If objMemberPonderacion.Ponderacion2 = -1 Then	'Bloqueo
                Me.GrillaGenerador.Col = 5
                Me.GrillaGenerador.Row = i
                Me.GrillaGenerador.Lock = True
            End If
            If objMemberPonderacion.Ponderacion3 = -1 Then	'Bloqueo
                Me.GrillaGenerador.Col = 6
                Me.GrillaGenerador.Row = i
                Me.GrillaGenerador.Lock = True
            End If
            If objMemberPonderacion.Ponderacion4 = -1 Then	'Bloqueo
                Me.GrillaGenerador.Col = 7
                Me.GrillaGenerador.Row = i
                Me.GrillaGenerador.Lock = True
            End If
            ' The last weight maps to column 8, so each of the six weights, when it is -1, locks
            ' its own cell in the row.
            If objMemberPonderacion.Ponderacion5 = -1 Then	'Bloqueo
                Me.GrillaGenerador.Col = 8
                Me.GrillaGenerador.Row = i
                Me.GrillaGenerador.Lock = True
            End If
        Next
    End Sub
End Class
