Imports ObjetosBD
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Color
Imports CapaNegocio

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class AdmIndicadores
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents BtEliminar As System.Windows.Forms.Button
    Friend WithEvents BtEditar As System.Windows.Forms.Button
    Friend WithEvents BtSalir As System.Windows.Forms.Button
    Friend WithEvents BtGrabar As System.Windows.Forms.Button
    Friend WithEvents BtAgregarBase As System.Windows.Forms.Button
    Friend WithEvents _lblCodigo_0 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents BtFormula As System.Windows.Forms.Button
    Friend WithEvents BtGrabarDerivado As System.Windows.Forms.Button
    Friend WithEvents txtNivel As System.Windows.Forms.TextBox
    Friend WithEvents txtTipo As System.Windows.Forms.TextBox
    Friend WithEvents txtId_Indicador As System.Windows.Forms.TextBox
    Friend WithEvents BtAgregarDerivado As System.Windows.Forms.Button
    ''' <summary>
    ''' GrillaTotales and GrillaGenerador are AxHost wrappers around the MSFlexGrid and FarPoint
    ''' Spread ActiveX controls. Those COM controls must be registered on the machine that runs
    ''' the form. If they are not, creating these controls throws and the rest of the form's
    ''' setup does not run.
    ''' </summary>
    Friend WithEvents GrillaTotales As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents GrillaGenerador As AxFPSpread.AxvaSpread

    ''' <summary>
    ''' Dim at class level declares Private instance fields, so Sw and Flag start at 0 for every
    ''' new instance of the form. Two open copies of the form do not share them.
    ''' </summary>
    Dim Sw As Integer
    Dim Flag As Integer
    ''' <summary>
    ''' Id_Indicador_Modificado is Nothing until it is assigned, so calling a member on it
    ''' before then throws a NullReferenceException.
    ''' </summary>
    Dim Id_Indicador_Modificado As String
    ''' <summary>
    ''' objMember and objMemberPonderacion are Nothing until assigned, and each instance of the
    ''' form holds its own references.
    ''' </summary>
    Dim objMember As ObjetosBD.IndicadorOBD
    Dim objMemberPonderacion As ObjetosBD.Ponderacion_IndicadorOBD
