' Saves a base indicator of the fund administration form by assembling one call to the stored
' procedure SP_GRABA_INDICADOR_BASE_FONDO from the form's controls and running it through
' EjecutarSentencia. Arguments are positional, so their order here must match the procedure's
' parameter list exactly. After saving, the method shows a message, frees the tree, locks the edit
' frame and reloads the form through its Load handler.
Option Strict Off
Option Explicit On
Imports CapaNegocio.EjecutarSentenciaCN

Partial Public Class AdmIndicadores_Fondo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Wraps a value in single quotes and doubles any embedded quote, so O'Neil becomes 'O''Neil'
    ''' and the text stays one SQL string literal.
    ''' </summary>
    Private Function ValorSentencia(ByVal Valor As String) As String
        Return "'" & Replace(Valor, "'", "''") & "'"
    End Function

    Private Sub Graba_Indicador_Base()

        Dim SQLs As String

        ' The procedure name ends with an opening quote, which the first argument below fills and
        ' closes.
        SQLs = "SP_GRABA_INDICADOR_BASE_FONDO '"

        ' The code and the name are trimmed and quote-doubled. Descriptions further down are
        ' quote-doubled but not trimmed.
        SQLs = SQLs & Replace(Trim(_txtIBase_0.Text), "'", "''") & "','"
        SQLs = SQLs & Replace(Trim(_txtIBase_1.Text), "'", "''") & "',"
        ' SelectedIndex is sent as a bare integer, and -1 when nothing is selected, so the
        ' procedure receives list positions rather than the displayed text.
        SQLs = SQLs & cboTipo.SelectedIndex & ","
        SQLs = SQLs & cboTipoRango.SelectedIndex & ","
        ' Each condition block starts with its use flag. The CheckState enum turns into its
        ' numeric value when concatenated.
        SQLs = SQLs & _chkEstadoUsar_0.CheckState & ",'"
        SQLs = SQLs & Replace(_txtDescripcion_0.Text, "'", "''") & "',"
        SQLs = SQLs & _cboOpComparacion1_0.SelectedIndex & ","
        ' A hidden value box sends 0. A visible one sends its text with a decimal comma turned
        ' into a point, so 12,5 is sent as '12.5'. Both are sent quoted.
        SQLs = SQLs & ValorSentencia(Replace(IIf(_txtValor1_0.Visible, _txtValor1_0.Text, 0), ",", ".")) & ","
        SQLs = SQLs & _cboOpLogico1_0.SelectedIndex & ","
        SQLs = SQLs & _cboOpComparacion2_0.SelectedIndex & ","
        SQLs = SQLs & ValorSentencia(Replace(IIf(_txtValor2_0.Visible, _txtValor2_0.Text, 0), ",", ".")) & ","
        SQLs = SQLs & _cboOpLogico2_0.SelectedIndex & ","
        SQLs = SQLs & _cboOpComparacion3_0.SelectedIndex & ","
        SQLs = SQLs & ValorSentencia(Replace(IIf(_txtValor3_0.Visible, _txtValor3_0.Text, 0), ",", ".")) & ","
        SQLs = SQLs & _cboOpLogico3_0.SelectedIndex & ","
        SQLs = SQLs & _cboOpComparacion4_0.SelectedIndex & ","
        SQLs = SQLs & ValorSentencia(Replace(IIf(_txtValor4_0.Visible, _txtValor4_0.Text, 0), ",", ".")) & ","

        ' Blocks 1 through 4 repeat block 0's layout of 13 arguments. Those are the flag, the
        ' description, four comparison operators, four values and three logical operators that
        ' join them.
        SQLs = SQLs & _chkEstadoUsar_1.CheckState & ",'"
        SQLs = SQLs & Replace(_txtDescripcion_1.Text, "'", "''") & "',"
        SQLs = SQLs & _cboOpComparacion1_1.SelectedIndex & ","
        SQLs = SQLs & ValorSentencia(Replace(IIf(_txtValor1_1.Visible, _txtValor1_1.Text, 0), ",", ".")) & ","
        SQLs = SQLs & _cboOpLogico1_1.SelectedIndex & ","
        SQLs = SQLs & _cboOpComparacion2_1.SelectedIndex & ","
        SQLs = SQLs & ValorSentencia(Replace(IIf(_txtValor2_1.Visible, _txtValor2_1.Text, 0), ",", ".")) & ","
        SQLs = SQLs & _cboOpLogico2_1.SelectedIndex & ","
        SQLs = SQLs & _cboOpComparacion3_1.SelectedIndex & ","
        SQLs = SQLs & ValorSentencia(Replace(IIf(_txtValor3_1.Visible, _txtValor3_1.Text, 0), ",", ".")) & ","
        SQLs = SQLs & _cboOpLogico3_1.SelectedIndex & ","
        SQLs = SQLs & _cboOpComparacion4_1.SelectedIndex & ","
        SQLs = SQLs & ValorSentencia(Replace(IIf(_txtValor4_1.Visible, _txtValor4_1.Text, 0), ",", ".")) & ","

        SQLs = SQLs & _chkEstadoUsar_2.CheckState & ",'"
        SQLs = SQLs & Replace(_txtDescripcion_2.Text, "'", "''") & "',"
        SQLs = SQLs & _cboOpComparacion1_2.SelectedIndex & ","
        SQLs = SQLs & ValorSentencia(Replace(IIf(_txtValor1_2.Visible, _txtValor1_2.Text, 0), ",", ".")) & ","
        SQLs = SQLs & _cboOpLogico1_2.SelectedIndex & ","
        SQLs = SQLs & _cboOpComparacion2_2.SelectedIndex & ","
        SQLs = SQLs & ValorSentencia(Replace(IIf(_txtValor2_2.Visible, _txtValor2_2.Text, 0), ",", ".")) & ","
        SQLs = SQLs & _cboOpLogico2_2.SelectedIndex & ","
        SQLs = SQLs & _cboOpComparacion3_2.SelectedIndex & ","
        SQLs = SQLs & ValorSentencia(Replace(IIf(_txtValor3_2.Visible, _txtValor3_2.Text, 0), ",", ".")) & ","
        SQLs = SQLs & _cboOpLogico3_2.SelectedIndex & ","
        SQLs = SQLs & _cboOpComparacion4_2.SelectedIndex & ","
        SQLs = SQLs & ValorSentencia(Replace(IIf(_txtValor4_2.Visible, _txtValor4_2.Text, 0), ",", ".")) & ","

        SQLs = SQLs & _chkEstadoUsar_3.CheckState & ",'"
        SQLs = SQLs & Replace(_txtDescripcion_3.Text, "'", "''") & "',"
        SQLs = SQLs & _cboOpComparacion1_3.SelectedIndex & ","
        SQLs = SQLs & ValorSentencia(Replace(IIf(_txtValor1_3.Visible, _txtValor1_3.Text, 0), ",", ".")) & ","
        SQLs = SQLs & _cboOpLogico1_3.SelectedIndex & ","
        SQLs = SQLs & _cboOpComparacion2_3.SelectedIndex & ","
        SQLs = SQLs & ValorSentencia(Replace(IIf(_txtValor2_3.Visible, _txtValor2_3.Text, 0), ",", ".")) & ","
        SQLs = SQLs & _cboOpLogico2_3.SelectedIndex & ","
        SQLs = SQLs & _cboOpComparacion3_3.SelectedIndex & ","
        SQLs = SQLs & ValorSentencia(Replace(IIf(_txtValor3_3.Visible, _txtValor3_3.Text, 0), ",", ".")) & ","
        SQLs = SQLs & _cboOpLogico3_3.SelectedIndex & ","
        SQLs = SQLs & _cboOpComparacion4_3.SelectedIndex & ","
        SQLs = SQLs & ValorSentencia(Replace(IIf(_txtValor4_3.Visible, _txtValor4_3.Text, 0), ",", ".")) & ","

        SQLs = SQLs & _chkEstadoUsar_4.CheckState & ",'"
        SQLs = SQLs & Replace(_txtDescripcion_4.Text, "'", "''") & "',"
        SQLs = SQLs & _cboOpComparacion1_4.SelectedIndex & ","
        SQLs = SQLs & ValorSentencia(Replace(IIf(_txtValor1_4.Visible, _txtValor1_4.Text, 0), ",", ".")) & ","
        SQLs = SQLs & _cboOpLogico1_4.SelectedIndex & ","
        SQLs = SQLs & _cboOpComparacion2_4.SelectedIndex & ","
        SQLs = SQLs & ValorSentencia(Replace(IIf(_txtValor2_4.Visible, _txtValor2_4.Text, 0), ",", ".")) & ","
        SQLs = SQLs & _cboOpLogico2_4.SelectedIndex & ","
        SQLs = SQLs & _cboOpComparacion3_4.SelectedIndex & ","
        SQLs = SQLs & ValorSentencia(Replace(IIf(_txtValor3_4.Visible, _txtValor3_4.Text, 0), ",", ".")) & ","
        SQLs = SQLs & _cboOpLogico3_4.SelectedIndex & ","
        SQLs = SQLs & _cboOpComparacion4_4.SelectedIndex & ","
        SQLs = SQLs & ValorSentencia(Replace(IIf(_txtValor4_4.Visible, _txtValor4_4.Text, 0), ",", ".")) & ","


        ' After the five blocks come the template and country globals, then the name in column 1
        ' of the grid row at PosicionGrilla.
        SQLs = SQLs & GId_Plantilla & ","
        SQLs = SQLs & GId_Pais & ",'"
        SQLs = SQLs & Replace(Trim(Grilla.get_TextMatrix(PosicionGrilla, 1)), "'", "''") & "',"


        ' An empty order box sends '1'. Otherwise its text is sent quoted.
        SQLs = SQLs & ValorSentencia(IIf(CmbOrdenBase.Text = "", 1, CmbOrdenBase.Text))

        ' The last argument comes from whether the order box is enabled. Disabled sends 1, the
        ' same case that later reports a save; enabled sends 0 and reports a modification.
        If CmbOrdenBase.Enabled = False Then
            SQLs = SQLs & ",1"
        Else
            SQLs = SQLs & ",0"
        End If

        EjecutarSentencia(SQLs)
        ' Keeps the trimmed code of the indicator just written so that later code can refer to it.
        Id_Indicador_Modificado = Trim(_txtIBase_0.Text)
        ' Messages are looked up by number through Idioma, with the Spanish text as the fallback.
        If CmbOrdenBase.Enabled = False Then
            MsgBox(Idioma.BuscaIdioma(408, "Indicador Grabado"), MsgBoxStyle.Information, "Alerta Temprana ")
        Else
            MsgBox(Idioma.BuscaIdioma(410, "Indicador Modificado"), MsgBoxStyle.Information, "Alerta Temprana ")
        End If
        ' Stores the selected tree node's tag before the reload below, which can rebuild the tree.
        LlaveAux = Arbol.SelectedNode.Tag
        Arbol.Enabled = True
        fraIndBase.Enabled = False
        ' Calls the Load handler directly to refresh everything shown from the saved data.
        AdmIndicadores_Fondo_Load(Me, New System.EventArgs())


    End Sub

End Class
