' Code for the indicator administration form that totals the weighting grid, validates and saves
' derived indicators, and handles the two optional range fields and the base-indicator save
' button. A derived save runs in a fixed order: Valida_Indicador_Derivado checks the form,
' Graba_Generador writes each grid row's weightings, and Graba_Indicador_Derivado writes the
' indicator with its six ranges, then rebuilds and reselects the tree. These steps share form
' state: the code in _txtIBaseID_0, GId_Plantilla and GId_Pais, and objMember, which holds the
' indicator being edited. The range checkboxes decide whether their text boxes are editable and
' whether their values are saved.
Imports System.Windows.Forms.form
Imports System.Drawing
Imports ObjetosBD.TIndicadores
Imports Microsoft.VisualBasic.Compatibility

Partial Public Class AdmIndicadores
    Inherits System.Windows.Forms.Form
#Region "Variables Globales"
#End Region

    Private Sub Llena_GrillaTotales()
        Dim Suma_Dato As Integer
        Dim Suma_Comentario As Integer
        Dim Suma_Meta As Integer
        Dim Suma_Verde As Integer
        Dim Suma_Amarillo As Integer
        Dim Suma_Rojo As Integer
        Dim Valor_Aux As String
        Dim Valor As Integer
        Dim i As Short

        ' Column 0 holds the label and columns 1 to 6 hold the six sums, so the totals grid needs
        ' seven columns.
        GrillaTotales.set_ColWidth(0, 3600) 'prefijo
        GrillaTotales.set_ColWidth(1, 980)  'cantidad
        GrillaTotales.set_ColWidth(2, 980)  'cantidad
        GrillaTotales.set_ColWidth(3, 980)  'cantidad
        GrillaTotales.set_ColWidth(4, 980)  'cantidad
        GrillaTotales.set_ColWidth(5, 980)  'cantidad
        GrillaTotales.set_ColWidth(6, 980)  'cantidad

        Suma_Dato = 0
        Suma_Comentario = 0
        Suma_Meta = 0
        Suma_Verde = 0
        Suma_Amarillo = 0
        Suma_Rojo = 0

        ' The loop reads GrillaGenerador rows 1 through MaxRows. Grid columns 3 to 8 feed six
        ' running sums: Dato, Comentario, Verde, Amarillo, Rojo and Meta.
        For i = 1 To GrillaGenerador.MaxRows
            Valor_Aux = 0
            GrillaGenerador.Row = i
            GrillaGenerador.Col = 3
            Valor_Aux = GrillaGenerador.Text
            ' Column 3 may hold "X", which counts as zero; it and the other columns below skip any
            ' non-numeric text. Assigning to the Integer Valor rounds decimal weightings
            ' to whole numbers.
            Valor = IIf(IsNumeric(Valor_Aux) = True, Valor_Aux, 0)
            ' For example, column 3 values "10", "X" and "5.5" add 10, 0 and 6, so Suma_Dato
            ' becomes 16.
            Suma_Dato += Valor

            GrillaGenerador.Col = 4
            Valor_Aux = GrillaGenerador.Text
            Valor = IIf(IsNumeric(Valor_Aux) = True, Valor_Aux, 0)
            Suma_Comentario += Valor

            GrillaGenerador.Col = 5
            Valor_Aux = GrillaGenerador.Text
            Valor = IIf(IsNumeric(Valor_Aux) = True, Valor_Aux, 0)
            Suma_Verde += Valor

            GrillaGenerador.Col = 6
            Valor_Aux = GrillaGenerador.Text
            Valor = IIf(IsNumeric(Valor_Aux) = True, Valor_Aux, 0)
            Suma_Amarillo += Valor

            GrillaGenerador.Col = 7
            Valor_Aux = GrillaGenerador.Text
            Valor = IIf(IsNumeric(Valor_Aux) = True, Valor_Aux, 0)
            Suma_Rojo += Valor

            GrillaGenerador.Col = 8
            Valor_Aux = GrillaGenerador.Text
            Valor = IIf(IsNumeric(Valor_Aux) = True, Valor_Aux, 0)
            Suma_Meta += Valor

        Next i

        ' The sums are written in the same order as the grid columns, so Meta (grid column 8)
        ' lands in totals column 6. The label text comes from BuscaIdioma with key 537 and the
        ' Spanish text.
        GrillaTotales.set_TextMatrix(0, 0, BuscaIdioma(537, "Suma Ponderaciones"))
        GrillaTotales.set_TextMatrix(0, 1, Suma_Dato)
        GrillaTotales.set_TextMatrix(0, 2, Suma_Comentario)
        GrillaTotales.set_TextMatrix(0, 3, Suma_Verde)
        GrillaTotales.set_TextMatrix(0, 4, Suma_Amarillo)
        GrillaTotales.set_TextMatrix(0, 5, Suma_Rojo)
        GrillaTotales.set_TextMatrix(0, 6, Suma_Meta)
    End Sub
    Private Sub BtGrabarDerivado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtGrabarDerivado.Click
        ' Nothing is written unless every check in Valida_Indicador_Derivado passes.
        If Not Valida_Indicador_Derivado() Then
            Exit Sub
        End If
        ' The weightings are saved before the indicator record. The tree refresh inside
        ' Graba_Indicador_Derivado therefore runs after both writes.
        Graba_Generador()
        Graba_Indicador_Derivado()
    End Sub
    Public Sub Graba_Generador()
        Dim Nombre As String
        Dim Dato As String
        Dim Comentario As String
        Dim Meta As String
        Dim Verde As String
        Dim Amarillo As String
        Dim Rojo As String
        Dim i As Short

        ' There are two early exits: a grid with no rows, and a grid whose row 1 has an empty
        ' column 3. Only row 1 is checked. Once it passes, every row is sent, including rows whose
        ' column 3 is blank.
        If GrillaGenerador.MaxRows = 0 Then
            Exit Sub
        End If

        'para saber si existe algun indicador para guardar el generador
        GrillaGenerador.Row = 1
        GrillaGenerador.Col = 3
        If GrillaGenerador.Text = "" Then
            Exit Sub
        End If

        For i = 1 To GrillaGenerador.MaxRows
            GrillaGenerador.Row = i
            GrillaGenerador.Col = 2
            Nombre = GrillaGenerador.Text
            GrillaGenerador.Col = 3
            Dato = GrillaGenerador.Text
            GrillaGenerador.Col = 4
            Comentario = GrillaGenerador.Text
            GrillaGenerador.Col = 5
            Verde = GrillaGenerador.Text
            GrillaGenerador.Col = 6
            Amarillo = GrillaGenerador.Text
            GrillaGenerador.Col = 7
            Rojo = GrillaGenerador.Text
            GrillaGenerador.Col = 8
            Meta = GrillaGenerador.Text

            ' The cell texts go to the business layer unconverted. They are tied to the untrimmed
            ' indicator code, the row name from column 2, and the current template and country.
            CapaNegocio.ModificarCN.Ponderacion_Indicador(Dato, Comentario, Verde, Amarillo, Rojo, Meta, _txtIBaseID_0.Text, Nombre, GId_Plantilla, GId_Pais)
        Next i
    End Sub

    Public Function Valida_Indicador_Derivado() As Boolean
        Dim ListaIndicador As Collection
        Dim ValidaInd As Boolean

        ' The checks stop at the first failure, which shows a message and moves focus to the
        ' offending field. The three early Exit Function branches return the Boolean default,
        ' False.
        ValidaInd = False
        If Trim(_txtIBaseID_0.Text) = "" Then
            MsgBox(BuscaIdioma(327, "Debe completar el campo Codigo"), MsgBoxStyle.Information, "Alerta Temprana ")
            _txtIBaseID_0.Focus()
            Exit Function
        ElseIf Trim(_txtIBaseID_1.Text) = "" Then
            MsgBox(BuscaIdioma(330, "Debe completar el campo Descripción"), MsgBoxStyle.Information, "Alerta Temprana ")
            _txtIBaseID_1.Focus()
            Exit Function
        ElseIf Trim(_txtIBaseID_2.Text) = "" Then
            MsgBox(BuscaIdioma(329, "Debe completar el campo Comentario"), MsgBoxStyle.Information, "Alerta Temprana ")
            _txtIBaseID_2.Focus()
            Exit Function

        ElseIf Trim(_txtValor1ID_0.Text) = "" And _txtValor1ID_0.Visible = True Then
            MsgBox(BuscaIdioma(347, "Debe ingresar una Valor para el Rango") & " " & BuscaIdioma(508, "Rojo"), MsgBoxStyle.Information, "Alerta Temprana ")
            _txtValor1ID_0.Focus()
            Return False
        ElseIf (_cboOpLogico1ID_0.SelectedIndex <> 2) AndAlso Trim(_txtValor2ID_0.Text) = "" Then
            MsgBox(BuscaIdioma(340, "Debe ingresar un segundo Valor para el Rango") & " " & BuscaIdioma(508, "Rojo"), MsgBoxStyle.Information, "Alerta Temprana ")
            _txtValor2ID_0.Focus()
            Return False
        ElseIf Trim(_txtValor1ID_1.Text) = "" And _txtValor1ID_1.Visible = True Then
            MsgBox(BuscaIdioma(347, "Debe ingresar una Valor para el Rango") & " " & BuscaIdioma(508, "Rojo"), MsgBoxStyle.Information, "Alerta Temprana ")
            _txtValor1ID_1.Focus()
            Return False
        ElseIf (_cboOpLogico1ID_1.SelectedIndex <> 2) AndAlso Trim(_txtValor2ID_1.Text) = "" Then
            MsgBox(BuscaIdioma(340, "Debe ingresar un segundo Valor para el Rango") & " " & BuscaIdioma(508, "Rojo"), MsgBoxStyle.Information, "Alerta Temprana ")
            _txtValor2ID_1.Focus()
            Return False
        ElseIf Trim(_txtValor1ID_2.Text) = "" And _txtValor1ID_2.Visible = True Then
            MsgBox(BuscaIdioma(347, "Debe ingresar una Valor para el Rango") & " " & BuscaIdioma(298, "Amarillo"), MsgBoxStyle.Information, "Alerta Temprana ")
            _txtValor1ID_2.Focus()
            Return False
        ElseIf (_cboOpLogico1ID_2.SelectedIndex <> 2) AndAlso Trim(_txtValor2ID_2.Text) = "" Then
            MsgBox(BuscaIdioma(340, "Debe ingresar un segundo Valor para el Rango") & " " & BuscaIdioma(298, "Amarillo"), MsgBoxStyle.Information, "Alerta Temprana ")
            _txtValor2ID_2.Focus()
            Return False
        ElseIf Trim(_txtValor1ID_3.Text) = "" And _txtValor1ID_3.Visible = True Then
            MsgBox(BuscaIdioma(347, "Debe ingresar una Valor para el Rango") & " " & BuscaIdioma(298, "Amarillo"), MsgBoxStyle.Information, "Alerta Temprana ")
            _txtValor1ID_3.Focus()
            Return False
        ElseIf (_cboOpLogico1ID_3.SelectedIndex <> 2) AndAlso Trim(_txtValor2ID_3.Text) = "" Then
            MsgBox(BuscaIdioma(340, "Debe ingresar un segundo Valor para el Rango") & " " & BuscaIdioma(298, "Amarillo"), MsgBoxStyle.Information, "Alerta Temprana ")
            _txtValor2ID_3.Focus()
            Return False
        ElseIf Trim(_txtValor1ID_4.Text) = "" And _txtValor1ID_4.Visible = True Then
            MsgBox(BuscaIdioma(347, "Debe ingresar una Valor para el Rango") & " " & BuscaIdioma(562, "Verde"), MsgBoxStyle.Information, "Alerta Temprana ")
            _txtValor1ID_4.Focus()
            Return False
        ElseIf (_cboOpLogico1ID_4.SelectedIndex <> 2) AndAlso Trim(_txtValor2ID_4.Text) = "" Then
            MsgBox(BuscaIdioma(340, "Debe ingresar un segundo Valor para el Rango") & " " & BuscaIdioma(562, "Verde"), MsgBoxStyle.Information, "Alerta Temprana ")
            _txtValor2ID_4.Focus()
            Return False
        ElseIf Trim(_txtValor1ID_5.Text) = "" And _txtValor1ID_5.Visible = True Then
            MsgBox(BuscaIdioma(347, "Debe ingresar una Valor para el Rango") & " " & BuscaIdioma(562, "Verde"), MsgBoxStyle.Information, "Alerta Temprana ")
            _txtValor1ID_5.Focus()
            Return False
        ElseIf (_cboOpLogico1ID_5.SelectedIndex <> 2) AndAlso Trim(_txtValor2ID_5.Text) = "" Then
            MsgBox(BuscaIdioma(340, "Debe ingresar un segundo Valor para el Rango") & " " & BuscaIdioma(562, "Verde"), MsgBoxStyle.Information, "Alerta Temprana ")
            _txtValor2ID_5.Focus()
            Return False
        Else
            ' This catches code collisions. If exactly one indicator with the entered code exists
            ' and it is not objMember's indicator, the save is rejected. Keeping the edited
            ' indicator's own code, or using a code with no match, passes.
            ListaIndicador = CapaNegocio.ListarCN.Indicadores(GId_Plantilla, GId_Pais, Trim(_txtIBaseID_0.Text))
            If ListaIndicador.Count = 1 And objMember.Id_Indicador <> Trim(_txtIBaseID_0.Text) Then
                MsgBox(BuscaIdioma(273, "El Codigo del Indicador ya existe"), MsgBoxStyle.Critical, "Alerta Temprana ")
            Else
                ValidaInd = True
            End If
        End If

        Return ValidaInd
    End Function

    Public Sub Graba_Indicador_Derivado()
        Dim ListaIndicador As Collection

        Dim Deshabilitado As Integer
        ' A disabled order combo is saved as flag 1, an enabled one as 0.
        If CmbOrdenDerivado.Enabled = False Then
            Deshabilitado = 1
        Else
            Deshabilitado = 0
        End If

        ' Blank range boxes are set to "0" on the form. This matters because CDbl of an empty
        ' string throws, so a checked range with an empty box is saved as 0 instead of failing.
        If Trim(_txtRangoID_1.Text) = "" Then
            _txtRangoID_1.Text = 0
        End If
        If Trim(_txtRangoID_2.Text) = "" Then
            _txtRangoID_2.Text = 0
        End If
        ' For each of the six ranges, the call passes the first comparison index, first value,
        ' logical operator index, second comparison index and second value. A hidden value box
        ' sends 0, and commas become dots before CDbl, so a typed "12,5" reaches CDbl as "12.5".
        ' Next come the six "use" checkbox states. objMember.Id_Indicador is passed alongside the
        ' possibly changed new code. The two optional ranges send -999 when their checkbox is
        ' unchecked, whatever their text says.
        CapaNegocio.ModificarCN.Indicador_Derivado(_txtIBaseID_0.Text, Trim(_txtIBaseID_1.Text), Trim(_txtIBaseID_2.Text), _cboOpComparacion1ID_0.SelectedIndex, CDbl(Replace(IIf(_txtValor1ID_0.Visible, _txtValor1ID_0.Text, 0), ",", ".")), _cboOpLogico1ID_0.SelectedIndex, _cboOpComparacion2ID_0.SelectedIndex, CDbl(Replace(IIf(_txtValor2ID_0.Visible, _txtValor2ID_0.Text, 0), ",", ".")), _cboOpComparacion1ID_1.SelectedIndex, CDbl(Replace(IIf(_txtValor1ID_1.Visible, _txtValor1ID_1.Text, 0), ",", ".")), _cboOpLogico1ID_1.SelectedIndex, _cboOpComparacion2ID_1.SelectedIndex, CDbl(Replace(IIf(_txtValor2ID_1.Visible, _txtValor2ID_1.Text, 0), ",", ".")), _cboOpComparacion1ID_2.SelectedIndex, CDbl(Replace(IIf(_txtValor1ID_2.Visible, _txtValor1ID_2.Text, 0), ",", ".")), _cboOpLogico1ID_2.SelectedIndex, _cboOpComparacion2ID_2.SelectedIndex, CDbl(Replace(IIf(_txtValor2ID_2.Visible, _txtValor2ID_2.Text, 0), ",", ".")), _cboOpComparacion1ID_3.SelectedIndex, CDbl(Replace(IIf(_txtValor1ID_3.Visible, _txtValor1ID_3.Text, 0), ",", ".")), _cboOpLogico1ID_3.SelectedIndex, _cboOpComparacion2ID_3.SelectedIndex, CDbl(Replace(IIf(_txtValor2ID_3.Visible, _txtValor2ID_3.Text, 0), ",", ".")), _cboOpComparacion1ID_4.SelectedIndex, CDbl(Replace(IIf(_txtValor1ID_4.Visible, _txtValor1ID_4.Text, 0), ",", ".")), _cboOpLogico1ID_4.SelectedIndex, _cboOpComparacion2ID_4.SelectedIndex, CDbl(Replace(IIf(_txtValor2ID_4.Visible, _txtValor2ID_4.Text, 0), ",", ".")), _cboOpComparacion1ID_5.SelectedIndex, CDbl(Replace(IIf(_txtValor1ID_5.Visible, _txtValor1ID_5.Text, 0), ",", ".")), _cboOpLogico1ID_5.SelectedIndex, _cboOpComparacion2ID_5.SelectedIndex, CDbl(Replace(IIf(_txtValor2ID_5.Visible, _txtValor2ID_5.Text, 0), ",", ".")), _chkEstadoUsarID_0.CheckState, _chkEstadoUsarID_1.CheckState, _chkEstadoUsarID_2.CheckState, _chkEstadoUsarID_3.CheckState, _chkEstadoUsarID_4.CheckState, _chkEstadoUsarID_5.CheckState, GId_Plantilla, GId_Pais, objMember.Id_Indicador, CInt(CmbOrdenDerivado.Text), Deshabilitado, CDbl(IIf(_chkRangoID_1.CheckState = CheckState.Checked, Replace(_txtRangoID_1.Text, ",", "."), -999)), CDbl(IIf(_chkRangoID_2.CheckState = CheckState.Checked, Replace(_txtRangoID_2.Text, ",", "."), -999)))

        ' The new code is kept in Id_Indicador_Modificado. It can differ from
        ' objMember.Id_Indicador when the code was edited.
        Id_Indicador_Modificado = Trim(_txtIBaseID_0.Text)
        MsgBox(BuscaIdioma(379, "El indicador fue modificado"), MsgBoxStyle.Information, "Alerta Temprana ")


        ' Re-enabling the tree and disabling the derived frame takes the form out of edit mode
        ' before the tree is rebuilt.
        Arbol.Enabled = True
        fraIndDerivado.Enabled = False
        Call Llena_Arbol()
        Call Muestra_Registro_Arbol(_txtIBaseID_0.Text)
        ListaIndicador = CapaNegocio.ListarCN.Indicadores(GId_Plantilla, GId_Pais, _txtIBaseID_0.Text)

        If ListaIndicador.Count = 1 Then
            Dim Nodo As String
            Dim Arbol_Sel() As System.Windows.Forms.TreeNode

            ' The node key is "N" followed by the levels from objMember as it stands after
            ' Muestra_Registro_Arbol, stopping at the first zero level. For example, Nivel1 = 3,
            ' Nivel2 = 12 and Nivel3 = 0 give "N312".
            Nodo = "N" & objMember.Nivel1
            If objMember.Nivel2 <> 0 Then
                Nodo = Nodo & objMember.Nivel2
                If objMember.Nivel3 <> 0 Then
                    Nodo = Nodo & objMember.Nivel3
                    If objMember.Nivel4 <> 0 Then
                        Nodo = Nodo & objMember.Nivel4
                    End If
                End If
            End If

            ' Find searches every depth of the tree, and the first match becomes the selected
            ' node.
            Arbol_Sel = Arbol.Nodes.Find(Nodo, True)
            Arbol.SelectedNode = Arbol_Sel(0)

        End If
    End Sub


    Private Sub _chkRangoID_1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _chkRangoID_1.CheckedChanged
        ' The range box is editable only while its checkbox is checked. This matches the save,
        ' which ignores the box and sends -999 when unchecked.
        If _chkRangoID_1.CheckState = CheckState.Checked Then
            _txtRangoID_1.Enabled = True
        Else
            _txtRangoID_1.Enabled = False
        End If
    End Sub
    Private Sub _chkRangoID_2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _chkRangoID_2.CheckedChanged
        If _chkRangoID_2.CheckState = CheckState.Checked Then
            _txtRangoID_2.Enabled = True
        Else
            _txtRangoID_2.Enabled = False
        End If
    End Sub

    Private Sub _txtRangoID_1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtRangoID_1.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        ' Valida_Numeros_Separador_Miles receives the key code and the current text, and returns
        ' the code to insert. A returned 0 rejects the key: Handled is set, so the box never
        ' receives it.
        KeyAscii = Valida_Numeros_Separador_Miles(KeyAscii, _txtRangoID_1.Text)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub _txtRangoID_2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _txtRangoID_2.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        ' Same filtering as the first range box, applied to the second.
        KeyAscii = Valida_Numeros_Separador_Miles(KeyAscii, _txtRangoID_2.Text)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub BtGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtGrabar.Click
        ' The base-indicator save follows the same pattern as the derived one: validate first, and
        ' write only on success.
        If Not Valida_Indicador_Base() Then
            Exit Sub
        End If
        Call Graba_Indicador_Base()
    End Sub

End Class
