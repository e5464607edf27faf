' Fills the answer and variable drop-down grids of an indicator administration form and reacts to
' clicks on its tree. Both fill routines first clear their 24 combo boxes, then fetch a 1-based
' Collection from ListarCN keyed by GId_Plantilla and GId_Pais, and add every fetched entry to
' every combo of the grid, so all combos in one grid end up with identical lists. Answer combos
' also get each answer's Id_Respuesta stored as item data, while variable combos hold only the
' variable id as their visible text. A tree node click resets the two order combos and hands the
' node's Tag to Muestra_Registro_Arbol.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports System.Windows.Forms
Imports System.Drawing
Imports CapaNegocio
Imports ObjetosBD

Partial Public Class AdmIndicadores
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The 24 answer combos form a four-by-six grid, and all of them receive the same list. A
    ''' caller reads the selected answer's id back from the item data at the selected index, not
    ''' from the text.
    ''' </summary>
    Sub Llena_Combo_Respuestas()
        Dim DicctRespuestas As Collection
        Dim I As Integer
        Dim RespuestaX As RespuestaOBD

        ' Clearing first is required: each Add below must land at index I - 1 for SetItemData to
        ' tag the right entry. Without the clear, a refill would append after the old items, and
        ' the ids would be written onto stale entries.
        _cboRespuesta1_0.Items.Clear()
        _cboRespuesta1_1.Items.Clear()
        _cboRespuesta1_2.Items.Clear()
        _cboRespuesta1_3.Items.Clear()
        _cboRespuesta1_4.Items.Clear()
        _cboRespuesta1_5.Items.Clear()
        _cboRespuesta2_0.Items.Clear()
        _cboRespuesta2_1.Items.Clear()
        _cboRespuesta2_2.Items.Clear()
        _cboRespuesta2_3.Items.Clear()
        _cboRespuesta2_4.Items.Clear()
        _cboRespuesta2_5.Items.Clear()
        _cboRespuesta3_0.Items.Clear()
        _cboRespuesta3_1.Items.Clear()
        _cboRespuesta3_2.Items.Clear()
        _cboRespuesta3_3.Items.Clear()
        _cboRespuesta3_4.Items.Clear()
        _cboRespuesta3_5.Items.Clear()
        _cboRespuesta4_0.Items.Clear()
        _cboRespuesta4_1.Items.Clear()
        _cboRespuesta4_2.Items.Clear()
        _cboRespuesta4_3.Items.Clear()
        _cboRespuesta4_4.Items.Clear()
        _cboRespuesta4_5.Items.Clear()

        ' The loop starts at 1 because a VB Collection is 1-based. If the collection is empty, the
        ' loop body never runs and every answer combo stays empty.
        DicctRespuestas = ListarCN.Respuestas(GId_Plantilla, GId_Pais)
        For I = 1 To DicctRespuestas.Count
            'UPGRADE_WARNING: No se puede resolver el objeto predeterminado de coleccionesDicctRespuestas.Item(i). Haga clic para obtener más información.
            RespuestaX = DicctRespuestas.Item(I)
            _cboRespuesta1_0.Items.Add(RespuestaX.Descripcion)
            ' Combo indices are zero-based while the collection is 1-based, hence I - 1. For
            ' example, the third answer (I = 3) is added as the third item at index 2, and its
            ' Id_Respuesta is stored at index 2. Each SetItemData call must stay directly after
            ' its own Add so the index exists when it is written.
            Call VB6.SetItemData(_cboRespuesta1_0, I - 1, RespuestaX.Id_Respuesta)
            _cboRespuesta1_1.Items.Add(RespuestaX.Descripcion)
            Call VB6.SetItemData(_cboRespuesta1_1, I - 1, RespuestaX.Id_Respuesta)
            _cboRespuesta1_2.Items.Add(RespuestaX.Descripcion)
            Call VB6.SetItemData(_cboRespuesta1_2, I - 1, RespuestaX.Id_Respuesta)
            _cboRespuesta1_3.Items.Add(RespuestaX.Descripcion)
            Call VB6.SetItemData(_cboRespuesta1_3, I - 1, RespuestaX.Id_Respuesta)
            _cboRespuesta1_4.Items.Add(RespuestaX.Descripcion)
            Call VB6.SetItemData(_cboRespuesta1_4, I - 1, RespuestaX.Id_Respuesta)
            _cboRespuesta1_5.Items.Add(RespuestaX.Descripcion)
            Call VB6.SetItemData(_cboRespuesta1_5, I - 1, RespuestaX.Id_Respuesta)
            _cboRespuesta2_0.Items.Add(RespuestaX.Descripcion)
            Call VB6.SetItemData(_cboRespuesta2_0, I - 1, RespuestaX.Id_Respuesta)
            _cboRespuesta2_1.Items.Add(RespuestaX.Descripcion)
            Call VB6.SetItemData(_cboRespuesta2_1, I - 1, RespuestaX.Id_Respuesta)
            _cboRespuesta2_2.Items.Add(RespuestaX.Descripcion)
            Call VB6.SetItemData(_cboRespuesta2_2, I - 1, RespuestaX.Id_Respuesta)
            _cboRespuesta2_3.Items.Add(RespuestaX.Descripcion)
            Call VB6.SetItemData(_cboRespuesta2_3, I - 1, RespuestaX.Id_Respuesta)
            _cboRespuesta2_4.Items.Add(RespuestaX.Descripcion)
            Call VB6.SetItemData(_cboRespuesta2_4, I - 1, RespuestaX.Id_Respuesta)
            _cboRespuesta2_5.Items.Add(RespuestaX.Descripcion)
            Call VB6.SetItemData(_cboRespuesta2_5, I - 1, RespuestaX.Id_Respuesta)
            _cboRespuesta3_0.Items.Add(RespuestaX.Descripcion)
            Call VB6.SetItemData(_cboRespuesta3_0, I - 1, RespuestaX.Id_Respuesta)
            _cboRespuesta3_1.Items.Add(RespuestaX.Descripcion)
            Call VB6.SetItemData(_cboRespuesta3_1, I - 1, RespuestaX.Id_Respuesta)
            _cboRespuesta3_2.Items.Add(RespuestaX.Descripcion)
            Call VB6.SetItemData(_cboRespuesta3_2, I - 1, RespuestaX.Id_Respuesta)
            _cboRespuesta3_3.Items.Add(RespuestaX.Descripcion)
            Call VB6.SetItemData(_cboRespuesta3_3, I - 1, RespuestaX.Id_Respuesta)
            _cboRespuesta3_4.Items.Add(RespuestaX.Descripcion)
            Call VB6.SetItemData(_cboRespuesta3_4, I - 1, RespuestaX.Id_Respuesta)
            _cboRespuesta3_5.Items.Add(RespuestaX.Descripcion)
            Call VB6.SetItemData(_cboRespuesta3_5, I - 1, RespuestaX.Id_Respuesta)
            _cboRespuesta4_0.Items.Add(RespuestaX.Descripcion)
            Call VB6.SetItemData(_cboRespuesta4_0, I - 1, RespuestaX.Id_Respuesta)
            _cboRespuesta4_1.Items.Add(RespuestaX.Descripcion)
            Call VB6.SetItemData(_cboRespuesta4_1, I - 1, RespuestaX.Id_Respuesta)
            _cboRespuesta4_2.Items.Add(RespuestaX.Descripcion)
            Call VB6.SetItemData(_cboRespuesta4_2, I - 1, RespuestaX.Id_Respuesta)
            _cboRespuesta4_3.Items.Add(RespuestaX.Descripcion)
            Call VB6.SetItemData(_cboRespuesta4_3, I - 1, RespuestaX.Id_Respuesta)
            _cboRespuesta4_4.Items.Add(RespuestaX.Descripcion)
            Call VB6.SetItemData(_cboRespuesta4_4, I - 1, RespuestaX.Id_Respuesta)
            _cboRespuesta4_5.Items.Add(RespuestaX.Descripcion)
            Call VB6.SetItemData(_cboRespuesta4_5, I - 1, RespuestaX.Id_Respuesta)
        Next
    End Sub

    ''' <summary>
    ''' Unlike the answer combos, these get no item data. The Id_Variable value itself is the item,
    ''' so the selected text is the id.
    ''' </summary>
    Sub Llena_Combo_Variables()
        Dim DicctVariables As Collection
        Dim I As Integer
        Dim VariableX As VariableOBD

        ' All 24 variable combos are emptied so that repeated calls replace the lists rather than
        ' append duplicates.
        _cboVariable1_0.Items.Clear()
        _cboVariable1_1.Items.Clear()
        _cboVariable1_2.Items.Clear()
        _cboVariable1_3.Items.Clear()
        _cboVariable1_4.Items.Clear()
        _cboVariable1_5.Items.Clear()
        _cboVariable2_0.Items.Clear()
        _cboVariable2_1.Items.Clear()
        _cboVariable2_2.Items.Clear()
        _cboVariable2_3.Items.Clear()
        _cboVariable2_4.Items.Clear()
        _cboVariable2_5.Items.Clear()
        _cboVariable3_0.Items.Clear()
        _cboVariable3_1.Items.Clear()
        _cboVariable3_2.Items.Clear()
        _cboVariable3_3.Items.Clear()
        _cboVariable3_4.Items.Clear()
        _cboVariable3_5.Items.Clear()
        _cboVariable4_0.Items.Clear()
        _cboVariable4_1.Items.Clear()
        _cboVariable4_2.Items.Clear()
        _cboVariable4_3.Items.Clear()
        _cboVariable4_4.Items.Clear()
        _cboVariable4_5.Items.Clear()

        ' The variables come from a different ListarCN call than the answers but are filtered by
        ' the same two globals. If the collection is empty, every variable combo is left empty.
        DicctVariables = ListarCN.Listar_Variables_Indicador_Base(GId_Plantilla, GId_Pais)
        For I = 1 To DicctVariables.Count
            'UPGRADE_WARNING: No se puede resolver el objeto predeterminado de coleccionesDicctVariables.Item(i). Haga clic para obtener más información.
            VariableX = DicctVariables.Item(I)
            ' The same Id_Variable goes into all six columns of all four rows, so each combo
            ' offers the full variable list.
            _cboVariable1_0.Items.Add(VariableX.Id_Variable) 'anualvarios
            _cboVariable1_1.Items.Add(VariableX.Id_Variable) 'semestralvarios
            _cboVariable1_2.Items.Add(VariableX.Id_Variable) 'trimestralvarios
            _cboVariable1_3.Items.Add(VariableX.Id_Variable) 'bimestralvarios
            _cboVariable1_4.Items.Add(VariableX.Id_Variable) 'mensualVarios
            _cboVariable1_5.Items.Add(VariableX.Id_Variable) 'quincenalvarios
            _cboVariable2_0.Items.Add(VariableX.Id_Variable) 'anualvarios
            _cboVariable2_1.Items.Add(VariableX.Id_Variable) 'semestralvarios
            _cboVariable2_2.Items.Add(VariableX.Id_Variable) 'trimestralvarios
            _cboVariable2_3.Items.Add(VariableX.Id_Variable) 'bimestralvarios
            _cboVariable2_4.Items.Add(VariableX.Id_Variable) 'mensualVarios
            _cboVariable2_5.Items.Add(VariableX.Id_Variable) 'quincenalvarios
            _cboVariable3_0.Items.Add(VariableX.Id_Variable) 'anualvarios
            _cboVariable3_1.Items.Add(VariableX.Id_Variable) 'semestralvarios
            _cboVariable3_2.Items.Add(VariableX.Id_Variable) 'trimestralvarios
            _cboVariable3_3.Items.Add(VariableX.Id_Variable) 'bimestralvarios
            _cboVariable3_4.Items.Add(VariableX.Id_Variable) 'mensualVarios
            _cboVariable3_5.Items.Add(VariableX.Id_Variable) 'quincenalvarios
            _cboVariable4_0.Items.Add(VariableX.Id_Variable) 'anualvarios
            _cboVariable4_1.Items.Add(VariableX.Id_Variable) 'semestralvarios
            _cboVariable4_2.Items.Add(VariableX.Id_Variable) 'trimestralvarios
            _cboVariable4_3.Items.Add(VariableX.Id_Variable) 'bimestralvarios
            _cboVariable4_4.Items.Add(VariableX.Id_Variable) 'mensualVarios
            _cboVariable4_5.Items.Add(VariableX.Id_Variable) 'quincenalvarios
        Next
    End Sub

#Region "Declaraciones de controles"


    Private Sub Arbol_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Arbol.Enter

    End Sub
#End Region

    ''' <summary>
    ''' NodeMouseClick fires only on mouse clicks, so selecting a node with the keyboard does not
    ''' run this handler.
    ''' </summary>
    Private Sub Arbol_NodeClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles Arbol.NodeMouseClick
        Dim Node As System.Windows.Forms.TreeNode = eventArgs.Node

        ' Both order combos are emptied before the record is shown, so Muestra_Registro_Arbol
        ' starts from empty lists instead of adding to the previous node's entries.
        CmbOrdenBase.Items.Clear()
        CmbOrdenDerivado.Items.Clear()

        ' Both combos are re-enabled on every click, whatever state they were left in before the
        ' call below runs.
        CmbOrdenBase.Enabled = True
        CmbOrdenDerivado.Enabled = True
        ' The node's Tag is converted to a string because Tag is typed as Object. That string is
        ' the only data from the clicked node that is passed on.
        Call Muestra_Registro_Arbol(CStr(Node.Tag))

    End Sub
End Class
