' Windows form for maintaining the messages of the current country (Globales.GId_Pais): a grid
' lists them, the text boxes and combos edit one, and a tree of checkable nodes chooses the users
' or institutions it applies to. Load translates the captions, fills the type and state combos and
' then the grid, and only afterwards sets Sw so that type changes start rebuilding the tree.
' Clicking a grid row copies its hidden id, type and state into the controls and builds the tree
' for that type, while BtAgregar starts a blank record with the user tree. BtGrabar first flattens
' the checked nodes into the global gstrCodigo_Seleccionado, then inserts when txtCodigo is empty
' and updates otherwise. Save and delete both end with Limpia_Pantalla followed by Llena_Grilla.
Imports Microsoft.VisualBasic.Compatibility

Public Class AdmMensaje

    ''' <summary>
    ''' RecorrerTreeView fills this accumulator with each checked node's Tag followed by a comma;
    ''' Recorre_Arbol empties it before each walk, so values from an earlier save never carry over.
    ''' </summary>
    Dim AuxInstituciones As String
    Dim Sw As Integer

    Private Sub AdmMensaje_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        BtAgregar.Image = My.Resources.Resource1.Nuevo
        BtEditar.Image = My.Resources.Resource1.Editar
        BtEliminar.Image = My.Resources.Resource1.Borrar
        BtGrabar.Image = My.Resources.Resource1.Grabar
        BtSalir.Image = My.Resources.Resource1.Salir

        Me.Text = Idioma.BuscaIdioma(42, Me.Text)
        Me.Frame1.Text = Idioma.BuscaIdioma(110, Me.Frame1.Text)

        Me.Label1.Text = Idioma.BuscaIdioma(74, Me.Label1.Text)
        Me.Label4.Text = Idioma.BuscaIdioma(111, Me.Label4.Text)
        Me.Label3.Text = Idioma.BuscaIdioma(112, Me.Label3.Text)
        Me.Label2.Text = Idioma.BuscaIdioma(113, Me.Label2.Text)
        Me.Label5.Text = Idioma.BuscaIdioma(114, Me.Label5.Text)

        ToolTip1.SetToolTip(Me.BtAgregar, Idioma.BuscaIdioma(75, "Agregar"))
        ToolTip1.SetToolTip(Me.BtEditar, Idioma.BuscaIdioma(79, "Editar"))
        ToolTip1.SetToolTip(Me.BtGrabar, Idioma.BuscaIdioma(66, "Grabar"))
        ToolTip1.SetToolTip(Me.BtEliminar, Idioma.BuscaIdioma(55, "Eliminar"))
        ToolTip1.SetToolTip(Me.BtSalir, Idioma.BuscaIdioma(67, "Salir"))

        Validaciones.Valida_Menu_Administracion(BtAgregar)
        Validaciones.Valida_Menu_Administracion(BtEditar)
        Validaciones.Valida_Menu_Administracion(BtGrabar)
        Validaciones.Valida_Menu_Administracion(BtEliminar)

        ' Sw stays 0 while the combos are filled, so cmbTipo_SelectedIndexChanged doesn't build a
        ' tree during load; setting it to 1 afterwards turns that reload on.
        Sw = 0

        ' The editing controls start disabled; only BtAgregar, or BtEditar after a grid row has
        ' been chosen, enables them, and Limpia_Pantalla disables them again.
        Me.txtDescripcion.Enabled = False
        Me.txtTexto.Enabled = False
        Me.cmbTipo.Enabled = False
        Me.cmbEstado.Enabled = False

        Llena_Combos()

        Llena_Grilla()

        Sw = 1

    End Sub

    ''' <summary>
    ''' The order of cmbEstado matters: index 0 stands for Estado 1 and index 1 for Estado 0, and
    ''' both BtGrabar and Grilla_ClickEvent rely on that mapping.
    ''' </summary>
    Private Sub Llena_Combos()

        Dim Tipo_Mensaje As ObjetosBD.Tipo_MensajeOBD
        Dim Coleccion As Collection
        Dim i As Integer

        Me.cmbEstado.Items.Clear()
        Me.cmbTipo.Items.Clear()

        '--- Estado
        Me.cmbEstado.Items.Add(Idioma.BuscaIdioma(269, "Activo"))
        Me.cmbEstado.Items.Add(Idioma.BuscaIdioma(309, "Bloqueado"))

        '--- Roles
        Coleccion = CapaNegocio.ListarCN.Tipo_Mensaje

        ' The collection is 1-based and combo indexes are 0-based, hence i - 1: the third type (i
        ' = 3) lands at index 2 with its Id_Tipo_Mensaje as ItemData, and the rest of the form
        ' reads that id, never the visible text.
        For i = 1 To Coleccion.Count
            Tipo_Mensaje = Coleccion.Item(i)
            Me.cmbTipo.Items.Add(Tipo_Mensaje.Descripcion)
            VB6.SetItemData(Me.cmbTipo, (i - 1), Tipo_Mensaje.Id_Tipo_Mensaje)
        Next

        ' Selecting index 0 on cmbTipo raises SelectedIndexChanged, which does nothing here
        ' because Sw is still 0; this needs at least one message type, since an empty combo cannot
        ' take index 0.
        cmbEstado.SelectedIndex = 0
        cmbTipo.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch. Columns 0, 1, 4 and 6 have zero width; 1, 4 and 6 carry the
    ''' message id, type id and raw Estado that Grilla_ClickEvent reads back, and column 5 shows the
    ''' Activo/Bloqueado label.
    ''' </summary>
    Private Sub Llena_Grilla()

        Dim mensajes As ObjetosBD.MensajeOBD
        Dim Coleccion As Collection
        Dim i As Integer

        Me.Grilla.Clear()
        ' Rows = 2 gives the header plus one data row, and the loop adds a row after each message,
        ' so a blank row always stays at the end. With 3 messages, rows 1 to 3 are filled, Rows
        ' ends at 5 and row 4 is empty.
        Me.Grilla.Rows = 2

        Me.Grilla.set_ColWidth(0, 0)
        Me.Grilla.set_ColWidth(1, 0)    'Código 
        Me.Grilla.set_ColWidth(2, 2100)  'Descripción
        Me.Grilla.set_ColWidth(3, 3800)  'Texto 
        Me.Grilla.set_ColWidth(4, 0)  'Tipo 
        Me.Grilla.set_ColWidth(5, 750)  'Estado 
        Me.Grilla.set_ColWidth(6, 0)  'Estado 


        Me.Grilla.set_TextMatrix(0, 2, Idioma.BuscaIdioma(74, "Descripción"))
        Me.Grilla.set_TextMatrix(0, 3, Idioma.BuscaIdioma(539, "Texto Mensaje"))
        Me.Grilla.set_TextMatrix(0, 4, "")
        Me.Grilla.set_TextMatrix(0, 5, Idioma.BuscaIdioma(47, "Estado"))

        Coleccion = CapaNegocio.ListarCN.Mensaje(Globales.GId_Pais)

        For i = 1 To Coleccion.Count

            mensajes = Coleccion.Item(i)
            Grilla.set_TextMatrix(i, 1, mensajes.Id_Mensaje)
            Grilla.set_TextMatrix(i, 2, mensajes.Descripcion)
            Grilla.set_TextMatrix(i, 3, mensajes.Texto)
            Grilla.set_TextMatrix(i, 4, mensajes.Id_Tipo_Mensaje)
            ' Only Estado = 1 reads as Activo and any other value shows Bloqueado; column 6 keeps
            ' the raw number.
            Grilla.set_TextMatrix(i, 5, IIf(mensajes.Estado = 1, "Activo", "Bloqueado"))
            Grilla.set_TextMatrix(i, 6, mensajes.Estado)
            Me.Grilla.Rows = Me.Grilla.Rows + 1

        Next

    End Sub

    Private Sub BtSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtSalir.Click
        Me.Close()
        Exit Sub
    End Sub

    Private Sub BtEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtEliminar.Click

        ' Only a grid click fills txtCodigo, and Agregar and Limpia_Pantalla clear it, so an empty
        ' box means no stored message is selected.
        If Me.txtCodigo.Text = "" Then
            MsgBox(Idioma.BuscaIdioma(523, "Seleccione un Registro para ser Borrado"), MsgBoxStyle.Information, "Alerta Temprana ")
            Exit Sub
        End If

        If MsgBox(Idioma.BuscaIdioma(660, "¿Esta Seguro de Borrar este Mensaje?"), MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            ' Only the id and the country carry data in this call; the other arguments are blanks
            ' and zeros.
            CapaNegocio.EliminarCN.Mensaje(Me.txtCodigo.Text, "", "", 0, 0, Globales.GId_Pais, "")
            MsgBox(Idioma.BuscaIdioma(447, "Mensaje Eliminado"), MsgBoxStyle.Information, "Alerta Temprana ")
            Limpia_Pantalla()
            Llena_Grilla()
        End If

    End Sub

    Private Sub BtGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtGrabar.Click

        ' Recorre_Arbol must run before the check below because it is what writes
        ' gstrCodigo_Seleccionado; an empty tree or one with nothing checked leaves it empty, and
        ' the save is refused.
        Recorre_Arbol()

        If Globales.gstrCodigo_Seleccionado = "" Then

            MsgBox(Idioma.BuscaIdioma(357, "Debe seleccionar por lo menos un item del árbol"), MsgBoxStyle.Information, "Alerta Temprana ")
            Exit Sub

        End If


        ' Description and text are required; type and state always have a selection because the
        ' combos are reset to index 0.
        If Me.txtDescripcion.Text = "" Or Me.txtTexto.Text = "" Then

            MsgBox(Idioma.BuscaIdioma(427, "Ingrese todos los Datos requeridos"), MsgBoxStyle.Information, "Alerta Temprana ")
            Exit Sub

        End If

        ' An empty txtCodigo means a new message, sent with id 0; otherwise the id loaded from the
        ' grid is updated. cmbEstado index 0 is stored as 1 and index 1 as 0, and the type sent is
        ' the selected item's ItemData.
        If Me.txtCodigo.Text = "" Then

            CapaNegocio.AgregarCN.Mensaje(0, Me.txtDescripcion.Text, Me.txtTexto.Text, _
                                          VB6.GetItemData(Me.cmbTipo, Me.cmbTipo.SelectedIndex), _
                                          IIf(Me.cmbEstado.SelectedIndex = 0, 1, 0), Globales.GId_Pais, Globales.gstrCodigo_Seleccionado)


        Else
            CapaNegocio.ModificarCN.Mensaje(Me.txtCodigo.Text, Me.txtDescripcion.Text, Me.txtTexto.Text, _
                                         VB6.GetItemData(Me.cmbTipo, Me.cmbTipo.SelectedIndex), _
                                         IIf(Me.cmbEstado.SelectedIndex = 0, 1, 0), Globales.GId_Pais, Globales.gstrCodigo_Seleccionado)
        End If

        MsgBox(Idioma.BuscaIdioma(448, "Mensaje Grabado"), MsgBoxStyle.Information, "Alerta Temprana ")

        Limpia_Pantalla()
        Llena_Grilla()

    End Sub

    Private Sub BtEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtEditar.Click

        ' This only unlocks the fields for the row a grid click loaded; that click already built
        ' the tree, so saving keeps its checks unless they are changed.
        If txtCodigo.Text <> "" Then

            Me.txtDescripcion.Enabled = True
            Me.txtTexto.Enabled = True
            Me.cmbTipo.Enabled = True
            Me.cmbEstado.Enabled = True

        Else
            MsgBox(Idioma.BuscaIdioma(531, "Selecione un Mensaje"), MsgBoxStyle.Information, "Alerta Temprana ")
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Starts a blank record. txtCodigo is cleared first so the tree query below gets message code
    ''' 0; resetting cmbTipo may fire SelectedIndexChanged and build a tree, and the explicit
    ''' user-tree build replaces it.
    ''' </summary>
    Private Sub BtAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtAgregar.Click

        txtCodigo.Text = ""
        Me.txtDescripcion.Text = ""
        Me.txtTexto.Text = ""

        Me.cmbTipo.SelectedIndex = 0
        Me.cmbEstado.SelectedIndex = 0

        ' The user tree is built here whatever type sits at index 0, until cmbTipo is changed.
        Llena_Arbol_Tipo_Usuario()

        Me.txtDescripcion.Enabled = True
        Me.txtTexto.Enabled = True
        Me.cmbTipo.Enabled = True
        Me.cmbEstado.Enabled = True

    End Sub

    ''' <summary>
    ''' Returns the form to its idle state after a save or a delete.
    ''' </summary>
    Private Sub Limpia_Pantalla()

        Me.txtDescripcion.Enabled = False
        Me.txtTexto.Enabled = False
        Me.cmbTipo.Enabled = False
        Me.cmbEstado.Enabled = False
        Me.txtDescripcion.Text = ""
        Me.txtTexto.Text = ""
        Me.txtCodigo.Text = ""
        ' With Sw = 1, resetting cmbTipo can fire SelectedIndexChanged and build a new tree; Arbol
        ' is cleared last to throw that tree away, so these two steps must stay in this order.
        Me.cmbTipo.SelectedIndex = 0
        Me.cmbEstado.SelectedIndex = 0
        Me.Arbol.Nodes.Clear()

    End Sub

    ' Rutina para cargar todos los elementos marcados del árbol dentro de la variable global gstrCodigo_Seleccionado
    Private Sub Recorre_Arbol()

        ' The result is a list of Tag values, each followed by a comma: checked nodes tagged 4 and
        ' 9 give "4,9,", and with nothing checked the result is an empty string.
        AuxInstituciones = ""
        RecorrerTreeView(Arbol.Nodes)
        gstrCodigo_Seleccionado = AuxInstituciones

        Exit Sub

    End Sub

    'Procedimiento recorrer-nodos
    Private Sub RecorrerTreeView(ByRef Nodos As TreeNodeCollection)

        ' Depth-first walk. A checked node adds its Tag whether it is a leaf or a parent, and
        ' every parent is searched even when unchecked, so checked children still count. In the
        ' user tree a group node carries its first child's Id_Usuario, so checking both adds that
        ' id twice.
        Dim Nodo As TreeNode

        For Each Nodo In Nodos

            If Nodo.Nodes.Count = 0 Then
                If Nodo.Checked = True Then AuxInstituciones = AuxInstituciones & Nodo.Tag & ","
            Else
                If Nodo.Checked = True Then AuxInstituciones = AuxInstituciones & Nodo.Tag & ","
                RecorrerTreeView(Nodo.Nodes)
            End If

        Next

    End Sub

    ''' <summary>
    ''' Builds a two-level tree: one top node per Descripcion_Usuario, keyed by that text, with its
    ''' users beneath, keyed "@" plus Id_Usuario and shown as Nombre - Login. A top node starts only
    ''' when the description differs from the previous row, so rows must arrive grouped; a
    ''' description seen again later gets a second node with the same key, and Find(...)(0) keeps
    ''' adding to the first.
    ''' </summary>
    Private Sub Llena_Arbol_Tipo_Usuario()

        Dim Coleccion As Collection
        Dim i As Integer
        Dim Usuarios As ObjetosBD.UsuarioOBD
        Dim Último_Usuario As String = ""

        Arbol.Nodes.Clear()

        ' An empty txtCodigo, which means a new message, is sent as 0.
        Coleccion = CapaNegocio.ListarCN.Listado_Mensajes_Usuarios(Globales.GId_Pais, _
                                                                   IIf(Me.txtCodigo.Text = "", 0, Me.txtCodigo.Text))

        For i = 1 To Coleccion.Count

            ' DoEvents handles pending window messages on each row so the form keeps painting
            ' while the tree is built.
            Application.DoEvents()
            Usuarios = Coleccion.Item(i)

            If Usuarios.Descripcion_Usuario <> Último_Usuario Then

                ' The group node takes the Tag of the first user in its group.
                Me.Arbol.Nodes.Add(Usuarios.Descripcion_Usuario, _
                                   Usuarios.Descripcion_Usuario).Tag = Usuarios.Id_Usuario

                Me.Arbol.Nodes.Find(Usuarios.Descripcion_Usuario, True)(0).Nodes.Add("@" & CStr(Usuarios.Id_Usuario), _
                                                 Usuarios.Nombre & " - " & Usuarios.Login).Tag = Usuarios.Id_Usuario

                ' Rows with Estado = 1 start checked, so saving without touching the tree sends
                ' the same ids back.
                If Usuarios.Estado = 1 Then
                    Dim Nodos() As TreeNode
                    Nodos = Arbol.Nodes.Find("@" & CStr(Usuarios.Id_Usuario), True)
                    Nodos(0).Checked = True
                End If

                Último_Usuario = Usuarios.Descripcion_Usuario

            Else

                Me.Arbol.Nodes.Find(Usuarios.Descripcion_Usuario, True)(0).Nodes.Add("@" & CStr(Usuarios.Id_Usuario), _
                                                 Usuarios.Nombre & " - " & Usuarios.Login).Tag = Usuarios.Id_Usuario

                If Usuarios.Estado = 1 Then
                    Dim Nodos() As TreeNode
                    Nodos = Arbol.Nodes.Find("@" & CStr(Usuarios.Id_Usuario), True)
                    Nodos(0).Checked = True
                End If

            End If

        Next

        Último_Usuario = Último_Usuario

    End Sub

    Private Sub cmbTipo_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        If Sw = 1 Then

            If VB6.GetItemData(Me.cmbTipo, Me.cmbTipo.SelectedIndex) = 1 Then
                Llena_Arbol_Tipo_Usuario()
            Else
                Llena_Arbol_Instituciones()
            End If

        End If

    End Sub


    Private Sub cmbTipo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTipo.SelectedIndexChanged

        If Sw = 1 Then

            ' ItemData 1 selects the user tree and any other type id selects the institution tree;
            ' both queries use the current txtCodigo.
            If VB6.GetItemData(Me.cmbTipo, Me.cmbTipo.SelectedIndex) = 1 Then
                Llena_Arbol_Tipo_Usuario()
            Else
                Llena_Arbol_Instituciones()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Turns a flat, ordered institution list into a tree up to three levels deep, using
    ''' Id_Tipo_Institucion (1, 2 or 3) as the level. Each node is keyed "N" plus its row number.
    ''' Salida holds the previous row's number, Salida_Dos the key of the level-1 node above the
    ''' current level-2 run, and Último_Nodo_Nivel_1 the parent key for the next row that is not
    ''' level 1.
    ''' </summary>
    Sub Llena_Arbol_Instituciones()

        On Error GoTo Erroneo

        Dim Coleccion As Collection
        Dim i As Integer
        Dim Salida As String = ""
        Dim Salida_Dos As String
        Dim Nivel_Anterior As Short
        Dim Clave_Salida As String
        Dim Instituciones As ObjetosBD.InstitucionOBD
        Dim Último_Nodo_Nivel_1 As String = ""

        Salida_Dos = ""

        Arbol.Nodes.Clear()

        Coleccion = CapaNegocio.ListarCN.Listado_Mensajes_Instituciones(Globales.GId_Pais, _
                                                                        IIf(Me.txtCodigo.Text = "", 0, txtCodigo.Text))

        Nivel_Anterior = 1

        'Extrae los nodos de nivel 1
        For i = 1 To Coleccion.Count

            Instituciones = Coleccion.Item(i)
            Application.DoEvents()

            Clave_Salida = "N" & CStr(i)

            ' Trace for rows A(1), B(2), C(3), D(2): A becomes root N1; B steps up to 2, so
            ' Salida_Dos and the parent become N1; C steps up to 3, so its parent is the previous
            ' row, N2; D steps down to 2, so the parent returns to Salida_Dos, N1. A row at the
            ' same level as the one before keeps the same parent.
            If Instituciones.Id_Tipo_Institucion > Nivel_Anterior And Instituciones.Id_Tipo_Institucion = 2 Then
                Salida_Dos = "N" & Salida
                Último_Nodo_Nivel_1 = Salida_Dos
            End If

            If Instituciones.Id_Tipo_Institucion > Nivel_Anterior And Instituciones.Id_Tipo_Institucion = 3 Then
                Último_Nodo_Nivel_1 = "N" & Salida
            End If

            If Instituciones.Id_Tipo_Institucion < Nivel_Anterior And Instituciones.Id_Tipo_Institucion = 2 Then
                Último_Nodo_Nivel_1 = Salida_Dos
            End If

            If Instituciones.Id_Tipo_Institucion = 1 Then

                Me.Arbol.Nodes.Add(Clave_Salida, _
                                   Instituciones.Descripcion).Tag = Instituciones.Id_Institucion

            Else

                ' A first row that is not level 1 finds Salida still empty, so the parent key is
                ' just "N" and the node goes to the root instead.
                If Último_Nodo_Nivel_1 = "N" Then

                    Me.Arbol.Nodes.Add(Clave_Salida, _
                                       Instituciones.Descripcion).Tag = Instituciones.Id_Institucion

                Else

                    ' Find searches the whole tree for the saved key; if no node has it, indexing
                    ' (0) fails and control jumps to Erroneo.
                    Me.Arbol.Nodes.Find(Último_Nodo_Nivel_1, True)(0).Nodes.Add(Clave_Salida, _
                                       Instituciones.Descripcion).Tag = Instituciones.Id_Institucion
                End If

            End If

            ' Permitido = 1 starts the institution checked, so RecorrerTreeView includes it on
            ' save.
            If Instituciones.Permitido = 1 Then
                Dim Nodos() As TreeNode
                Nodos = Arbol.Nodes.Find(Clave_Salida, True)
                Nodos(0).Checked = True
            End If

            ' Remembered for the next row's step-up and step-down tests.
            Nivel_Anterior = Instituciones.Id_Tipo_Institucion
            Salida = CStr(i)

        Next
        Exit Sub

' Any runtime error in the build lands here. After reporting it, the tree is rebuilt flat: one
' "Instituciones" root with every institution as an unkeyed child tagged with its Id_Institucion,
' and Permitido is not applied, so no node starts checked.
Erroneo:
        MsgBox("Error [" & CStr(Err.Number) & "] " & Err.Description)

        Arbol.Nodes.Clear()

        Coleccion = CapaNegocio.ListarCN.Listado_Mensajes_Instituciones(Globales.GId_Pais, _
                                                                       IIf(Me.txtCodigo.Text = "", 0, txtCodigo.Text))

        Me.Arbol.Nodes.Add("Instituciones", _
                                           Idioma.BuscaIdioma(195, "Instituciones"))

        For i = 1 To Coleccion.Count

            Application.DoEvents()
            Instituciones = Coleccion.Item(i)
            Me.Arbol.Nodes.Find("Instituciones", True)(0).Nodes.Add(Instituciones.Descripcion).Tag = Instituciones.Id_Institucion

        Next

    End Sub

    ''' <summary>
    ''' Loads the clicked row into the controls, which stay read-only until BtEditar, and builds its
    ''' tree; Frame1 is disabled during the load and enabled again at the end.
    ''' </summary>
    Private Sub Grilla_ClickEvent(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Grilla.ClickEvent

        Me.Frame1.Enabled = False

        ' The header and the trailing blank row have an empty column 1 and are ignored.
        If Me.Grilla.get_TextMatrix(Me.Grilla.Row, 1) <> "" Then

            txtDescripcion.Enabled = False
            txtTexto.Enabled = False
            cmbTipo.Enabled = False
            cmbEstado.Enabled = False

            ' txtCodigo is set before cmbTipo changes, so a tree built by SelectedIndexChanged
            ' already queries with this message's id.
            txtCodigo.Text = Me.Grilla.get_TextMatrix(Me.Grilla.Row, 1)
            txtDescripcion.Text = Me.Grilla.get_TextMatrix(Me.Grilla.Row, 2)
            txtTexto.Text = Me.Grilla.get_TextMatrix(Me.Grilla.Row, 3)
            ' A raw Estado of 1 selects index 0, Activo; anything else selects index 1.
            cmbEstado.SelectedIndex = IIf(Me.Grilla.get_TextMatrix(Me.Grilla.Row, 6) = 1, 0, 1)

            ' The type id in hidden column 4 is matched against each item's ItemData; if none
            ' matches, cmbTipo keeps its previous selection.
            For i As Integer = 0 To cmbTipo.Items.Count - 1
                If Me.Grilla.get_TextMatrix(Me.Grilla.Row, 4) = VB6.GetItemData(Me.cmbTipo, i) Then
                    cmbTipo.SelectedIndex = i
                    Exit For
                End If
            Next

            ' The tree is rebuilt here because SelectedIndexChanged fires only when the index
            ' actually changes; when it did change, the tree is built twice.
            If VB6.GetItemData(Me.cmbTipo, Me.cmbTipo.SelectedIndex) = 1 Then
                Llena_Arbol_Tipo_Usuario()
            Else
                Llena_Arbol_Instituciones()
            End If

        End If

        Me.Frame1.Enabled = True

    End Sub


End Class
