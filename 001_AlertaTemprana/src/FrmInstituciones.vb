''' <summary>
''' Shows the institutions in a tree and returns the user's choice to the caller through the shared
''' gstrCodigo_Seleccionado and gstrTexto_Seleccionado values. Load picks the mode from
''' Tipo_Listado: 1 builds a checkbox tree, and any other value builds a plain tree for picking one
''' node. In plain mode a node click stores that node's Tag and Text. In checkbox mode Aceptar walks
''' the tree and writes the Tags of checked nodes as a comma-separated list. Closing without Aceptar
''' clears both shared values, because only Aceptar sets Confirmado.
''' </summary>
Public Class FrmInstituciones
    ''' <summary>
    ''' Set by the caller before the form loads; 1 selects checkbox mode, and Load resets it to 0
    ''' after reading it.
    ''' </summary>
    Public Tipo_Listado As Short
    ''' <summary>
    ''' User id passed to the institution list only in checkbox mode; plain mode uses GId_Usuario
    ''' instead.
    ''' </summary>
    Public AuxId_Usuario As Short
    ''' <summary>
    ''' Mode kept after Load resets Tipo_Listado, read by BtAceptar_Click.
    ''' </summary>
    Private Aux_Tipo_Listado As Short
    Dim AuxInstituciones As String
    ''' <summary>
    ''' Only Aceptar sets this to True, so FormClosing keeps the selection only in that case.
    ''' </summary>
    Private Confirmado As Boolean

    Private Sub BtSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtSalir.Click
        gstrCodigo_Seleccionado = ""
        gstrTexto_Seleccionado = ""
        Me.Close()
    End Sub

    Private Sub FrmInstituciones_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If Not Confirmado Then
            gstrCodigo_Seleccionado = ""
            gstrTexto_Seleccionado = ""
        End If
    End Sub

    ''' <summary>
    ''' For example, checked nodes tagged 5 and 9 produce "5,9,", which keeps the trailing comma.
    ''' </summary>
    Private Sub Recorre_Arbol()
        AuxInstituciones = ""
        RecorrerTreeView(Arbol.Nodes)

        gstrCodigo_Seleccionado = AuxInstituciones

    End Sub


    Private Sub RecorrerTreeView(ByRef Nodos As TreeNodeCollection)
        Dim nodo As TreeNode
        For Each nodo In Nodos
            ' A checked node is added whether it is a leaf or a parent, and parents are always
            ' searched further, so the list comes out in depth-first order whatever the parent's
            ' own state.
            If nodo.Nodes.Count = 0 Then
                If nodo.Checked Then
                    AuxInstituciones = AuxInstituciones & nodo.Tag & ","
                End If
            Else
                If nodo.Checked Then
                    AuxInstituciones = AuxInstituciones & nodo.Tag & ","
                End If
                RecorrerTreeView(nodo.Nodes)
            End If
        Next
    End Sub

    ''' <summary>
    ''' In checkbox mode this still fires, so after Aceptar the text value holds the last clicked
    ''' node while the code value holds the checked list.
    ''' </summary>
    Private Sub Arbol_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles Arbol.NodeMouseClick
        Dim pNode As Windows.Forms.TreeNode

        pNode = e.Node
        gstrCodigo_Seleccionado = CType(pNode.Tag, String)
        gstrTexto_Seleccionado = pNode.Text

    End Sub

    Private Sub FrmInstituciones_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BtAceptar.Image = My.Resources.Resource1.aceptar
        BtSalir.Image = My.Resources.Resource1.Salir

        Me.Text = BuscaIdioma(195, Me.Text)
        txtTitulo.Text = BuscaIdioma(224, txtTitulo.Text)
        ToolTip1.SetToolTip(BtAceptar, BuscaIdioma(185, "Aceptar"))
        ToolTip1.SetToolTip(BtSalir, BuscaIdioma(67, "Salir"))
        Confirmado = False
        gstrCodigo_Seleccionado = ""
        gstrTexto_Seleccionado = ""

        If Tipo_Listado = 1 Then
            Tipo_Listado = 0
            Aux_Tipo_Listado = 1
            Call Llena_Arbol_Restricciones()
        Else
            Aux_Tipo_Listado = 0
            Call Llena_Arbol()
        End If

    End Sub

    ''' <summary>
    ''' Builds the hierarchy purely from row order: each row's type is compared with the previous
    ''' row's type. Rows typed 1,2,3,3,2 give N1 at the root, N2 under N1, N3 and N4 under N2, and
    ''' N5 back under N1.
    ''' </summary>
    Private Sub Llena_Arbol_Restricciones()
        Arbol.Nodes.Clear()
        Arbol.CheckBoxes = True

        Dim ColInstituciones As Collection
        ColInstituciones = CapaNegocio.ListarCN.Intituciones(AuxId_Usuario, GId_Pais, 1)

        Dim j As String
        Dim el_nodo_padre_nivel_2 As String
        Dim el_nodo_padre_nivel_1 As String
        Dim i As Integer
        Dim ActualNodo As String
        Dim La_institucion As ObjetosBD.InstitucionOBD
        Dim Auxl_Institucion As Short = 1

        ' Holds the previous row's index, so "N" & ActualNodo is the previous node's key; on the
        ' first row "N0" matches no node.
        ActualNodo = 0

        el_nodo_padre_nivel_2 = ""
        el_nodo_padre_nivel_1 = ""

        For i = 1 To ColInstituciones.Count
            La_institucion = ColInstituciones(i)

            ' Keeps the window responsive while a long list is loaded.
            Application.DoEvents()

            ' Crea llaves para el nodo que ya trae de la BD
            j = "N" & i

            If La_institucion.Id_Tipo_Institucion > Auxl_Institucion And La_institucion.Id_Tipo_Institucion = 2 Then
                ' A rise to type 2 makes the previous node, the type 1 row, both the remembered
                ' top parent and the current parent.
                el_nodo_padre_nivel_2 = "N" & ActualNodo
                el_nodo_padre_nivel_1 = el_nodo_padre_nivel_2
            End If

            If La_institucion.Id_Tipo_Institucion > Auxl_Institucion And La_institucion.Id_Tipo_Institucion = 3 Then
                el_nodo_padre_nivel_1 = "N" & ActualNodo
            End If

            ' A drop from type 3 back to type 2 returns to the remembered top-level parent.
            If La_institucion.Id_Tipo_Institucion < Auxl_Institucion And La_institucion.Id_Tipo_Institucion = 2 Then
                el_nodo_padre_nivel_1 = el_nodo_padre_nivel_2
            End If

            'Si el tipo es 1 agrega el nodo padre al arbol
            '  (Para el caso cuando se carga el nodo de la jerarquia mas alta)
            If La_institucion.Id_Tipo_Institucion = 1 Then
                Arbol.Nodes.Add(j, La_institucion.Descripcion).Tag = La_institucion.Id_Institucion
                el_nodo_padre_nivel_2 = j
            Else
                Dim Padres() As TreeNode = Nothing
                If el_nodo_padre_nivel_1 <> "" Then Padres = Arbol.Nodes.Find(el_nodo_padre_nivel_1, True)
                ' An empty parent key or one not found in the tree puts the node at the root.
                If Padres Is Nothing OrElse Padres.Length = 0 Then
                    Arbol.Nodes.Add(j, La_institucion.Descripcion).Tag = La_institucion.Id_Institucion
                Else
                    '   Agrega Nodos
                    Padres(0).Nodes.Add(j, La_institucion.Descripcion).Tag = La_institucion.Id_Institucion
                End If
            End If

            ' Permitido = 1 pre-checks the node, found again by its key across the whole tree.
            If La_institucion.Permitido = 1 Then
                Dim AuxNodeChecked() As TreeNode
                AuxNodeChecked = Arbol.Nodes.Find(j, True)
                AuxNodeChecked(0).Checked = True
            End If

            Auxl_Institucion = La_institucion.Id_Tipo_Institucion
            ActualNodo = i
        Next
    End Sub

    Private Sub Llena_Arbol()
        ' Any error while building the hierarchy jumps to the flat list below.
        On Error GoTo ArmaArbolSinJerarquia
        Arbol.Nodes.Clear()
        Arbol.CheckBoxes = False

        Dim ColInstituciones As Collection

        Dim j As String
        Dim el_nodo_padre_nivel_2 As String
        Dim el_nodo_padre_nivel_1 As String
        Dim i As Integer
        Dim ActualNodo As String
        Dim La_institucion As ObjetosBD.InstitucionOBD

        ' Unlike checkbox mode, this uses the global user id and flag 0.
        ColInstituciones = CapaNegocio.ListarCN.Intituciones(GId_Usuario, GId_Pais, 0)

        Dim Auxl_Institucion As Short = 1

        ActualNodo = 0

        el_nodo_padre_nivel_2 = ""
        el_nodo_padre_nivel_1 = ""

        For i = 1 To ColInstituciones.Count
            La_institucion = ColInstituciones(i)

            Application.DoEvents()

            ' Crea llaves para el nodo que ya trae de la BD
            j = "N" & i

            If La_institucion.Id_Tipo_Institucion > Auxl_Institucion And La_institucion.Id_Tipo_Institucion = 2 Then
                el_nodo_padre_nivel_2 = "N" & ActualNodo
                el_nodo_padre_nivel_1 = el_nodo_padre_nivel_2
            End If

            If La_institucion.Id_Tipo_Institucion > Auxl_Institucion And La_institucion.Id_Tipo_Institucion = 3 Then
                el_nodo_padre_nivel_1 = "N" & ActualNodo
            End If

            If La_institucion.Id_Tipo_Institucion < Auxl_Institucion And La_institucion.Id_Tipo_Institucion = 2 Then
                el_nodo_padre_nivel_1 = el_nodo_padre_nivel_2
            End If

            'Si el tipo es 1 agrega el nodo padre al arbol
            '  (Para el caso cuando se carga el nodo de la jerarquia mas alta)
            If La_institucion.Id_Tipo_Institucion = 1 Then
                Arbol.Nodes.Add(j, La_institucion.Descripcion).Tag = La_institucion.Id_Institucion
                el_nodo_padre_nivel_2 = j
            Else
                If el_nodo_padre_nivel_1 = "N" Then
                    Arbol.Nodes.Add(j, La_institucion.Descripcion).Tag = La_institucion.Id_Institucion
                Else
                    '   Agrega Nodos
                    Arbol.Nodes.Find(el_nodo_padre_nivel_1, True)(0).Nodes.Add(j, La_institucion.Descripcion).Tag = La_institucion.Id_Institucion
                End If
            End If

            Auxl_Institucion = La_institucion.Id_Tipo_Institucion
            ActualNodo = i
        Next

        Exit Sub
