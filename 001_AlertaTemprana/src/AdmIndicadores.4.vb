' Saves the base indicator being edited on this form and supports its condition editor. The save
' reads up to six condition rows, each with up to four clauses, from the form's combos and text
' boxes. It sends everything in a single positional call to the business layer, then rebuilds the
' tree and reselects the saved node. What each clause carries depends on cboTipoRango: answer ids,
' variable names, or neither. The save relies on objMember already holding the indicator being
' edited, because its id and level numbers are reused. The remaining handlers swap the formula
' with a modal editor through Globales fields, restrict grid typing to digits, and refresh totals.
Imports CapaNegocio.ModificarCN
Imports CapaNegocio.ListarCN
Imports CapaNegocio.InsertarCN
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6.Support

Partial Public Class AdmIndicadores
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Gathers the condition grid into 24 answer ids and 24 variable names, four per row for rows 0
    ''' to 5, and hands them to CapaNegocio.ModificarCN.Indicador_Base together with the header
    ''' fields and the range limits. Afterwards it refreshes the tree so the modified indicator is
    ''' shown and selected.
    ''' </summary>
    Public Sub Graba_Indicador_Base()
        'Indicador Base - Grilla de Condiciones
        Dim Res2 As Collection
        ' Row 0 uses Ideprego1 to Ideprego4, row 1 uses Ideprego5 to Ideprego8, and so on. The
        ' first clause of each row defaults to 0 and the other three default to -1. A row or
        ' clause that is not read therefore reaches the business layer as 0 or -1.
        Dim Ideprego1 As Short = 0
        Dim Ideprego2 As Short = -1
        Dim Ideprego3 As Short = -1
        Dim Ideprego4 As Short = -1

        Dim idvariable1 As String
        Dim idvariable2 As String
        Dim idvariable3 As String
        Dim idvariable4 As String

        Dim Ideprego5 As Short = 0
        Dim Ideprego6 As Short = -1
        Dim Ideprego7 As Short = -1
        Dim Ideprego8 As Short = -1

        Dim idvariable5 As String
        Dim idvariable6 As String
        Dim idvariable7 As String
        Dim idvariable8 As String

        Dim Ideprego9 As Short = 0
        Dim Ideprego10 As Short = -1
        Dim Ideprego11 As Short = -1
        Dim Ideprego12 As Short = -1

        Dim idvariable9 As String
        Dim idvariable10 As String
        Dim idvariable11 As String
        Dim idvariable12 As String

        Dim Ideprego13 As Short = 0
        Dim Ideprego14 As Short = -1
        Dim Ideprego15 As Short = -1
        Dim Ideprego16 As Short = -1

        Dim idvariable13 As String
        Dim idvariable14 As String
        Dim idvariable15 As String
        Dim idvariable16 As String

        Dim Ideprego17 As Short = 0
        Dim Ideprego18 As Short = -1
        Dim Ideprego19 As Short = -1
        Dim Ideprego20 As Short = -1

        Dim idvariable17 As String
        Dim idvariable18 As String
        Dim idvariable19 As String
        Dim idvariable20 As String

        Dim Ideprego21 As Short = 0
        Dim Ideprego22 As Short = -1
        Dim Ideprego23 As Short = -1
        Dim Ideprego24 As Short = -1

        Dim idvariable21 As String
        Dim idvariable22 As String
        Dim idvariable23 As String
        Dim idvariable24 As String

        ' Every variable name starts as an empty string, so unchecked rows and skipped clauses
        ' pass "" rather than Nothing.
        idvariable1 = ""
        idvariable2 = ""
        idvariable3 = ""
        idvariable4 = ""
        idvariable5 = ""
        idvariable6 = ""
        idvariable7 = ""
        idvariable8 = ""
        idvariable9 = ""
        idvariable10 = ""
        idvariable11 = ""
        idvariable12 = ""
        idvariable13 = ""
        idvariable14 = ""
        idvariable15 = ""
        idvariable16 = ""
        idvariable17 = ""
        idvariable18 = ""
        idvariable19 = ""
        idvariable20 = ""
        idvariable21 = ""
        idvariable22 = ""
        idvariable23 = ""
        idvariable24 = ""

        ' Index 0 clears the question and keeps the formula, without reading any clause ids. Index
        ' 1 clears the formula and reads answer ids. Index 2 clears the question and reads
        ' variable names. Any other index clears nothing and leaves all defaults.
        Select Case cboTipoRango.SelectedIndex

            Case 0
                txtPregunta.Text = ""

            Case 1
                txtFormula.Text = ""
                ' A row contributes only when its use box is checked. The id is the item data of
                ' the selected entry in the first answer combo.
                If _chkEstadoUsar_0.CheckState = CheckState.Checked Then
                    Ideprego1 = VB6.GetItemData(Me._cboRespuesta1_0, Me._cboRespuesta1_0.SelectedIndex)
                    ' Clauses 2 to 4 are read only while their answer combo is visible; a hidden
                    ' combo leaves its id at -1. Each visibility test is independent of the
                    ' others.
                    If Me._cboRespuesta2_0.Visible = True Then
                        Ideprego2 = VB6.GetItemData(Me._cboRespuesta2_0, Me._cboRespuesta2_0.SelectedIndex)
                    End If
                    If Me._cboRespuesta3_0.Visible = True Then
                        Ideprego3 = VB6.GetItemData(Me._cboRespuesta3_0, Me._cboRespuesta3_0.SelectedIndex)
                    End If
                    If Me._cboRespuesta4_0.Visible = True Then
                        Ideprego4 = VB6.GetItemData(Me._cboRespuesta4_0, Me._cboRespuesta4_0.SelectedIndex)
                    End If
                End If

                ' Row 1, same pattern as row 0, filling Ideprego5 to Ideprego8.
                If _chkEstadoUsar_1.CheckState = CheckState.Checked Then
                    Ideprego5 = VB6.GetItemData(Me._cboRespuesta1_1, Me._cboRespuesta1_1.SelectedIndex)
                    If Me._cboRespuesta2_1.Visible = True Then
                        Ideprego6 = VB6.GetItemData(Me._cboRespuesta2_1, Me._cboRespuesta2_1.SelectedIndex)
                    End If
                    If Me._cboRespuesta3_1.Visible = True Then
                        Ideprego7 = VB6.GetItemData(Me._cboRespuesta3_1, Me._cboRespuesta3_1.SelectedIndex)
                    End If
                    If Me._cboRespuesta4_1.Visible = True Then
                        Ideprego8 = VB6.GetItemData(Me._cboRespuesta4_1, Me._cboRespuesta4_1.SelectedIndex)
                    End If
                End If

                ' Row 2 fills Ideprego9 to Ideprego12.
                If _chkEstadoUsar_2.CheckState = CheckState.Checked Then
                    Ideprego9 = VB6.GetItemData(Me._cboRespuesta1_2, Me._cboRespuesta1_2.SelectedIndex)
                    If Me._cboRespuesta2_2.Visible = True Then
                        Ideprego10 = VB6.GetItemData(Me._cboRespuesta2_2, Me._cboRespuesta2_2.SelectedIndex)
                    End If
                    If Me._cboRespuesta3_2.Visible = True Then
                        Ideprego11 = VB6.GetItemData(Me._cboRespuesta3_2, Me._cboRespuesta3_2.SelectedIndex)
                    End If
                    If Me._cboRespuesta4_2.Visible = True Then
                        Ideprego12 = VB6.GetItemData(Me._cboRespuesta4_2, Me._cboRespuesta4_2.SelectedIndex)
                    End If
                End If

                ' Row 3 fills Ideprego13 to Ideprego16.
                If _chkEstadoUsar_3.CheckState = CheckState.Checked Then
                    Ideprego13 = VB6.GetItemData(Me._cboRespuesta1_3, Me._cboRespuesta1_3.SelectedIndex)
                    If Me._cboRespuesta2_3.Visible = True Then
                        Ideprego14 = VB6.GetItemData(Me._cboRespuesta2_3, Me._cboRespuesta2_3.SelectedIndex)
                    End If
                    If Me._cboRespuesta3_3.Visible = True Then
                        Ideprego15 = VB6.GetItemData(Me._cboRespuesta3_3, Me._cboRespuesta3_3.SelectedIndex)
                    End If
                    If Me._cboRespuesta4_3.Visible = True Then
                        Ideprego16 = VB6.GetItemData(Me._cboRespuesta4_3, Me._cboRespuesta4_3.SelectedIndex)
                    End If
                End If

                ' Row 4 fills Ideprego17 to Ideprego20.
                If _chkEstadoUsar_4.CheckState = CheckState.Checked Then
                    Ideprego17 = VB6.GetItemData(Me._cboRespuesta1_4, Me._cboRespuesta1_4.SelectedIndex)
                    If Me._cboRespuesta2_4.Visible = True Then
                        Ideprego18 = VB6.GetItemData(Me._cboRespuesta2_4, Me._cboRespuesta2_4.SelectedIndex)
                    End If
                    If Me._cboRespuesta3_4.Visible = True Then
                        Ideprego19 = VB6.GetItemData(Me._cboRespuesta3_4, Me._cboRespuesta3_4.SelectedIndex)
                    End If
                    If Me._cboRespuesta4_4.Visible = True Then
                        Ideprego20 = VB6.GetItemData(Me._cboRespuesta4_4, Me._cboRespuesta4_4.SelectedIndex)
                    End If
                End If

                ' Row 5 fills Ideprego21 to Ideprego24.
                If _chkEstadoUsar_5.CheckState = CheckState.Checked Then
                    Ideprego21 = VB6.GetItemData(Me._cboRespuesta1_5, Me._cboRespuesta1_5.SelectedIndex)
                    If Me._cboRespuesta2_5.Visible = True Then
                        Ideprego22 = VB6.GetItemData(Me._cboRespuesta2_5, Me._cboRespuesta2_5.SelectedIndex)
                    End If
                    If Me._cboRespuesta3_5.Visible = True Then
                        Ideprego23 = VB6.GetItemData(Me._cboRespuesta3_5, Me._cboRespuesta3_5.SelectedIndex)
                    End If
                    If Me._cboRespuesta4_5.Visible = True Then
                        Ideprego24 = VB6.GetItemData(Me._cboRespuesta4_5, Me._cboRespuesta4_5.SelectedIndex)
                    End If
                End If

            Case 2
                txtPregunta.Text = ""
                ' The first variable of a checked row is always taken, trimmed, from the combo
                ' text.
                If _chkEstadoUsar_0.CheckState = CheckState.Checked Then
                    idvariable1 = Trim(Me._cboVariable1_0.Text)
                    ' A logical operator at index 2 leaves the following clause's variable as "".
                    ' Each operator is tested on its own. For example, if operator 1 is index 2
                    ' but operator 2 is not, variable 2 stays "" while variable 3 is still read.
                    If Me._cboOpLogico1_0.SelectedIndex <> 2 Then
                        idvariable2 = Trim(Me._cboVariable2_0.Text)
                    End If
                    If Me._cboOpLogico2_0.SelectedIndex <> 2 Then
                        idvariable3 = Trim(Me._cboVariable3_0.Text)
                    End If
                    If Me._cboOpLogico3_0.SelectedIndex <> 2 Then
                        idvariable4 = Trim(Me._cboVariable4_0.Text)
                    End If
                End If

                ' Row 1 fills idvariable5 to idvariable8 under the same operator rule.
                If _chkEstadoUsar_1.CheckState = CheckState.Checked Then
                    idvariable5 = Trim(Me._cboVariable1_1.Text)
                    If Me._cboOpLogico1_1.SelectedIndex <> 2 Then
                        idvariable6 = Trim(Me._cboVariable2_1.Text)
                    End If

                    If Me._cboOpLogico2_1.SelectedIndex <> 2 Then
                        idvariable7 = Trim(Me._cboVariable3_1.Text)
                    End If
                    If Me._cboOpLogico3_1.SelectedIndex <> 2 Then
                        idvariable8 = Trim(Me._cboVariable4_1.Text)
                    End If
                End If

                ' Row 2 fills idvariable9 to idvariable12.
                If _chkEstadoUsar_2.CheckState = CheckState.Checked Then
                    idvariable9 = Trim(Me._cboVariable1_2.Text)
                    If Me._cboOpLogico1_2.SelectedIndex <> 2 Then
                        idvariable10 = Trim(Me._cboVariable2_2.Text)
                    End If

                    If Me._cboOpLogico2_2.SelectedIndex <> 2 Then
                        idvariable11 = Trim(Me._cboVariable3_2.Text)
                    End If
                    If Me._cboOpLogico3_2.SelectedIndex <> 2 Then
                        idvariable12 = Trim(Me._cboVariable4_2.Text)
                    End If
                End If

                ' Row 3 fills idvariable13 to idvariable16.
                If _chkEstadoUsar_3.CheckState = CheckState.Checked Then
                    idvariable13 = Trim(Me._cboVariable1_3.Text)
                    If Me._cboOpLogico1_3.SelectedIndex <> 2 Then
                        idvariable14 = Trim(Me._cboVariable2_3.Text)
                    End If

                    If Me._cboOpLogico2_3.SelectedIndex <> 2 Then
                        idvariable15 = Trim(Me._cboVariable3_3.Text)
                    End If
                    If Me._cboOpLogico3_3.SelectedIndex <> 2 Then
                        idvariable16 = Trim(Me._cboVariable4_3.Text)
                    End If
                End If

                ' Row 4 fills idvariable17 to idvariable20.
                If _chkEstadoUsar_4.CheckState = CheckState.Checked Then
                    idvariable17 = Trim(Me._cboVariable1_4.Text)
                    If Me._cboOpLogico1_4.SelectedIndex <> 2 Then
                        idvariable18 = Trim(Me._cboVariable2_4.Text)
                    End If

                    If Me._cboOpLogico2_4.SelectedIndex <> 2 Then
                        idvariable19 = Trim(Me._cboVariable3_4.Text)
                    End If
                    If Me._cboOpLogico3_4.SelectedIndex <> 2 Then
                        idvariable20 = Trim(Me._cboVariable4_4.Text)
                    End If
                End If

                ' Row 5 fills idvariable21 to idvariable24.
                If _chkEstadoUsar_5.CheckState = CheckState.Checked Then
                    idvariable21 = Trim(Me._cboVariable1_5.Text)
                    If Me._cboOpLogico1_5.SelectedIndex <> 2 Then
                        idvariable22 = Trim(Me._cboVariable2_5.Text)
                    End If

                    If Me._cboOpLogico2_5.SelectedIndex <> 2 Then
                        idvariable23 = Trim(Me._cboVariable3_5.Text)
                    End If
                    If Me._cboOpLogico3_5.SelectedIndex <> 2 Then
                        idvariable24 = Trim(Me._cboVariable4_5.Text)
                    End If
                End If
        End Select

        Dim Porigen As Object = IIf(CmbOrdenBase.Text = "", 1, CmbOrdenBase.Text)
        Dim nOrden As Integer

        ' nOrden is 1 when the order combo is disabled and 0 when it is enabled. It is passed
        ' right after the order value.
        If CmbOrdenBase.Enabled = False Then
            nOrden = 1
        Else
            nOrden = 0
        End If

        ' Blank range boxes are written back as 0, so the form also shows 0 afterwards. A range
        ' value is sent only when its check box is checked; otherwise -999 is sent.
        If Trim(_txtRango_1.Text) = "" Then _txtRango_1.Text = 0
        If Trim(_txtRango_2.Text) = "" Then _txtRango_2.Text = 0

        ' Arguments are positional and must stay in this order. First come the code, description,
        ' third header box, formula and question, then 0 and the range type index. Each of the six
        ' rows follows: its use state, then four clauses of comparison index, value, variable and
        ' answer id, with a logical operator index between clauses. The call ends with template,
        ' country, objMember.Id_Indicador, order, nOrden and the two range limits. A value is sent
        ' only if its box is visible, otherwise 0, and commas become dots, so "3,5" is sent as
        ' "3.5".
        Call CapaNegocio.ModificarCN.Indicador_Base(Trim(Me._txtIBase_0.Text), Trim(Me._txtIBase_1.Text), Trim(Me._txtIBase_2.Text), Trim(txtFormula.Text), Trim(txtPregunta.Text), 0, Me.cboTipoRango.SelectedIndex, _chkEstadoUsar_0.CheckState, Me._cboOpComparacion1_0.SelectedIndex, Replace(IIf(Me._txtValor1_0.Visible, Me._txtValor1_0.Text.ToString(), 0), ",", "."), idvariable1, Ideprego1, Me._cboOpLogico1_0.SelectedIndex, Me._cboOpComparacion2_0.SelectedIndex, Replace(IIf(Me._txtValor2_0.Visible, Me._txtValor2_0.Text.ToString(), 0), ",", "."), idvariable2, Ideprego2, Me._cboOpLogico2_0.SelectedIndex, Me._cboOpComparacion3_0.SelectedIndex, Replace(IIf(Me._txtValor3_0.Visible, Me._txtValor3_0.Text.ToString, 0), ",", "."), idvariable3, Ideprego3, Me._cboOpLogico3_0.SelectedIndex, Me._cboOpComparacion4_0.SelectedIndex, Replace(IIf(Me._txtValor4_0.Visible, Me._txtValor4_0.Text.ToString(), 0), ",", "."), idvariable4, Ideprego4, _chkEstadoUsar_1.CheckState, Me._cboOpComparacion1_1.SelectedIndex, Replace(IIf(Me._txtValor1_1.Visible, Me._txtValor1_1.Text.ToString, 0), ",", "."), idvariable5, Ideprego5, Me._cboOpLogico1_1.SelectedIndex, Me._cboOpComparacion2_1.SelectedIndex, Replace(IIf(Me._txtValor2_1.Visible, Me._txtValor2_1.Text.ToString, 0), ",", "."), idvariable6, Ideprego6, Me._cboOpLogico2_1.SelectedIndex, Me._cboOpComparacion3_1.SelectedIndex, Replace(IIf(Me._txtValor3_1.Visible, Me._txtValor3_1.Text.ToString, 0), ",", "."), idvariable7, Ideprego7, Me._cboOpLogico3_1.SelectedIndex, Me._cboOpComparacion4_1.SelectedIndex, Replace(IIf(Me._txtValor4_1.Visible, Me._txtValor4_1.Text.ToString, 0), ",", "."), idvariable8, Ideprego8, _chkEstadoUsar_2.CheckState, Me._cboOpComparacion1_2.SelectedIndex, Replace(IIf(Me._txtValor1_2.Visible, Me._txtValor1_2.Text.ToString, 0), ",", "."), idvariable9, Ideprego9, Me._cboOpLogico1_2.SelectedIndex, Me._cboOpComparacion2_2.SelectedIndex, Replace(IIf(Me._txtValor2_2.Visible, Me._txtValor2_2.Text.ToString, 0), ",", "."), idvariable10, Ideprego10, Me._cboOpLogico2_2.SelectedIndex, Me._cboOpComparacion3_2.SelectedIndex, Replace(IIf(Me._txtValor3_2.Visible, Me._txtValor3_2.Text.ToString, 0), ",", "."), idvariable11, Ideprego11, Me._cboOpLogico3_2.SelectedIndex, Me._cboOpComparacion4_2.SelectedIndex, Replace(IIf(Me._txtValor4_2.Visible, Me._txtValor4_2.Text.ToString, 0), ",", "."), idvariable12, Ideprego12, _chkEstadoUsar_3.CheckState, Me._cboOpComparacion1_3.SelectedIndex, Replace(IIf(Me._txtValor1_3.Visible, Me._txtValor1_3.Text.ToString, 0), ",", "."), idvariable13, Ideprego13, Me._cboOpLogico1_3.SelectedIndex, Me._cboOpComparacion2_3.SelectedIndex, Replace(IIf(Me._txtValor2_3.Visible, Me._txtValor2_3.Text.ToString, 0), ",", "."), idvariable14, Ideprego14, Me._cboOpLogico2_3.SelectedIndex, Me._cboOpComparacion3_3.SelectedIndex, Replace(IIf(Me._txtValor3_3.Visible, Me._txtValor3_3.Text.ToString, 0), ",", "."), idvariable15, Ideprego15, Me._cboOpLogico3_3.SelectedIndex, Me._cboOpComparacion4_3.SelectedIndex, Replace(IIf(Me._txtValor4_3.Visible, Me._txtValor4_3.Text.ToString, 0), ",", "."), idvariable16, Ideprego16, _chkEstadoUsar_4.CheckState, Me._cboOpComparacion1_4.SelectedIndex, Replace(IIf(Me._txtValor1_4.Visible, Me._txtValor1_4.Text.ToString, 0), ",", "."), idvariable17, Ideprego17, Me._cboOpLogico1_4.SelectedIndex, Me._cboOpComparacion2_4.SelectedIndex, Replace(IIf(Me._txtValor2_4.Visible, Me._txtValor2_4.Text.ToString, 0), ",", "."), idvariable18, Ideprego18, Me._cboOpLogico2_4.SelectedIndex, Me._cboOpComparacion3_4.SelectedIndex, Replace(IIf(Me._txtValor3_4.Visible, Me._txtValor3_4.Text.ToString, 0), ",", "."), idvariable19, Ideprego19, Me._cboOpLogico3_4.SelectedIndex, Me._cboOpComparacion4_4.SelectedIndex, Replace(IIf(Me._txtValor4_4.Visible, Me._txtValor4_4.Text.ToString, 0), ",", "."), idvariable20, Ideprego20, _chkEstadoUsar_5.CheckState, Me._cboOpComparacion1_5.SelectedIndex, Replace(IIf(Me._txtValor1_5.Visible, Me._txtValor1_5.Text.ToString, 0), ",", "."), idvariable21, Ideprego21, Me._cboOpLogico1_5.SelectedIndex, Me._cboOpComparacion2_5.SelectedIndex, Replace(IIf(Me._txtValor2_5.Visible, Me._txtValor2_5.Text.ToString, 0), ",", "."), idvariable22, Ideprego22, Me._cboOpLogico2_5.SelectedIndex, Me._cboOpComparacion3_5.SelectedIndex, Replace(IIf(Me._txtValor3_5.Visible, Me._txtValor3_5.Text.ToString, 0), ",", "."), idvariable23, Ideprego23, Me._cboOpLogico3_5.SelectedIndex, Me._cboOpComparacion4_5.SelectedIndex, Replace(IIf(Me._txtValor4_5.Visible, Me._txtValor4_5.Text.ToString, 0), ",", "."), idvariable24, Ideprego24, Globales.GId_Plantilla, Globales.GId_Pais, objMember.Id_Indicador, IIf(CmbOrdenBase.Text = "", 1, CmbOrdenBase.Text), nOrden, IIf(Me._chkRango_1.CheckState = CheckState.Checked, Replace(_txtRango_1.Text, ",", "."), -999), IIf(Me._chkRango_2.CheckState = CheckState.Checked, Replace(_txtRango_2.Text, ",", "."), -999))

        ' Keeps the code of the indicator just saved in a form-level field that other members of
        ' the form can read.
        Id_Indicador_Modificado = Trim(Me._txtIBase_0.Text)

        ' The confirmation text comes from Idioma.BuscaIdioma, with the Spanish text given as a
        ' fallback.
        MsgBox(Idioma.BuscaIdioma(410, "Indicador Modificado"), MsgBoxStyle.Information, "Alerta Temprana ")
        ' The tree is unlocked and the edit frame locked again. The tree must be refilled before
        ' Muestra_Registro_Arbol and before the node search below, or the new state would not be
        ' found.
        Me.Arbol.Enabled = True
        Me.fraIndBase.Enabled = False
        Llena_Arbol()
        Call Muestra_Registro_Arbol(Me._txtIBase_0.Text)

        Dim NomCursor As String
        ' The tree is reselected only when the lookup by template, country and code returns
        ' exactly one row. Zero or several rows leave the selection as Muestra_Registro_Arbol set
        ' it.
        Res2 = CapaNegocio.ListarCN.Indicadores(Globales.GId_Plantilla, Globales.GId_Pais, Me._txtIBase_0.Text)
        If Res2.Count = 1 Then
            ' The node key is "N" followed by the level numbers from objMember, stopping at the
            ' first level that is zero. For example, Nivel1=2, Nivel2=5 and Nivel3=0 give "N25".
            NomCursor = "N" & objMember.Nivel1
            If objMember.Nivel2 <> 0 Then
                NomCursor &= objMember.Nivel2
                If objMember.Nivel3 <> 0 Then
                    NomCursor &= objMember.Nivel3
                    If objMember.Nivel4 <> 0 Then
                        NomCursor &= objMember.Nivel4
                    End If
                End If
            End If

            Dim arbnodo_search_029 As System.Windows.Forms.TreeNode()
            ' Searches all child levels and selects the first node whose key matches.
            arbnodo_search_029 = Me.Arbol.Nodes.Find(NomCursor, True)
            Me.Arbol.SelectedNode = arbnodo_search_029(0)
        End If

    End Sub

    ''' <summary>
    ''' Passes the current formula and the indicator description to the modal formula editor through
    ''' Globales. ShowDialog blocks until the editor closes.
    ''' </summary>
    Private Sub BtFormula_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtFormula.Click
        Globales.GFormula = Me.txtFormula.Text
        Globales.GDescripcionFormula = Me._txtIBase_1.Text
        AdmEditorFormula.ShowDialog()
        ' A non-empty GFormula on return replaces the text box. An empty one leaves the formula
        ' unchanged.
        If Globales.GFormula <> "" Then
            txtFormula.Text = Globales.GFormula
        End If
    End Sub

    ''' <summary>
    ''' Only key codes 48 to 57, the characters '0' to '9', and 8, backspace, reach the grid.
    ''' Setting keyAscii to 0 discards any other key.
    ''' </summary>
    Private Sub GrillaGenerador_KeyPressEvent(ByVal sender As Object, ByVal e As AxFPSpread._DSpreadEvents_KeyPressEvent) Handles GrillaGenerador.KeyPressEvent
        Dim KeyAscii As Short = e.keyAscii
        If Not ((KeyAscii >= 48 And KeyAscii <= 57) Or KeyAscii = 8) Then
            e.keyAscii = 0
        End If
    End Sub

    ''' <summary>
    ''' Totals are recomputed from the generator grid each time the user leaves a cell, so they
    ''' follow every edit.
    ''' </summary>
    Private Sub GrillaGenerador_LeaveCell(ByVal sender As Object, ByVal e As AxFPSpread._DSpreadEvents_LeaveCellEvent) Handles GrillaGenerador.LeaveCell
        Llena_GrillaTotales()
    End Sub

    Private Sub _chkRango_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _chkRango_1.CheckedChanged

    End Sub
End Class
