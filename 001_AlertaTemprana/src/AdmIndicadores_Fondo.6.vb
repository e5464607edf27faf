' Validates the indicator entry form and loads a grid record when a tree node is clicked.
' Valida_Indicador_Base checks, in order, the code, the description, that at least two of the five
' ranges are enabled, the required values of each enabled range, and that no other grid row
' already has the same code. Arbol_NodeMouseClick finds the grid row whose column 1 equals the
' clicked node's Tag, stores it in PosicionGrilla and passes it to Muestra_Registro_Arbol. The
' duplicate check skips the row in PosicionGrilla, so a record loaded from the tree can be
' validated with its own code. All messages come from Idioma.BuscaIdioma, with Spanish fallback
' text.
Partial Public Class AdmIndicadores_Fondo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stops at the first failed check: it shows one message, usually moves focus to the offending
    ''' textbox (not for the range count or a duplicate code), and leaves the result False.
    ''' </summary>
    Function Valida_Indicador_Base() As Boolean
        Dim chequeados As Integer
        Dim Fila As Short


        ' The result is set to False up front so that every Exit Function below returns False
        ' without assigning it again.
        Valida_Indicador_Base = False
        ' Trim makes whitespace-only input count as empty. The code is checked before the
        ' description, so only the first missing field is reported.
        If Trim(_txtIBase_0.Text) = "" Then
            MsgBox(Idioma.BuscaIdioma(327, "Debe completar el campo Codigo"), MsgBoxStyle.Information, "Alerta Temprana ")
            Me._txtIBase_0.Focus()
            Exit Function
        ElseIf Trim(_txtIBase_1.Text) = "" Then
            MsgBox(Idioma.BuscaIdioma(330, "Debe completar el campo Descripción"), MsgBoxStyle.Information, "Alerta Temprana ")
            Me._txtIBase_1.Focus()
            Exit Function
        End If

        ' Counts how many of the five range checkboxes are ticked.
        chequeados = 0
        If _chkEstadoUsar_0.CheckState = CheckState.Checked Then chequeados = chequeados + 1
        If _chkEstadoUsar_1.CheckState = CheckState.Checked Then chequeados = chequeados + 1
        If _chkEstadoUsar_2.CheckState = CheckState.Checked Then chequeados = chequeados + 1
        If _chkEstadoUsar_3.CheckState = CheckState.Checked Then chequeados = chequeados + 1
        If _chkEstadoUsar_4.CheckState = CheckState.Checked Then chequeados = chequeados + 1

        ' One ticked range gives chequeados = 1 and is rejected. Two or more pass. No control
        ' receives focus here.
        If chequeados <= 1 Then
            MsgBox(Idioma.BuscaIdioma(332, "Debe Ingresar a lo menos 2 Rangos de Clasificación"), MsgBoxStyle.Information, "Alerta Temprana ")
            Exit Function
        End If
        '****************************************************************************
        'Rango 0
        If _chkEstadoUsar_0.CheckState = CheckState.Checked Then
            ' Value checks run only when the range type combo is at index 0. Any other index,
            ' including -1 with nothing selected, lets an enabled range pass with empty values.
            If cboTipoRango.SelectedIndex = 0 Then
                ' The first value is required whenever the range is checked at all.
                If Trim(_txtValor1_0.Text) = "" Then
                    ' The range's own description text is appended, so the message names the
                    ' failing range.
                    MsgBox(Idioma.BuscaIdioma(347, "Debe ingresar una Valor para el rango") & " " & _txtDescripcion_0.Text, MsgBoxStyle.Information, "Alerta Temprana ")
                    Me._txtValor1_0.Focus()
                    Exit Function
                End If
                ' Operator index 2 means no following value is needed. Any other index, including
                ' -1, requires it. Example: _cboOpLogico1_0 at index 0 with _txtValor2_0 blank
                ' gives message 340 and focus on _txtValor2_0.
                If Me._cboOpLogico1_0.SelectedIndex <> 2 Then
                    If Trim(_txtValor2_0.Text) = "" Then
                        MsgBox(Idioma.BuscaIdioma(340, "Debe ingresar un segundo Valor para el rango") & " " & _txtDescripcion_0.Text, MsgBoxStyle.Information, "Alerta Temprana ")
                        Me._txtValor2_0.Focus()
                        Exit Function
                    End If
                End If
                ' Each operator combo is tested on its own. A third value is demanded here even if
                ' the first operator was at index 2.
                If Me._cboOpLogico2_0.SelectedIndex <> 2 Then
                    If Trim(_txtValor3_0.Text) = "" Then
                        MsgBox(Idioma.BuscaIdioma(341, "Debe ingresar un tercer Valor para el rango") & " " & _txtDescripcion_0.Text, MsgBoxStyle.Information, "Alerta Temprana ")
                        Me._txtValor3_0.Focus()
                        Exit Function
                    End If
                End If
                ' The fourth value depends only on the third operator combo, following the same
                ' index-2 rule.
                If Me._cboOpLogico3_0.SelectedIndex <> 2 Then
                    If Trim(_txtValor4_0.Text) = "" Then
                        MsgBox(Idioma.BuscaIdioma(336, "Debe ingresar un cuarto Valor para el rango") & " " & _txtDescripcion_0.Text, MsgBoxStyle.Information, "Alerta Temprana ")
                        Me._txtValor4_0.Focus()
                        Exit Function
                    End If
                End If
            End If

        End If

        'Rango 1
        If _chkEstadoUsar_1.CheckState = CheckState.Checked Then
            ' Same rules as range 0, applied to the controls with suffix _1.
            If cboTipoRango.SelectedIndex = 0 Then
                If Trim(_txtValor1_1.Text) = "" Then
                    MsgBox(Idioma.BuscaIdioma(347, "Debe ingresar una Valor para el rango") & " " & _txtDescripcion_1.Text, MsgBoxStyle.Information, "Alerta Temprana ")
                    Me._txtValor1_1.Focus()
                    Exit Function
                End If
                If Me._cboOpLogico1_1.SelectedIndex <> 2 Then
                    If Trim(_txtValor2_1.Text) = "" Then
                        MsgBox(Idioma.BuscaIdioma(340, "Debe ingresar un segundo Valor para el rango") & " " & _txtDescripcion_1.Text, MsgBoxStyle.Information, "Alerta Temprana ")
                        Me._txtValor2_1.Focus()
                        Exit Function
                    End If
                End If
                If Me._cboOpLogico2_1.SelectedIndex <> 2 Then
                    If Trim(_txtValor3_1.Text) = "" Then
                        MsgBox(Idioma.BuscaIdioma(341, "Debe ingresar un tercer Valor para el rango") & " " & _txtDescripcion_1.Text, MsgBoxStyle.Information, "Alerta Temprana ")
                        Me._txtValor3_1.Focus()
                        Exit Function
                    End If
                End If
                If Me._cboOpLogico3_1.SelectedIndex <> 2 Then
                    If Trim(_txtValor4_1.Text) = "" Then
                        MsgBox(Idioma.BuscaIdioma(336, "Debe ingresar un cuarto Valor para el rango") & " " & _txtDescripcion_1.Text, MsgBoxStyle.Information, "Alerta Temprana ")
                        Me._txtValor4_1.Focus()
                        Exit Function
                    End If
                End If
            End If

        End If
        'Rango 2
        If _chkEstadoUsar_2.CheckState = CheckState.Checked Then
            ' Same rules as range 0, applied to the controls with suffix _2.
            If cboTipoRango.SelectedIndex = 0 Then
                If Trim(_txtValor1_2.Text) = "" Then
                    MsgBox(Idioma.BuscaIdioma(347, "Debe ingresar una Valor para el rango") & " " & _txtDescripcion_2.Text, MsgBoxStyle.Information, "Alerta Temprana ")
                    Me._txtValor1_2.Focus()
                    Exit Function
                End If
                If Me._cboOpLogico1_2.SelectedIndex <> 2 Then
                    If Trim(_txtValor2_2.Text) = "" Then
                        MsgBox(Idioma.BuscaIdioma(340, "Debe ingresar un segundo Valor para el rango") & " " & _txtDescripcion_2.Text, MsgBoxStyle.Information, "Alerta Temprana ")
                        Me._txtValor2_2.Focus()
                        Exit Function
                    End If
                End If
                If Me._cboOpLogico2_2.SelectedIndex <> 2 Then
                    If Trim(_txtValor3_2.Text) = "" Then
                        MsgBox(Idioma.BuscaIdioma(341, "Debe ingresar un tercer Valor para el rango") & " " & _txtDescripcion_2.Text, MsgBoxStyle.Information, "Alerta Temprana ")
                        Me._txtValor3_2.Focus()
                        Exit Function
                    End If
                End If
                If Me._cboOpLogico3_2.SelectedIndex <> 2 Then
                    If Trim(_txtValor4_2.Text) = "" Then
                        MsgBox(Idioma.BuscaIdioma(336, "Debe ingresar un cuarto Valor para el rango") & " " & _txtDescripcion_2.Text, MsgBoxStyle.Information, "Alerta Temprana ")
                        Me._txtValor4_2.Focus()
                        Exit Function
                    End If
                End If
            End If

        End If

        'Rango 3
        If _chkEstadoUsar_3.CheckState = CheckState.Checked Then
            ' Same rules as range 0, applied to the controls with suffix _3.
            If cboTipoRango.SelectedIndex = 0 Then
                If Trim(_txtValor1_3.Text) = "" Then
                    MsgBox(Idioma.BuscaIdioma(347, "Debe ingresar una Valor para el rango") & " " & _txtDescripcion_3.Text, MsgBoxStyle.Information, "Alerta Temprana ")
                    Me._txtValor1_3.Focus()
                    Exit Function
                End If
                If Me._cboOpLogico1_3.SelectedIndex <> 2 Then
                    If Trim(_txtValor2_3.Text) = "" Then
                        MsgBox(Idioma.BuscaIdioma(340, "Debe ingresar un segundo Valor para el rango") & " " & _txtDescripcion_3.Text, MsgBoxStyle.Information, "Alerta Temprana ")
                        Me._txtValor2_3.Focus()
                        Exit Function
                    End If
                End If
                If Me._cboOpLogico2_3.SelectedIndex <> 2 Then
                    If Trim(_txtValor3_3.Text) = "" Then
                        MsgBox(Idioma.BuscaIdioma(341, "Debe ingresar un tercer Valor para el rango") & " " & _txtDescripcion_3.Text, MsgBoxStyle.Information, "Alerta Temprana ")
                        Me._txtValor3_3.Focus()
                        Exit Function
                    End If
                End If
                If Me._cboOpLogico3_3.SelectedIndex <> 2 Then
                    If Trim(_txtValor4_3.Text) = "" Then
                        MsgBox(Idioma.BuscaIdioma(336, "Debe ingresar un cuarto Valor para el rango") & " " & _txtDescripcion_3.Text, MsgBoxStyle.Information, "Alerta Temprana ")
                        Me._txtValor4_3.Focus()
                        Exit Function
                    End If
                End If
            End If

        End If

        'Rango 4
        If _chkEstadoUsar_4.CheckState = CheckState.Checked Then
            ' Same rules as range 0, applied to the controls with suffix _4. Because the ranges
            ' are checked in order 0 to 4, the lowest-numbered failing range is the one reported.
            If cboTipoRango.SelectedIndex = 0 Then
                If Trim(_txtValor1_4.Text) = "" Then
                    MsgBox(Idioma.BuscaIdioma(347, "Debe ingresar una Valor para el rango") & " " & _txtDescripcion_4.Text, MsgBoxStyle.Information, "Alerta Temprana ")
                    Me._txtValor1_4.Focus()
                    Exit Function
                End If
                If Me._cboOpLogico1_4.SelectedIndex <> 2 Then
                    If Trim(_txtValor2_4.Text) = "" Then
                        MsgBox(Idioma.BuscaIdioma(340, "Debe ingresar un segundo Valor para el rango") & " " & _txtDescripcion_4.Text, MsgBoxStyle.Information, "Alerta Temprana ")
                        Me._txtValor2_4.Focus()
                        Exit Function
                    End If
                End If
                If Me._cboOpLogico2_4.SelectedIndex <> 2 Then
                    If Trim(_txtValor3_4.Text) = "" Then
                        MsgBox(Idioma.BuscaIdioma(341, "Debe ingresar un tercer Valor para el rango") & " " & _txtDescripcion_4.Text, MsgBoxStyle.Information, "Alerta Temprana ")
                        Me._txtValor3_4.Focus()
                        Exit Function
                    End If
                End If
                If Me._cboOpLogico3_4.SelectedIndex <> 2 Then
                    If Trim(_txtValor4_4.Text) = "" Then
                        MsgBox(Idioma.BuscaIdioma(336, "Debe ingresar un cuarto Valor para el rango") & " " & _txtDescripcion_4.Text, MsgBoxStyle.Information, "Alerta Temprana ")
                        Me._txtValor4_4.Focus()
                        Exit Function
                    End If
                End If
            End If

        End If
        '****************************************************************************
        For Fila = 1 To Grilla.Rows - 1
            ' Lets pending window messages be processed on each row during the scan.
            System.Windows.Forms.Application.DoEvents()
            ' Column 1 is compared with the trimmed code. The row in PosicionGrilla is excluded:
            ' if the record loaded from row 3 keeps code "A", the check passes, but if row 5 also
            ' holds "A", it fails.
            If Grilla.get_TextMatrix(Fila, 1) = Trim(_txtIBase_0.Text) And Fila <> PosicionGrilla Then
                MsgBox(Idioma.BuscaIdioma(273, "El Codigo del Indicador ya existe"), MsgBoxStyle.Critical, "Alerta Temprana ")
                Exit Function
            End If
        Next Fila

        ' Reached only after every earlier check has passed.
        Valida_Indicador_Base = True
    End Function

    Private Sub Arbol_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Arbol.AfterSelect

    End Sub
    ''' <summary>
    ''' Loads the grid record matching the clicked node into the form for editing.
    ''' </summary>
    Private Sub Arbol_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles Arbol.NodeMouseClick
        Dim Nodito As System.Windows.Forms.TreeNode
        Dim i As Short

        Nodito = e.Node
        ' The tree stays disabled while the record loads, so another click cannot start a second
        ' load. It is re-enabled at the end.
        Arbol.Enabled = False
        ' Resets the order combo before loading, hides the menu combo, and makes the code textbox
        ' read-only, so the code of a record loaded from the tree stays fixed while it is edited.
        Me.CmbOrdenBase.Items.Clear()
        CmbOrdenBase.Enabled = True
        CmbMenu.Visible = False
        _txtIBase_0.ReadOnly = True
        ' The search starts at row 1, the same first row that the duplicate check scans.
        i = 1
        ' The node's Tag must equal column 1 of some row from 1 upward. The first match wins, so
        ' if two rows share a code, the lower row is loaded.
        While Nodito.Tag <> Grilla.get_TextMatrix(i, 1)
            i = i + 1
        End While
        ' PosicionGrilla is set before Muestra_Registro_Arbol runs. Valida_Indicador_Base later
        ' reads it to skip this row in its duplicate check.
        PosicionGrilla = i
        Muestra_Registro_Arbol(i)
        Arbol.Enabled = True
    End Sub
End Class