' Discards the partial tree, fetches the list again and hangs every institution under one
' "Instituciones" root. That root has no Tag, so clicking it leaves the code empty and Aceptar
' then asks for a selection.
ArmaArbolSinJerarquia:
        Arbol.Nodes.Clear()
        ColInstituciones = CapaNegocio.ListarCN.Intituciones(GId_Usuario, GId_Pais, 0)
        Arbol.Nodes.Add("Instituciones", BuscaIdioma(195, "Instituciones"))

        For i = 1 To ColInstituciones.Count
            Application.DoEvents()

            La_institucion = ColInstituciones(i)
            Arbol.Nodes.Find("Instituciones", True)(0).Nodes.Add(La_institucion.Descripcion).Tag = La_institucion.Id_Institucion
        Next
        Arbol.Nodes(0).Expand()


    End Sub

    Private Sub BtAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtAceptar.Click

        ' Checkbox mode accepts even when nothing is checked; plain mode requires a clicked node.
        If Aux_Tipo_Listado = 1 Then
            Call Recorre_Arbol()
        ElseIf gstrCodigo_Seleccionado = "" Then
            MsgBox(BuscaIdioma(368, "Debe Seleccionar una Institución"), MsgBoxStyle.Information, "Alerta Temprana ")
            Exit Sub
        End If

        ' Set before Close so FormClosing does not clear the selection.
        Confirmado = True
        Me.Close()
    End Sub

End Class