#Region "Procedimientos Privados"
    Private Sub AdmIndicadores_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim r, k As Integer

        Me.BtAgregarBase.Image = My.Resources.Resource1.Nuevo
        Me.BtAgregarDerivado.Image = My.Resources.Resource1.Nuevo
        Me.BtEditar.Image = My.Resources.Resource1.Editar
        Me.BtEliminar.Image = My.Resources.Resource1.Borrar
        Me.BtGrabar.Image = My.Resources.Resource1.Grabar
        Me.BtGrabarDerivado.Image = My.Resources.Resource1.Grabar
        Me.BtSalir.Image = My.Resources.Resource1.Salir
        Me.Text = Idioma.BuscaIdioma(0, "Indicadores")

        Call Validaciones.Valida_Menu_Administracion(Me.BtAgregarBase)
        Call Validaciones.Valida_Menu_Administracion(Me.BtAgregarDerivado)
        Call Validaciones.Valida_Menu_Administracion(Me.BtEditar)
        Call Validaciones.Valida_Menu_Administracion(Me.BtEliminar)
        Call Validaciones.Valida_Menu_Administracion(Me.BtGrabar)
        Call Validaciones.Valida_Menu_Administracion(Me.BtGrabarDerivado)

        Call Llena_Arbol()

        ' The lists are filled with Sw at 0, so the operator handlers leave the rows as they are.
        ' Range types: 0 a value, 1 an answer, 2 a variable; operators: 2 is "Ninguno".
        Sw = 0
        Llena_Lista(cboTipoRango, BuscaIdioma(473, "Numérico"), BuscaIdioma(0, "Pregunta"), BuscaIdioma(0, "Variable"))
        For r = 0 To 5
            For k = 1 To 4
                Llena_Lista(Controles("_cboOpComparacion" & k & "_" & r), "=", ">", ">=", "<", "<=")
                If k < 4 Then Llena_Lista(Controles("_cboOpLogico" & k & "_" & r), "AND", "OR", BuscaIdioma(451, "Ninguno"))
            Next
            Llena_Lista(Controles("_cboOpComparacion1ID_" & r), "=", ">", ">=", "<", "<=")
            Llena_Lista(Controles("_cboOpComparacion2ID_" & r), "=", ">", ">=", "<", "<=")
            Llena_Lista(Controles("_cboOpLogico1ID_" & r), "AND", "OR", BuscaIdioma(451, "Ninguno"))
        Next
        Call Llena_Combo_Respuestas()
        Call Llena_Combo_Variables()
        Sw = 1
    End Sub

    Private Sub Llena_Lista(ByVal Lista As ComboBox, ByVal ParamArray Textos() As String)
        Lista.Items.Clear()
        Lista.Items.AddRange(Textos)
        Lista.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' The control of this form named Nombre, at any depth.
    ''' </summary>
    Private Function Controles(ByVal Nombre As String) As Object
        Return Me.Controls.Find(Nombre, True)(0)
    End Function

    ''' <summary>
    ''' Tree key of an indicator's node down to depth Nivel: "N" followed by its positions, so
    ''' Nivel1=2, Nivel2=3 gives "N23" at depth 2 and "N2" (its parent's key) at depth 1.
    ''' </summary>
    Private Function Clave_Arbol(ByVal Indicador As ObjetosBD.IndicadorOBD, ByVal Nivel As Integer) As String
        Dim Posiciones() As Integer = {Indicador.Nivel1, Indicador.Nivel2, Indicador.Nivel3, Indicador.Nivel4}
        Clave_Arbol = "N"
        For k As Integer = 0 To Nivel - 1
            Clave_Arbol &= Posiciones(k)
        Next
    End Function

    ''' <summary>
    ''' Rebuilds the tree of the template's indicators: each node shows the description, is keyed
    ''' by Clave_Arbol and holds the code in its Tag. The list comes parents first.
    ''' </summary>
    Private Sub Llena_Arbol()
        Dim Lista As Collection = CapaNegocio.ListarCN.Indicadores(GId_Plantilla, GId_Pais, "")
        Dim Indicador As ObjetosBD.IndicadorOBD
        Dim Nodos As TreeNodeCollection

        Arbol.Nodes.Clear()
        For i As Integer = 1 To Lista.Count
            Indicador = Lista(i)
            If Indicador.Nivel = 1 Then
                Nodos = Arbol.Nodes
            Else
                Nodos = Arbol.Nodes.Find(Clave_Arbol(Indicador, Indicador.Nivel - 1), True)(0).Nodes
            End If
            Nodos.Add(Clave_Arbol(Indicador, Indicador.Nivel), Indicador.Descripcion).Tag = Indicador.Id_Indicador
        Next
    End Sub

    ''' <summary>
    ''' Makes the indicator whose code is Codigo the current one (objMember) and shows it in its
    ''' frame, base or derived, locked until Editar is pressed. The order lists offer the positions
    ''' among its siblings in the tree, its own selected.
    ''' </summary>
    Private Sub Muestra_Registro_Arbol(ByVal Codigo As String)
        Dim Lista As Collection = CapaNegocio.ListarCN.Indicadores(GId_Plantilla, GId_Pais, Codigo)
        Dim Nodo As TreeNode
        Dim r, k As Integer

        If Lista.Count = 0 Then Exit Sub
        objMember = Lista(1)
        txtId_Indicador.Text = objMember.Id_Indicador
        txtNivel.Text = objMember.Nivel
        txtTipo.Text = objMember.Tipo

        Nodo = Arbol.Nodes.Find(Clave_Arbol(objMember, objMember.Nivel), True)(0)
        CmbOrdenBase.Items.Clear()
        CmbOrdenDerivado.Items.Clear()
        For k = 1 To If(Nodo.Parent Is Nothing, Arbol.Nodes, Nodo.Parent.Nodes).Count
            CmbOrdenBase.Items.Add(CStr(k))
            CmbOrdenDerivado.Items.Add(CStr(k))
        Next
        CmbOrdenBase.SelectedIndex = Nodo.Index
        CmbOrdenDerivado.SelectedIndex = Nodo.Index

        ' The frames are locked first, so the range type set here does not reach
        ' Cambia_Combo_TipoRango through its handler; it is called at the end with the stored values.
        fraIndBase.Enabled = False
        fraIndDerivado.Enabled = False
        BtGrabar.Visible = False
        BtGrabarDerivado.Visible = False
        cboTipoRango.SelectedIndex = objMember.TipoRango

        If objMember.Tipo = 0 Then  'Base
            _txtIBase_0.Text = objMember.Id_Indicador
            _txtIBase_1.Text = objMember.Descripcion
            _txtIBase_2.Text = objMember.Comentario
            txtFormula.Text = objMember.Formula
            txtPregunta.Text = objMember.Pregunta
            ' Each operator is set after the one before it, whose handler resets it to "Ninguno".
            For r = 0 To 5
                Controles("_chkEstadoUsar_" & r).CheckState = Rango(r, "Usar")
                For k = 1 To 4
                    Controles("_lblCodigo" & IIf(k = 1, "", k) & "_" & r).Text = objMember.Id_Indicador
                    Controles("_cboOpComparacion" & k & "_" & r).SelectedIndex = Rango(r, "Opcomparacion" & k)
                    If k < 4 Then Controles("_cboOpLogico" & k & "_" & r).SelectedIndex = Rango(r, "Oplogico" & k)
                Next
            Next
            ' -999 marks a chart line that is not drawn.
            _chkRango_1.Checked = (objMember.Rango1 <> -999)
            _txtRango_1.Text = IIf(objMember.Rango1 = -999, "", objMember.Rango1)
            _chkRango_2.Checked = (objMember.Rango2 <> -999)
            _txtRango_2.Text = IIf(objMember.Rango2 = -999, "", objMember.Rango2)
            fraIndDerivado.Visible = False
            fraIndBase.Visible = True
        Else  'Derivado
            _txtIBaseID_0.Text = objMember.Id_Indicador
            _txtIBaseID_1.Text = objMember.Descripcion
            _txtIBaseID_2.Text = objMember.Comentario
            For k = 0 To 11
                Controles("_lblCodigoID_" & k).Text = objMember.Id_Indicador
            Next
            For r = 0 To 5
                Controles("_chkEstadoUsarID_" & r).CheckState = Rango(r, "Usar")
                Controles("_cboOpComparacion1ID_" & r).SelectedIndex = Rango(r, "Opcomparacion1")
                Controles("_txtValor1ID_" & r).Text = Rango(r, "Valor1")
                Controles("_cboOpLogico1ID_" & r).SelectedIndex = Rango(r, "Oplogico1")
                Controles("_cboOpComparacion2ID_" & r).SelectedIndex = Rango(r, "Opcomparacion2")
                Controles("_txtValor2ID_" & r).Text = Rango(r, "Valor2")
            Next
            _chkRangoID_1.Checked = (objMember.Rango1 <> -999)
            _txtRangoID_1.Text = IIf(objMember.Rango1 = -999, "", objMember.Rango1)
            _chkRangoID_2.Checked = (objMember.Rango2 <> -999)
            _txtRangoID_2.Text = IIf(objMember.Rango2 = -999, "", objMember.Rango2)
            Llena_GrillaGenerador(objMember.Id_Indicador)
            Llena_GrillaTotales()
            fraIndBase.Visible = False
            fraIndDerivado.Visible = True
        End If
        ' The base frame always matches the range type shown, also for a base added from here.
        Cambia_Combo_TipoRango(objMember.TipoRango, objMember)
    End Sub

    ''' <summary>
    ''' The field Campo of range r of the current indicator, e.g. Rango(2, "Valor1") is R2_Valor1.
    ''' </summary>
    Private Function Rango(ByVal r As Integer, ByVal Campo As String) As Object
        Return CallByName(objMember, "R" & r & "_" & Campo, CallType.Get)
    End Function

    ''' <summary>
    ''' Shows, in every range of the base frame, the value control of range type Tipo (0 a typed
    ''' value, 1 an answer, 2 a variable) for each comparison in use: the first, and each later
    ''' one while the operators before it are AND or OR. When Indicador is the base indicator shown
    ''' with this range type, its stored values, answers and variables are put back in them.
    ''' </summary>
    Private Sub Cambia_Combo_TipoRango(ByVal Tipo As Integer, ByVal Indicador As ObjetosBD.IndicadorOBD)
        Dim r, k, i As Integer
        Dim Usada As Boolean
        Dim Valor, Respuesta, Variable As Object
        Dim Llenar As Boolean = Indicador IsNot Nothing AndAlso Indicador.Tipo = 0 AndAlso Indicador.TipoRango = Tipo

        For r = 0 To 5
            Usada = True
            For k = 1 To 4
                If k > 1 Then Usada = Usada And Controles("_cboOpLogico" & (k - 1) & "_" & r).SelectedIndex <> 2
                Valor = Controles("_txtValor" & k & "_" & r)
                Respuesta = Controles("_cboRespuesta" & k & "_" & r)
                Variable = Controles("_cboVariable" & k & "_" & r)
                Valor.Visible = Usada And Tipo = 0
                Respuesta.Visible = Usada And Tipo = 1
                Variable.Visible = Usada And Tipo = 2
                If Llenar Then
                    Valor.Text = CallByName(Indicador, "R" & r & "_Valor" & k, CallType.Get)
                    Variable.SelectedIndex = Variable.Items.IndexOf(CallByName(Indicador, "R" & r & "_Variable" & k, CallType.Get))
                    For i = 0 To Respuesta.Items.Count - 1
                        If Microsoft.VisualBasic.Compatibility.VB6.GetItemData(Respuesta, i) = CallByName(Indicador, "R" & r & "_Respuesta" & k, CallType.Get) Then Respuesta.SelectedIndex = i
                    Next
                End If
                ' An answer is always chosen, since saving reads the chosen answer's id.
                If Respuesta.SelectedIndex < 0 And Respuesta.Items.Count > 0 Then Respuesta.SelectedIndex = 0
            Next
        Next
    End Sub

    ''' <summary>
    ''' The operator between two comparisons of a base range: AND or OR (0, 1) shows the next
    ''' comparison, "Ninguno" (2) ends the range there. The operator after it goes back to
    ''' "Ninguno", so the comparisons further on are hidden by its own handler.
    ''' </summary>
    Private Sub _cboOpLogico_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        _cboOpLogico1_0.SelectedIndexChanged, _cboOpLogico1_1.SelectedIndexChanged, _
        _cboOpLogico1_2.SelectedIndexChanged, _cboOpLogico1_3.SelectedIndexChanged, _
        _cboOpLogico1_4.SelectedIndexChanged, _cboOpLogico1_5.SelectedIndexChanged, _
        _cboOpLogico2_0.SelectedIndexChanged, _cboOpLogico2_1.SelectedIndexChanged, _
        _cboOpLogico2_2.SelectedIndexChanged, _cboOpLogico2_3.SelectedIndexChanged, _
        _cboOpLogico2_4.SelectedIndexChanged, _cboOpLogico2_5.SelectedIndexChanged, _
        _cboOpLogico3_0.SelectedIndexChanged
        If Sw = 0 Then Exit Sub
        ' "_cboOpLogico2_4": operator 2 of range 4, in front of comparison 3.
        Dim k As Integer = CInt(Mid(sender.Name, 13, 1)) + 1
        Dim Sufijo As String = Mid(sender.Name, 14)
        Dim Sigue As Boolean = sender.SelectedIndex <> 2

        Controles("_cboOpComparacion" & k & Sufijo).Visible = Sigue
        Controles("_lblCodigo" & k & Sufijo).Visible = Sigue
        If k < 4 Then
            Controles("_cboOpLogico" & k & Sufijo).Visible = Sigue
            Controles("_cboOpLogico" & k & Sufijo).SelectedIndex = 2
        End If
        Cambia_Combo_TipoRango(cboTipoRango.SelectedIndex, Nothing)
    End Sub

    ''' <summary>
    ''' A range is in use while its box is ticked: only then its comparisons show.
    ''' </summary>
    Private Sub _chkEstadoUsar_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _chkEstadoUsar_0.CheckedChanged
        _fraUsar_0.Visible = _chkEstadoUsar_0.Checked
    End Sub
    Private Sub _chkEstadoUsar_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _chkEstadoUsar_1.CheckedChanged
        _fraUsar_1.Visible = _chkEstadoUsar_1.Checked
    End Sub
    Private Sub _chkEstadoUsar_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _chkEstadoUsar_2.CheckedChanged
        _fraUsar_2.Visible = _chkEstadoUsar_2.Checked
    End Sub
    Private Sub _chkEstadoUsar_3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _chkEstadoUsar_3.CheckedChanged
        _fraUsar_3.Visible = _chkEstadoUsar_3.Checked
    End Sub
    Private Sub _chkEstadoUsar_4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _chkEstadoUsar_4.CheckedChanged
        _fraUsar_4.Visible = _chkEstadoUsar_4.Checked
    End Sub
    Private Sub _chkEstadoUsar_5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _chkEstadoUsar_5.CheckedChanged
        _fraUsar_5.Visible = _chkEstadoUsar_5.Checked
    End Sub
    Private Sub _chkEstadoUsarID_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _chkEstadoUsarID_0.CheckedChanged
        _fraUsarID_0.Visible = _chkEstadoUsarID_0.Checked
    End Sub
    Private Sub _chkEstadoUsarID_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _chkEstadoUsarID_1.CheckedChanged
        _fraUsarID_1.Visible = _chkEstadoUsarID_1.Checked
    End Sub
    Private Sub _chkEstadoUsarID_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _chkEstadoUsarID_2.CheckedChanged
        _fraUsarID_2.Visible = _chkEstadoUsarID_2.Checked
    End Sub
    Private Sub _chkEstadoUsarID_3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _chkEstadoUsarID_3.CheckedChanged
        _fraUsarID_3.Visible = _chkEstadoUsarID_3.Checked
    End Sub
    Private Sub _chkEstadoUsarID_4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _chkEstadoUsarID_4.CheckedChanged
        _fraUsarID_4.Visible = _chkEstadoUsarID_4.Checked
    End Sub
    Private Sub _chkEstadoUsarID_5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _chkEstadoUsarID_5.CheckedChanged
        _fraUsarID_5.Visible = _chkEstadoUsarID_5.Checked
    End Sub

    ''' <summary>
    ''' Checks the base indicator before it is saved: code, description, at least two ranges in
    ''' use, the values of their comparisons for a range of values, and a code that no other
    ''' indicator of the template has. Only the first failure is reported.
    ''' </summary>
    Function Valida_Indicador_Base() As Boolean
        Dim r, k, Chequeados As Integer
        Dim Valor As TextBox
        Dim Mensajes() As String = {BuscaIdioma(347, "Debe ingresar una Valor para el Rango"), BuscaIdioma(340, "Debe ingresar un segundo Valor para el Rango"), BuscaIdioma(341, "Debe ingresar un tercer Valor para el Rango"), BuscaIdioma(336, "Debe ingresar un cuarto Valor para el Rango")}
        Dim Colores() As String = {BuscaIdioma(508, "Rojo"), BuscaIdioma(508, "Rojo"), BuscaIdioma(298, "Amarillo"), BuscaIdioma(298, "Amarillo"), BuscaIdioma(562, "Verde"), BuscaIdioma(562, "Verde")}

        Valida_Indicador_Base = False
        If Trim(_txtIBase_0.Text) = "" Then
            MsgBox(BuscaIdioma(327, "Debe completar el campo Codigo"), MsgBoxStyle.Information, "Alerta Temprana ")
            _txtIBase_0.Focus()
            Exit Function
        ElseIf Trim(_txtIBase_1.Text) = "" Then
            MsgBox(BuscaIdioma(330, "Debe completar el campo Descripción"), MsgBoxStyle.Information, "Alerta Temprana ")
            _txtIBase_1.Focus()
            Exit Function
        End If

        For r = 0 To 5
            If Controles("_chkEstadoUsar_" & r).CheckState = CheckState.Checked Then Chequeados += 1
        Next
        If Chequeados <= 1 Then
            MsgBox(BuscaIdioma(332, "Debe Ingresar a lo menos 2 Rangos de Clasificación"), MsgBoxStyle.Information, "Alerta Temprana ")
            Exit Function
        End If

        ' For a range of values, each comparison in use needs its value.
        If cboTipoRango.SelectedIndex = 0 Then
            For r = 0 To 5
                If Controles("_chkEstadoUsar_" & r).CheckState = CheckState.Checked Then
                    For k = 1 To 4
                        Valor = Controles("_txtValor" & k & "_" & r)
                        If (k = 1 OrElse Controles("_cboOpLogico" & (k - 1) & "_" & r).SelectedIndex <> 2) AndAlso Trim(Valor.Text) = "" Then
                            MsgBox(Mensajes(k - 1) & " " & Colores(r), MsgBoxStyle.Information, "Alerta Temprana ")
                            Valor.Focus()
                            Exit Function
                        End If
                    Next
                End If
            Next
        End If

        ' Keeping the current indicator's own code passes.
        If CapaNegocio.ListarCN.Indicadores(GId_Plantilla, GId_Pais, Trim(_txtIBase_0.Text)).Count = 1 And objMember.Id_Indicador <> Trim(_txtIBase_0.Text) Then
            MsgBox(BuscaIdioma(273, "El Codigo del Indicador ya existe"), MsgBoxStyle.Critical, "Alerta Temprana ")
            Exit Function
        End If
        Valida_Indicador_Base = True
    End Function
#End Region
End Class
