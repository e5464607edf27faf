' Modal picker that fills the tree Arbol with the indicators, accounts, variables or temporary
' variables of one template and country, and returns the chosen item through the globals
' gstrCodigo_Seleccionado and gstrTexto_Seleccionado. Load clears both globals and picks one
' loader from AuxTipoListado. A click on a child node writes the node's key and description into
' the globals. Aceptar closes only when a code is present and marks the choice as confirmed. On
' every other way of closing, FormClosing clears the globals again.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports CapaNegocio
Public Class FrmSeleccionDatos
    Inherits System.Windows.Forms.Form

    Public AuxTipoListado As Integer
    Public PId_Plantilla As Integer
    ''' <summary>
    ''' Set to True only by Aceptar. FormClosing checks it to decide whether the selection survives
    ''' the close.
    ''' </summary>
    Private Confirmado As Boolean
    Private Sub FrmSeleccionDatos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BtAceptar.Image = My.Resources.Resource1.aceptar
        BtSalir.Image = My.Resources.Resource1.Salir
        ToolTip1.SetToolTip(BtAceptar, Idioma.BuscaIdioma(185, "Aceptar"))
        ToolTip1.SetToolTip(BtSalir, Idioma.BuscaIdioma(67, "Salir"))
        ' Callers read the globals however the dialog closes, so each opening starts with none.
        Confirmado = False
        gstrCodigo_Seleccionado = ""
        gstrTexto_Seleccionado = ""
        ' AuxTipoListado and PId_Plantilla must be set before the form is shown: 1 loads
        ' indicators, 2 accounts, 3 variables, 4 temporary variables of that template. Any other
        ' value leaves the tree empty.
        Select Case AuxTipoListado
            Case 1
                Carga_Indicadores()
            Case 2
                Carga_Cuentas()
            Case 3
                Carga_Variables()
            Case 4
                Cargar_VarTemp()
        End Select
    End Sub
    ''' <summary>
    ''' Builds one root, tagged "0". Under it, each indicator becomes a child whose key is its
    ''' Id_Indicador, whose text is "id - description" and whose Tag holds the description, the
    ''' values the click handler later returns.
    ''' </summary>
    Private Sub Carga_Indicadores()

        Arbol.Nodes.Clear()
        Arbol.Nodes.Add("Indicadores", Idioma.BuscaIdioma(0, "Indicadores")).Tag = "0"
        Dim oIndicador As ObjetosBD.IndicadorOBD
        For Each oIndicador In ListarCN.Indicadores(PId_Plantilla, GId_Pais, "")
            Arbol.Nodes(0).Nodes.Add(oIndicador.Id_Indicador, oIndicador.Id_Indicador & " - " & oIndicador.Descripcion).Tag = oIndicador.Descripcion
        Next
        Arbol.Nodes(0).Expand()
    End Sub
    ''' <summary>
    ''' Each time Tipo_Cuenta differs from the previous account's, a new root is created, so
    ''' accounts are grouped only when the collection delivers each type consecutively. For example,
    ''' types A, A, B give root A with two children and root B with one.
    ''' </summary>
    Private Sub Carga_Cuentas()

        Arbol.Nodes.Clear()
        Dim colCuentas As Collection
        colCuentas = ListarCN.Cuentas(PId_Plantilla, GId_Pais)
        Dim ocuenta As ObjetosBD.CuentaOBD
        Dim strTIPOCUENTA As String = ""
        ' The VB Collection is 1-based, so the loop runs from 1 to Count, and an empty collection
        ' leaves the tree with no nodes at all.
        For i As Integer = 1 To colCuentas.Count
            ocuenta = colCuentas.Item(i)

            If ocuenta.Tipo_Cuenta <> strTIPOCUENTA Then
                Arbol.Nodes.Add(ocuenta.Tipo_Cuenta, ocuenta.Tipo_Cuenta).Tag = "0"
                ' Find searches the whole tree by key and takes the first match, which is the root
                ' just added for this type.
                Arbol.Nodes.Find(ocuenta.Tipo_Cuenta, True)(0).Nodes.Add(ocuenta.Id_Cuenta, ocuenta.Id_Cuenta & " - " & ocuenta.Descripcion).Tag = ocuenta.Descripcion
                strTIPOCUENTA = ocuenta.Tipo_Cuenta
            Else
                Arbol.Nodes.Find(ocuenta.Tipo_Cuenta, True)(0).Nodes.Add(ocuenta.Id_Cuenta, ocuenta.Id_Cuenta & " - " & ocuenta.Descripcion).Tag = ocuenta.Descripcion
            End If
        Next

    End Sub
    ''' <summary>
    ''' Unlike the other loaders, this root gets no Tag. Children are keyed by Id_Variable.
    ''' </summary>
    Private Sub Carga_Variables()

        Arbol.Nodes.Clear()
        Arbol.Nodes.Add("Variables", Idioma.BuscaIdioma(121, "Variables"))
        Dim colVariable As Collection
        colVariable = ListarCN.Variables(PId_Plantilla, GId_Pais)
        Dim ovariable As ObjetosBD.VariableOBD
        For i As Integer = 1 To colVariable.Count
            ovariable = colVariable.Item(i)
            Arbol.Nodes.Find("Variables", True)(0).Nodes.Add(ovariable.Id_Variable, ovariable.Id_Variable & " - " & ovariable.Descripcion).Tag = ovariable.Descripcion

        Next
        ' Calls the click handler with the root as the node. Because the root has no parent, this
        ' clears both globals, so nothing starts out selected.
        Arbol_NodeClick(Arbol, New System.Windows.Forms.TreeNodeMouseClickEventArgs(Arbol.Nodes(0), System.Windows.Forms.MouseButtons.None, 0, 0, 0))
        Arbol.Nodes.Item(0).Expand()
    End Sub
    ''' <summary>
    ''' The root is created only for the first item, so an empty collection leaves no root. The
    ''' root's key is the translated label, and each later Find must look it up by that same
    ''' translated string.
    ''' </summary>
    Private Sub Cargar_VarTemp()

        Arbol.Nodes.Clear()
        Dim colVarTemp As Collection
        colVarTemp = ListarCN.VarTemp(PId_Plantilla, GId_Pais)
        Dim oVarTemp As ObjetosBD.VarTempOBD
        For i As Integer = 1 To colVarTemp.Count
            oVarTemp = colVarTemp.Item(i)
            If i = 1 Then
                Arbol.Nodes.Add(Idioma.BuscaIdioma(126, "Variables Temporales"), Idioma.BuscaIdioma(126, "Variables Temporales")).Tag = "0"
                Arbol.Nodes.Find(Idioma.BuscaIdioma(126, "Variables Temporales"), True)(0).Nodes.Add(oVarTemp.Id_VarTemp, oVarTemp.Id_VarTemp & " - " & oVarTemp.Descripcion).Tag = oVarTemp.Descripcion
            Else
                Arbol.Nodes.Find(Idioma.BuscaIdioma(126, "Variables Temporales"), True)(0).Nodes.Add(oVarTemp.Id_VarTemp, oVarTemp.Id_VarTemp & " - " & oVarTemp.Descripcion).Tag = oVarTemp.Descripcion
            End If
        Next

    End Sub
    ''' <summary>
    ''' Clears the selection before closing. FormClosing would also clear it, because Confirmado is
    ''' still False here.
    ''' </summary>
    Private Sub BtSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtSalir.Click
        gstrCodigo_Seleccionado = ""
        gstrTexto_Seleccionado = ""
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs on every close path, including the window's close box. Only a close started by Aceptar
    ''' keeps the selection.
    ''' </summary>
    Private Sub FrmSeleccionDatos_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If Not Confirmado Then
            gstrCodigo_Seleccionado = ""
            gstrTexto_Seleccionado = ""
        End If
    End Sub

    ''' <summary>
    ''' Handles clicks with any mouse button. The node's Name becomes the code and its Tag the text,
    ''' so root tags such as "0" are never returned.
    ''' </summary>
    Private Sub Arbol_NodeClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles Arbol.NodeMouseClick
        Dim arboInfo As System.Windows.Forms.TreeNode = eventArgs.Node
        'Solo se aceptan nodos hijos, nunca la raíz del arbol
        If arboInfo.Parent Is Nothing Then
            gstrCodigo_Seleccionado = ""
            gstrTexto_Seleccionado = ""
        Else
            gstrCodigo_Seleccionado = arboInfo.Name
            gstrTexto_Seleccionado = arboInfo.Tag
        End If
    End Sub

    ''' <summary>
    ''' A blank code, from no click or from a root click, shows a message and leaves the dialog
    ''' open.
    ''' </summary>
    Private Sub BtAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtAceptar.Click
        If Trim(gstrCodigo_Seleccionado) = "" Then
            MsgBox(Idioma.BuscaIdioma(352, "Debe seleccionar algun Item"), MsgBoxStyle.Information, "Alerta Temprana ")
        Else
            Confirmado = True
            Me.Close()
        End If
    End Sub
End Class
