Partial Class AdmIndicadores_Fondo
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	''' <summary>
	''' Column 8 drives both the enabling at the start and cboTipo at the end, and column 75 sizes
	''' the order list. Columns 10 to 74 form five blocks of 13 cells, one block per control suffix,
	''' at column = 10 + 13 × block + offset. Offset 0 is the check state and offset 1 the
	''' description. Each comparison row then takes a comparison index and a value, with logic
	''' indices between rows at offsets 4, 7 and 10. For example _txtValor3_2 reads 10 + 26 + 9 =
	''' 45.
	''' </summary>
	Private Sub Muestra_Registro_Arbol(ByRef I As Short)
        Dim J As Short
        Dim Pos As String

        ' The cell is compared with the number 1 through implicit conversion. A cell holding 1
        ' hides the range-type selector and its label and greys out all five second-level logic
        ' combos, so the user cannot open a third or fourth comparison row in any block; code can
        ' still set their SelectedIndex further down.
        If Grilla.get_TextMatrix(I, 8) = 1 Then
            cboTipoRango.Visible = False
            _lblIBase_3.Visible = False
            _cboOpLogico2_0.Enabled = False
            _cboOpLogico2_1.Enabled = False
            _cboOpLogico2_2.Enabled = False
            _cboOpLogico2_3.Enabled = False
            _cboOpLogico2_4.Enabled = False
        Else
            cboTipoRango.Visible = True
            _lblIBase_3.Visible = True
            _cboOpLogico2_0.Enabled = True
            _cboOpLogico2_1.Enabled = True
            _cboOpLogico2_2.Enabled = True
            _cboOpLogico2_3.Enabled = True
            _cboOpLogico2_4.Enabled = True
        End If
        ' The list is rebuilt on every call so it holds exactly the entries "1" to N, with N read
        ' from column 75. Clearing also drops any earlier selection.
        CmbOrdenBase.Items.Clear()
        ' The count is converted to the type of the Short loop variable, so it must fit in a
        ' Short; with a count below 1 the loop does not run and the list stays empty.
        For J = 1 To CInt(Grilla.get_TextMatrix(I, 75))
            CmbOrdenBase.Items.Add((CStr(J)))
        Next J
        ' Column 7 picks which of columns 3 to 6 holds the stored order: 1 reads column 3, 2
        ' column 4, 3 column 5, 4 column 6. The stored order is 1-based and the list index
        ' 0-based, hence the minus one. Any other value in column 7 matches no Case and leaves the
        ' list with no selection.
        Pos = Grilla.get_TextMatrix(I, 7)
        Select Case Pos
            Case 1

                ' Example: column 7 holds 1 and column 3 holds 4, so index 3 selects the entry
                ' "4". This works only while column 75 is at least 4, because a stored order
                ' beyond the list count is out of range for SelectedIndex.
                CmbOrdenBase.SelectedIndex = CDbl(Grilla.get_TextMatrix(I, 3)) - 1
            Case 2

                CmbOrdenBase.SelectedIndex = CDbl(Grilla.get_TextMatrix(I, 4)) - 1
            Case 3

                CmbOrdenBase.SelectedIndex = CDbl(Grilla.get_TextMatrix(I, 5)) - 1
            Case 4

                CmbOrdenBase.SelectedIndex = CDbl(Grilla.get_TextMatrix(I, 6)) - 1
        End Select
        ' The base frame is shown before it is filled; at the end it stays visible but disabled.
        fraIndBase.Visible = True
        ' Columns 1 and 2 fill the two base text boxes, and column 9 becomes the range-type index.
        ' Like every SelectedIndex write in this method, the cell must convert to a number from -1
        ' up to the combo's last index.
        _txtIBase_0.Text = Grilla.get_TextMatrix(I, 1)
        _txtIBase_1.Text = Grilla.get_TextMatrix(I, 2)
        cboTipoRango.SelectedIndex = Grilla.get_TextMatrix(I, 9)
        ' Column 1 is copied into all twenty code labels, one beside each of the four comparison
        ' rows in each of the five blocks, so every row shows the same code.
        _lblCodigo_0.Text = Grilla.get_TextMatrix(I, 1)
        _lblCodigo2_0.Text = Grilla.get_TextMatrix(I, 1)
        _lblCodigo3_0.Text = Grilla.get_TextMatrix(I, 1)
        _lblCodigo4_0.Text = Grilla.get_TextMatrix(I, 1)
        _lblCodigo_1.Text = Grilla.get_TextMatrix(I, 1)
        _lblCodigo2_1.Text = Grilla.get_TextMatrix(I, 1)
        _lblCodigo3_1.Text = Grilla.get_TextMatrix(I, 1)
        _lblCodigo4_1.Text = Grilla.get_TextMatrix(I, 1)
        _lblCodigo_2.Text = Grilla.get_TextMatrix(I, 1)
        _lblCodigo2_2.Text = Grilla.get_TextMatrix(I, 1)
        _lblCodigo3_2.Text = Grilla.get_TextMatrix(I, 1)
        _lblCodigo4_2.Text = Grilla.get_TextMatrix(I, 1)
        _lblCodigo_3.Text = Grilla.get_TextMatrix(I, 1)
        _lblCodigo2_3.Text = Grilla.get_TextMatrix(I, 1)
        _lblCodigo3_3.Text = Grilla.get_TextMatrix(I, 1)
        _lblCodigo4_3.Text = Grilla.get_TextMatrix(I, 1)
        _lblCodigo_4.Text = Grilla.get_TextMatrix(I, 1)
        _lblCodigo2_4.Text = Grilla.get_TextMatrix(I, 1)
        _lblCodigo3_4.Text = Grilla.get_TextMatrix(I, 1)
        _lblCodigo4_4.Text = Grilla.get_TextMatrix(I, 1)
        ' Descriptions sit at offset 1 of each block: columns 11, 24, 37, 50 and 63.
        _txtDescripcion_0.Text = Grilla.get_TextMatrix(I, 11)
        _txtDescripcion_1.Text = Grilla.get_TextMatrix(I, 24)
        _txtDescripcion_2.Text = Grilla.get_TextMatrix(I, 37)
        _txtDescripcion_3.Text = Grilla.get_TextMatrix(I, 50)
        _txtDescripcion_4.Text = Grilla.get_TextMatrix(I, 63)
        ' Comparison combos of rows 1 to 4 use offsets 2, 5, 8 and 11. For example, block 0 row 2
        ' reads 10 + 0 + 5 = 15 and block 4 row 4 reads 10 + 52 + 11 = 73.
        _cboOpComparacion1_0.SelectedIndex = Grilla.get_TextMatrix(I, 12)
        _cboOpComparacion1_1.SelectedIndex = Grilla.get_TextMatrix(I, 25)
        _cboOpComparacion1_2.SelectedIndex = Grilla.get_TextMatrix(I, 38)
        _cboOpComparacion1_3.SelectedIndex = Grilla.get_TextMatrix(I, 51)
        _cboOpComparacion1_4.SelectedIndex = Grilla.get_TextMatrix(I, 64)
        _cboOpComparacion2_0.SelectedIndex = Grilla.get_TextMatrix(I, 15)
        _cboOpComparacion2_1.SelectedIndex = Grilla.get_TextMatrix(I, 28)
        _cboOpComparacion2_2.SelectedIndex = Grilla.get_TextMatrix(I, 41)
        _cboOpComparacion2_3.SelectedIndex = Grilla.get_TextMatrix(I, 54)
        _cboOpComparacion2_4.SelectedIndex = Grilla.get_TextMatrix(I, 67)
        _cboOpComparacion3_0.SelectedIndex = Grilla.get_TextMatrix(I, 18)
        _cboOpComparacion3_1.SelectedIndex = Grilla.get_TextMatrix(I, 31)
        _cboOpComparacion3_2.SelectedIndex = Grilla.get_TextMatrix(I, 44)
        _cboOpComparacion3_3.SelectedIndex = Grilla.get_TextMatrix(I, 57)
        _cboOpComparacion3_4.SelectedIndex = Grilla.get_TextMatrix(I, 70)
        _cboOpComparacion4_0.SelectedIndex = Grilla.get_TextMatrix(I, 21)
        _cboOpComparacion4_1.SelectedIndex = Grilla.get_TextMatrix(I, 34)
        _cboOpComparacion4_2.SelectedIndex = Grilla.get_TextMatrix(I, 47)
        _cboOpComparacion4_3.SelectedIndex = Grilla.get_TextMatrix(I, 60)
        _cboOpComparacion4_4.SelectedIndex = Grilla.get_TextMatrix(I, 73)
        ' Values of rows 1 to 4 use offsets 3, 6, 9 and 12. The last one, 62 + 12 = 74, is the
        ' final block cell before the count in column 75.
        _txtValor1_0.Text = Grilla.get_TextMatrix(I, 13)
        _txtValor1_1.Text = Grilla.get_TextMatrix(I, 26)
        _txtValor1_2.Text = Grilla.get_TextMatrix(I, 39)
        _txtValor1_3.Text = Grilla.get_TextMatrix(I, 52)
        _txtValor1_4.Text = Grilla.get_TextMatrix(I, 65)
        _txtValor2_0.Text = Grilla.get_TextMatrix(I, 16)
        _txtValor2_1.Text = Grilla.get_TextMatrix(I, 29)
        _txtValor2_2.Text = Grilla.get_TextMatrix(I, 42)
        _txtValor2_3.Text = Grilla.get_TextMatrix(I, 55)
        _txtValor2_4.Text = Grilla.get_TextMatrix(I, 68)
        _txtValor3_0.Text = Grilla.get_TextMatrix(I, 19)
        _txtValor3_1.Text = Grilla.get_TextMatrix(I, 32)
        _txtValor3_2.Text = Grilla.get_TextMatrix(I, 45)
        _txtValor3_3.Text = Grilla.get_TextMatrix(I, 58)
        _txtValor3_4.Text = Grilla.get_TextMatrix(I, 71)
        _txtValor4_0.Text = Grilla.get_TextMatrix(I, 22)
        _txtValor4_1.Text = Grilla.get_TextMatrix(I, 35)
        _txtValor4_2.Text = Grilla.get_TextMatrix(I, 48)
        _txtValor4_3.Text = Grilla.get_TextMatrix(I, 61)
        _txtValor4_4.Text = Grilla.get_TextMatrix(I, 74)
        ' Logic combos are written level by level, 1 before 2 before 3, and the order matters.
        ' When Sw is nonzero, a level 1 write that changes the index runs its handler, which
        ' resets level 2 (and through it level 3) to 2; the level 2 and level 3 writes that follow
        ' then put back the stored values. Reversing the order would leave deeper combos at 2.
        _cboOpLogico1_0.SelectedIndex = Grilla.get_TextMatrix(I, 14)
        _cboOpLogico1_1.SelectedIndex = Grilla.get_TextMatrix(I, 27)
        _cboOpLogico1_2.SelectedIndex = Grilla.get_TextMatrix(I, 40)
        _cboOpLogico1_3.SelectedIndex = Grilla.get_TextMatrix(I, 53)
        _cboOpLogico1_4.SelectedIndex = Grilla.get_TextMatrix(I, 66)
        _cboOpLogico2_0.SelectedIndex = Grilla.get_TextMatrix(I, 17)
        _cboOpLogico2_1.SelectedIndex = Grilla.get_TextMatrix(I, 30)
        _cboOpLogico2_2.SelectedIndex = Grilla.get_TextMatrix(I, 43)
        _cboOpLogico2_3.SelectedIndex = Grilla.get_TextMatrix(I, 56)
        _cboOpLogico2_4.SelectedIndex = Grilla.get_TextMatrix(I, 69)
        ' Level 3 handlers run whatever Sw holds, so each write here that changes the index shows
        ' or hides row 4 of its block straight away.
        _cboOpLogico3_0.SelectedIndex = Grilla.get_TextMatrix(I, 20)
        _cboOpLogico3_1.SelectedIndex = Grilla.get_TextMatrix(I, 33)
        _cboOpLogico3_2.SelectedIndex = Grilla.get_TextMatrix(I, 46)
        _cboOpLogico3_3.SelectedIndex = Grilla.get_TextMatrix(I, 59)
        _cboOpLogico3_4.SelectedIndex = Grilla.get_TextMatrix(I, 72)
        ' Offset 0 of each block is converted to a CheckState: 0 is Unchecked, 1 Checked, 2
        ' Indeterminate; other numbers are not members of the enum.
        _chkEstadoUsar_0.CheckState = CShort(Grilla.get_TextMatrix(I, 10))
        _chkEstadoUsar_1.CheckState = CShort(Grilla.get_TextMatrix(I, 23))
        _chkEstadoUsar_2.CheckState = CShort(Grilla.get_TextMatrix(I, 36))
        _chkEstadoUsar_3.CheckState = CShort(Grilla.get_TextMatrix(I, 49))
        _chkEstadoUsar_4.CheckState = CShort(Grilla.get_TextMatrix(I, 62))
        ' cboTipo takes the same column 8 that decided the enabling at the start of this method.
        cboTipo.SelectedIndex = Grilla.get_TextMatrix(I, 8)
        ' Setting CheckState to the value it already holds raises no CheckStateChanged event. The
        ' five handlers are therefore called directly, so each block's frame matches its check box
        ' whatever state the box had before.
        _chkEstadoUsar_0_CheckStateChanged(_chkEstadoUsar_0, New System.EventArgs())
        _chkEstadoUsar_1_CheckStateChanged(_chkEstadoUsar_1, New System.EventArgs())
        _chkEstadoUsar_2_CheckStateChanged(_chkEstadoUsar_2, New System.EventArgs())
        _chkEstadoUsar_3_CheckStateChanged(_chkEstadoUsar_3, New System.EventArgs())
        _chkEstadoUsar_4_CheckStateChanged(_chkEstadoUsar_4, New System.EventArgs())
        ' The record stays viewable but not editable: the whole base frame is disabled and the
        ' save button hidden, and editing needs both undone.
        fraIndBase.Enabled = False
        BtGrabar.Visible = False

    End Sub
    ''' <summary>
    ''' Only Checked shows block 0's frame; Unchecked and Indeterminate both hide it.
    ''' Muestra_Registro_Arbol calls this handler directly after loading a row, as well as the check
    ''' box raising it.
    ''' </summary>
    Private Sub _chkEstadoUsar_0_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _chkEstadoUsar_0.CheckStateChanged
        If _chkEstadoUsar_0.CheckState = System.Windows.Forms.CheckState.Checked Then
            _fraUsar_0.Visible = True
        Else
            _fraUsar_0.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Block 1 version of the frame toggle, with the same Checked-only rule; it is also called
    ''' directly when a row is loaded.
    ''' </summary>
    Private Sub _chkEstadoUsar_1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _chkEstadoUsar_1.CheckStateChanged
        If _chkEstadoUsar_1.CheckState = System.Windows.Forms.CheckState.Checked Then
            _fraUsar_1.Visible = True
        Else
            _fraUsar_1.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Block 2 version of the frame toggle; only Checked shows _fraUsar_2.
    ''' </summary>
    Private Sub _chkEstadoUsar_2_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _chkEstadoUsar_2.CheckStateChanged
        If _chkEstadoUsar_2.CheckState = System.Windows.Forms.CheckState.Checked Then
            _fraUsar_2.Visible = True
        Else
            _fraUsar_2.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Block 3 version of the frame toggle; only Checked shows _fraUsar_3.
    ''' </summary>
    Private Sub _chkEstadoUsar_3_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _chkEstadoUsar_3.CheckStateChanged
        If _chkEstadoUsar_3.CheckState = System.Windows.Forms.CheckState.Checked Then
            _fraUsar_3.Visible = True
        Else
            _fraUsar_3.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Block 4 version of the frame toggle; only Checked shows _fraUsar_4.
    ''' </summary>
    Private Sub _chkEstadoUsar_4_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _chkEstadoUsar_4.CheckStateChanged
        If _chkEstadoUsar_4.CheckState = System.Windows.Forms.CheckState.Checked Then
            _fraUsar_4.Visible = True
        Else
            _fraUsar_4.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Drives row 2 of block 0 from its first logic combo. Index 0 or 1 opens row 2 and its own
    ''' logic combo, and index 2 closes everything from row 2 down. Index -1 matches no Case and
    ''' changes nothing.
    ''' </summary>
    Private Sub _cboOpLogico1_0_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cboOpLogico1_0.SelectedIndexChanged
        ' While Sw is 0 the handler ignores index changes, so code that sets the combo then, such
        ' as a record load, keeps the current layout and starts no cascade.
        If Sw = 0 Then Exit Sub
        Select Case _cboOpLogico1_0.SelectedIndex
            Case 0
                _cboOpComparacion2_0.Visible = True
                _txtValor2_0.Visible = True
                _lblCodigo2_0.Visible = True

                ' Setting the next level to 2 before showing it starts the extended chain with one
                ' new row. If that changes the index, the level 2 handler runs too (Sw is nonzero
                ' here) and also hides rows 3 and 4.
                _cboOpLogico2_0.SelectedIndex = 2
                _cboOpLogico2_0.Visible = True

                ' Rows 3 and 4 are hidden here as well, because when the next combo already sat at
                ' index 2 no event fires and its handler would not hide them.
                _cboOpComparacion3_0.Visible = False
                _txtValor3_0.Visible = False
                _lblCodigo3_0.Visible = False
                _cboOpLogico3_0.Visible = False

                _cboOpComparacion4_0.Visible = False
                _txtValor4_0.Visible = False
                _lblCodigo4_0.Visible = False
            ' Index 1 gives the same layout as index 0; the two differ only in the value the combo
            ' holds.
            Case 1
                _cboOpComparacion2_0.Visible = True
                _txtValor2_0.Visible = True
                _lblCodigo2_0.Visible = True

                _cboOpLogico2_0.SelectedIndex = 2
                _cboOpLogico2_0.Visible = True

                _cboOpComparacion3_0.Visible = False
                _txtValor3_0.Visible = False
                _lblCodigo3_0.Visible = False
                _cboOpLogico3_0.Visible = False

                _cboOpComparacion4_0.Visible = False
                _txtValor4_0.Visible = False
                _lblCodigo4_0.Visible = False
            ' Index 2 ends the chain after row 1. Rows 2, 3 and 4 are hidden and both deeper logic
            ' combos are reset to 2, so a later reopening starts with just one extra row.
            Case 2
                _cboOpComparacion2_0.Visible = False
                _txtValor2_0.Visible = False
                _lblCodigo2_0.Visible = False
                _cboOpLogico2_0.Visible = False

                ' The reset comes after the combo is hidden; if the level 2 handler runs, it only
                ' repeats the hiding of rows 3 and 4.
                _cboOpLogico2_0.SelectedIndex = 2
                _cboOpComparacion3_0.Visible = False
                _txtValor3_0.Visible = False
                _lblCodigo3_0.Visible = False
                _cboOpLogico3_0.Visible = False

                ' Resetting level 3 also keeps row 4 closed through its handler, which reacts
                ' whatever Sw holds.
                _cboOpLogico3_0.SelectedIndex = 2
                _cboOpComparacion4_0.Visible = False
                _txtValor4_0.Visible = False
                _lblCodigo4_0.Visible = False
        End Select
    End Sub
    ''' <summary>
    ''' Same chain rules as the block 0 handler, applied to the block 1 controls (suffix _1),
    ''' including the Sw guard and the reset of deeper combos to 2.
    ''' </summary>
    Private Sub _cboOpLogico1_1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cboOpLogico1_1.SelectedIndexChanged
        If Sw = 0 Then Exit Sub
        Select Case _cboOpLogico1_1.SelectedIndex
            Case 0
                _cboOpComparacion2_1.Visible = True
                _txtValor2_1.Visible = True
                _lblCodigo2_1.Visible = True

                _cboOpLogico2_1.SelectedIndex = 2
                _cboOpLogico2_1.Visible = True

                _cboOpComparacion3_1.Visible = False
                _txtValor3_1.Visible = False
                _lblCodigo3_1.Visible = False
                _cboOpLogico3_1.Visible = False

                _cboOpComparacion4_1.Visible = False
                _txtValor4_1.Visible = False
                _lblCodigo4_1.Visible = False
            Case 1
                _cboOpComparacion2_1.Visible = True
                _txtValor2_1.Visible = True
                _lblCodigo2_1.Visible = True

                _cboOpLogico2_1.SelectedIndex = 2
                _cboOpLogico2_1.Visible = True

                _cboOpComparacion3_1.Visible = False
                _txtValor3_1.Visible = False
                _lblCodigo3_1.Visible = False
                _cboOpLogico3_1.Visible = False

                _cboOpComparacion4_1.Visible = False
                _txtValor4_1.Visible = False
                _lblCodigo4_1.Visible = False
            ' Index 2 closes rows 2 to 4 of block 1 and resets both deeper combos to 2.
            Case 2
                _cboOpComparacion2_1.Visible = False
                _txtValor2_1.Visible = False
                _lblCodigo2_1.Visible = False
                _cboOpLogico2_1.Visible = False

                _cboOpLogico2_1.SelectedIndex = 2
                _cboOpComparacion3_1.Visible = False
                _txtValor3_1.Visible = False
                _lblCodigo3_1.Visible = False
                _cboOpLogico3_1.Visible = False

                _cboOpLogico3_1.SelectedIndex = 2
                _cboOpComparacion4_1.Visible = False
                _txtValor4_1.Visible = False
                _lblCodigo4_1.Visible = False
        End Select
    End Sub
    ''' <summary>
    ''' Same chain rules as the block 0 handler, applied to the block 2 controls (suffix _2).
    ''' </summary>
    Private Sub _cboOpLogico1_2_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cboOpLogico1_2.SelectedIndexChanged
        If Sw = 0 Then Exit Sub
        Select Case _cboOpLogico1_2.SelectedIndex
            Case 0
                _cboOpComparacion2_2.Visible = True
                _txtValor2_2.Visible = True
                _lblCodigo2_2.Visible = True

                _cboOpLogico2_2.SelectedIndex = 2
                _cboOpLogico2_2.Visible = True

                _cboOpComparacion3_2.Visible = False
                _txtValor3_2.Visible = False
                _lblCodigo3_2.Visible = False
                _cboOpLogico3_2.Visible = False

                _cboOpComparacion4_2.Visible = False
                _txtValor4_2.Visible = False
                _lblCodigo4_2.Visible = False
            Case 1
                _cboOpComparacion2_2.Visible = True
                _txtValor2_2.Visible = True
                _lblCodigo2_2.Visible = True

                _cboOpLogico2_2.SelectedIndex = 2
                _cboOpLogico2_2.Visible = True

                _cboOpComparacion3_2.Visible = False
                _txtValor3_2.Visible = False
                _lblCodigo3_2.Visible = False
                _cboOpLogico3_2.Visible = False

                _cboOpComparacion4_2.Visible = False
                _txtValor4_2.Visible = False
                _lblCodigo4_2.Visible = False
            Case 2
                _cboOpComparacion2_2.Visible = False
                _txtValor2_2.Visible = False
                _lblCodigo2_2.Visible = False
                _cboOpLogico2_2.Visible = False

                _cboOpLogico2_2.SelectedIndex = 2
                _cboOpComparacion3_2.Visible = False
                _txtValor3_2.Visible = False
                _lblCodigo3_2.Visible = False
                _cboOpLogico3_2.Visible = False

                _cboOpLogico3_2.SelectedIndex = 2
                _cboOpComparacion4_2.Visible = False
                _txtValor4_2.Visible = False
                _lblCodigo4_2.Visible = False
        End Select
    End Sub
    ''' <summary>
    ''' Same chain rules as the block 0 handler, applied to the block 3 controls (suffix _3).
    ''' </summary>
    Private Sub _cboOpLogico1_3_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cboOpLogico1_3.SelectedIndexChanged
        If Sw = 0 Then Exit Sub
        Select Case _cboOpLogico1_3.SelectedIndex
            Case 0
                _cboOpComparacion2_3.Visible = True
                _txtValor2_3.Visible = True
                _lblCodigo2_3.Visible = True

                _cboOpLogico2_3.SelectedIndex = 2
                _cboOpLogico2_3.Visible = True

                _cboOpComparacion3_3.Visible = False
                _txtValor3_3.Visible = False
                _lblCodigo3_3.Visible = False
                _cboOpLogico3_3.Visible = False

                _cboOpComparacion4_3.Visible = False
                _txtValor4_3.Visible = False
                _lblCodigo4_3.Visible = False
            Case 1
                _cboOpComparacion2_3.Visible = True
                _txtValor2_3.Visible = True
                _lblCodigo2_3.Visible = True

                _cboOpLogico2_3.SelectedIndex = 2
                _cboOpLogico2_3.Visible = True

                _cboOpComparacion3_3.Visible = False
                _txtValor3_3.Visible = False
                _lblCodigo3_3.Visible = False
                _cboOpLogico3_3.Visible = False

                _cboOpComparacion4_3.Visible = False
                _txtValor4_3.Visible = False
                _lblCodigo4_3.Visible = False
            Case 2
                _cboOpComparacion2_3.Visible = False
                _txtValor2_3.Visible = False
                _lblCodigo2_3.Visible = False
                _cboOpLogico2_3.Visible = False

                _cboOpLogico2_3.SelectedIndex = 2
                _cboOpComparacion3_3.Visible = False
                _txtValor3_3.Visible = False
                _lblCodigo3_3.Visible = False
                _cboOpLogico3_3.Visible = False

                _cboOpLogico3_3.SelectedIndex = 2
                _cboOpComparacion4_3.Visible = False
                _txtValor4_3.Visible = False
                _lblCodigo4_3.Visible = False
        End Select
    End Sub
    ''' <summary>
    ''' Same chain rules as the block 0 handler, applied to the block 4 controls (suffix _4).
    ''' </summary>
    Private Sub _cboOpLogico1_4_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cboOpLogico1_4.SelectedIndexChanged
        If Sw = 0 Then Exit Sub
        Select Case _cboOpLogico1_4.SelectedIndex
            Case 0
                _cboOpComparacion2_4.Visible = True
                _txtValor2_4.Visible = True
                _lblCodigo2_4.Visible = True

                _cboOpLogico2_4.SelectedIndex = 2
                _cboOpLogico2_4.Visible = True

                _cboOpComparacion3_4.Visible = False
                _txtValor3_4.Visible = False
                _lblCodigo3_4.Visible = False
                _cboOpLogico3_4.Visible = False

                _cboOpComparacion4_4.Visible = False
                _txtValor4_4.Visible = False
                _lblCodigo4_4.Visible = False
            Case 1
                _cboOpComparacion2_4.Visible = True
                _txtValor2_4.Visible = True
                _lblCodigo2_4.Visible = True

                _cboOpLogico2_4.SelectedIndex = 2
                _cboOpLogico2_4.Visible = True

                _cboOpComparacion3_4.Visible = False
                _txtValor3_4.Visible = False
                _lblCodigo3_4.Visible = False
                _cboOpLogico3_4.Visible = False

                _cboOpComparacion4_4.Visible = False
                _txtValor4_4.Visible = False
                _lblCodigo4_4.Visible = False
            Case 2
                _cboOpComparacion2_4.Visible = False
                _txtValor2_4.Visible = False
                _lblCodigo2_4.Visible = False
                _cboOpLogico2_4.Visible = False

                _cboOpLogico2_4.SelectedIndex = 2
                _cboOpComparacion3_4.Visible = False
                _txtValor3_4.Visible = False
                _lblCodigo3_4.Visible = False
                _cboOpLogico3_4.Visible = False

                _cboOpLogico3_4.SelectedIndex = 2
                _cboOpComparacion4_4.Visible = False
                _txtValor4_4.Visible = False
                _lblCodigo4_4.Visible = False
        End Select
    End Sub
    ''' <summary>
    ''' Second link of block 0's chain. Index 0 or 1 opens row 3, resets its logic combo to 2 and
    ''' closes row 4, and index 2 closes rows 3 and 4. It never touches row 2, and it also runs when
    ''' the level 1 handler resets this combo and the index changes.
    ''' </summary>
    Private Sub _cboOpLogico2_0_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cboOpLogico2_0.SelectedIndexChanged
        ' Same Sw guard as level 1: while Sw is 0, writes from Muestra_Registro_Arbol leave rows 3
        ' and 4 as they are.
        If Sw = 0 Then Exit Sub
        Select Case _cboOpLogico2_0.SelectedIndex
            Case 0
                _cboOpComparacion3_0.Visible = True
                _txtValor3_0.Visible = True
                _lblCodigo3_0.Visible = True

                ' The reset comes before showing. The level 3 handler reacts to a change without
                ' checking Sw and hides row 4; the lines that follow hide it too, for the case
                ' where the index was already 2.
                _cboOpLogico3_0.SelectedIndex = 2
                _cboOpLogico3_0.Visible = True

                _cboOpComparacion4_0.Visible = False
                _txtValor4_0.Visible = False
                _lblCodigo4_0.Visible = False

            Case 1
                _cboOpComparacion3_0.Visible = True
                _txtValor3_0.Visible = True
                _lblCodigo3_0.Visible = True

                _cboOpLogico3_0.SelectedIndex = 2
                _cboOpLogico3_0.Visible = True

                _cboOpComparacion4_0.Visible = False
                _txtValor4_0.Visible = False
                _lblCodigo4_0.Visible = False
            Case 2
                _cboOpComparacion3_0.Visible = False
                _txtValor3_0.Visible = False
                _lblCodigo3_0.Visible = False
                _cboOpLogico3_0.Visible = False

                ' The reset comes after hiding, so reopening row 3 later starts with row 4 closed.
                _cboOpLogico3_0.SelectedIndex = 2
                _cboOpComparacion4_0.Visible = False
                _txtValor4_0.Visible = False
                _lblCodigo4_0.Visible = False
        End Select
    End Sub
    ''' <summary>
    ''' Block 1 version of the second link: it opens or closes row 3 and always closes row 4,
    ''' guarded by Sw.
    ''' </summary>
    Private Sub _cboOpLogico2_1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cboOpLogico2_1.SelectedIndexChanged
        If Sw = 0 Then Exit Sub
        Select Case _cboOpLogico2_1.SelectedIndex
            Case 0
                _cboOpComparacion3_1.Visible = True
                _txtValor3_1.Visible = True
                _lblCodigo3_1.Visible = True

                _cboOpLogico3_1.SelectedIndex = 2
                _cboOpLogico3_1.Visible = True

                _cboOpComparacion4_1.Visible = False
                _txtValor4_1.Visible = False
                _lblCodigo4_1.Visible = False
            Case 1
                _cboOpComparacion3_1.Visible = True
                _txtValor3_1.Visible = True
                _lblCodigo3_1.Visible = True

                _cboOpLogico3_1.SelectedIndex = 2
                _cboOpLogico3_1.Visible = True

                _cboOpComparacion4_1.Visible = False
                _txtValor4_1.Visible = False
                _lblCodigo4_1.Visible = False
            Case 2
                _cboOpComparacion3_1.Visible = False
                _txtValor3_1.Visible = False
                _lblCodigo3_1.Visible = False
                _cboOpLogico3_1.Visible = False

                _cboOpLogico3_1.SelectedIndex = 2
                _cboOpComparacion4_1.Visible = False
                _txtValor4_1.Visible = False
                _lblCodigo4_1.Visible = False
        End Select
    End Sub
    ''' <summary>
    ''' Block 2 version of the second link, with the same guard and resets.
    ''' </summary>
    Private Sub _cboOpLogico2_2_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cboOpLogico2_2.SelectedIndexChanged
        If Sw = 0 Then Exit Sub
        Select Case _cboOpLogico2_2.SelectedIndex
            Case 0
                _cboOpComparacion3_2.Visible = True
                _txtValor3_2.Visible = True
                _lblCodigo3_2.Visible = True

                _cboOpLogico3_2.SelectedIndex = 2
                _cboOpLogico3_2.Visible = True

                _cboOpComparacion4_2.Visible = False
                _txtValor4_2.Visible = False
                _lblCodigo4_2.Visible = False
            Case 1
                _cboOpComparacion3_2.Visible = True
                _txtValor3_2.Visible = True
                _lblCodigo3_2.Visible = True

                _cboOpLogico3_2.SelectedIndex = 2
                _cboOpLogico3_2.Visible = True

                _cboOpComparacion4_2.Visible = False
                _txtValor4_2.Visible = False
                _lblCodigo4_2.Visible = False
            Case 2
                _cboOpComparacion3_2.Visible = False
                _txtValor3_2.Visible = False
                _lblCodigo3_2.Visible = False
                _cboOpLogico3_2.Visible = False

                _cboOpLogico3_2.SelectedIndex = 2
                _cboOpComparacion4_2.Visible = False
                _txtValor4_2.Visible = False
                _lblCodigo4_2.Visible = False
        End Select
    End Sub
    ''' <summary>
    ''' Block 3 version of the second link, with the same guard and resets.
    ''' </summary>
    Private Sub _cboOpLogico2_3_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cboOpLogico2_3.SelectedIndexChanged
        If Sw = 0 Then Exit Sub
        Select Case _cboOpLogico2_3.SelectedIndex
            Case 0
                _cboOpComparacion3_3.Visible = True
                _txtValor3_3.Visible = True
                _lblCodigo3_3.Visible = True

                _cboOpLogico3_3.SelectedIndex = 2
                _cboOpLogico3_3.Visible = True

                _cboOpComparacion4_3.Visible = False
                _txtValor4_3.Visible = False
                _lblCodigo4_3.Visible = False
            Case 1
                _cboOpComparacion3_3.Visible = True
                _txtValor3_3.Visible = True
                _lblCodigo3_3.Visible = True

                _cboOpLogico3_3.SelectedIndex = 2
                _cboOpLogico3_3.Visible = True

                _cboOpComparacion4_3.Visible = False
                _txtValor4_3.Visible = False
                _lblCodigo4_3.Visible = False
            Case 2
                _cboOpComparacion3_3.Visible = False
                _txtValor3_3.Visible = False
                _lblCodigo3_3.Visible = False
                _cboOpLogico3_3.Visible = False

                _cboOpLogico3_3.SelectedIndex = 2
                _cboOpComparacion4_3.Visible = False
                _txtValor4_3.Visible = False
                _lblCodigo4_3.Visible = False
        End Select
    End Sub
    ''' <summary>
    ''' Block 4 version of the second link, with the same guard and resets.
    ''' </summary>
    Private Sub _cboOpLogico2_4_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cboOpLogico2_4.SelectedIndexChanged
        If Sw = 0 Then Exit Sub
        Select Case _cboOpLogico2_4.SelectedIndex
            Case 0
                _cboOpComparacion3_4.Visible = True
                _txtValor3_4.Visible = True
                _lblCodigo3_4.Visible = True

                _cboOpLogico3_4.SelectedIndex = 2
                _cboOpLogico3_4.Visible = True

                _cboOpComparacion4_4.Visible = False
                _txtValor4_4.Visible = False
                _lblCodigo4_4.Visible = False
            Case 1
                _cboOpComparacion3_4.Visible = True
                _txtValor3_4.Visible = True
                _lblCodigo3_4.Visible = True

                _cboOpLogico3_4.SelectedIndex = 2
                _cboOpLogico3_4.Visible = True

                _cboOpComparacion4_4.Visible = False
                _txtValor4_4.Visible = False
                _lblCodigo4_4.Visible = False
            Case 2
                _cboOpComparacion3_4.Visible = False
                _txtValor3_4.Visible = False
                _lblCodigo3_4.Visible = False
                _cboOpLogico3_4.Visible = False

                _cboOpLogico3_4.SelectedIndex = 2
                _cboOpComparacion4_4.Visible = False
                _txtValor4_4.Visible = False
                _lblCodigo4_4.Visible = False
        End Select
    End Sub
    ''' <summary>
    ''' Last link of block 0: index 0 or 1 shows row 4, index 2 hides it, and -1 changes nothing.
    ''' There is no Sw check, so it also reacts to the level 2 resets and to the writes in
    ''' Muestra_Registro_Arbol.
    ''' </summary>
    Private Sub _cboOpLogico3_0_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cboOpLogico3_0.SelectedIndexChanged
        Select Case _cboOpLogico3_0.SelectedIndex
            Case 0
                _cboOpComparacion4_0.Visible = True
                _txtValor4_0.Visible = True
                _lblCodigo4_0.Visible = True
            ' Index 1 shows row 4 just as index 0 does.
            Case 1
                _cboOpComparacion4_0.Visible = True
                _txtValor4_0.Visible = True
                _lblCodigo4_0.Visible = True
            ' Hiding leaves the comparison index and value in the controls; nothing is cleared.
            Case 2
                _cboOpComparacion4_0.Visible = False
                _txtValor4_0.Visible = False
                _lblCodigo4_0.Visible = False
        End Select
    End Sub
    ''' <summary>
    ''' Block 1 version of the last link, also without an Sw check.
    ''' </summary>
    Private Sub _cboOpLogico3_1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cboOpLogico3_1.SelectedIndexChanged
        Select Case _cboOpLogico3_1.SelectedIndex
            Case 0
                _cboOpComparacion4_1.Visible = True
                _txtValor4_1.Visible = True
                _lblCodigo4_1.Visible = True
            Case 1
                _cboOpComparacion4_1.Visible = True
                _txtValor4_1.Visible = True
                _lblCodigo4_1.Visible = True
            Case 2
                _cboOpComparacion4_1.Visible = False
                _txtValor4_1.Visible = False
                _lblCodigo4_1.Visible = False
        End Select
    End Sub
    ''' <summary>
    ''' Block 2 version of the last link, also without an Sw check.
    ''' </summary>
    Private Sub _cboOpLogico3_2_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cboOpLogico3_2.SelectedIndexChanged
        Select Case _cboOpLogico3_2.SelectedIndex
            Case 0
                _cboOpComparacion4_2.Visible = True
                _txtValor4_2.Visible = True
                _lblCodigo4_2.Visible = True
            Case 1
                _cboOpComparacion4_2.Visible = True
                _txtValor4_2.Visible = True
                _lblCodigo4_2.Visible = True
            Case 2
                _cboOpComparacion4_2.Visible = False
                _txtValor4_2.Visible = False
                _lblCodigo4_2.Visible = False
        End Select

    End Sub
    ''' <summary>
    ''' Block 3 version of the last link. Like the other level 3 handlers, it reacts to any change
    ''' of index, from the user or from code.
    ''' </summary>
    Private Sub _cboOpLogico3_3_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cboOpLogico3_3.SelectedIndexChanged
        Select Case _cboOpLogico3_3.SelectedIndex
            Case 0
                _cboOpComparacion4_3.Visible = True
                _txtValor4_3.Visible = True
                _lblCodigo4_3.Visible = True
            Case 1
                _cboOpComparacion4_3.Visible = True
                _txtValor4_3.Visible = True
                _lblCodigo4_3.Visible = True
            Case 2
                _cboOpComparacion4_3.Visible = False
                _txtValor4_3.Visible = False
                _lblCodigo4_3.Visible = False
        End Select

    End Sub
#End Region
End Class
