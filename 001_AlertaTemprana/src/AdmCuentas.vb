' Maintains accounts for the current template and country, shown in a tree grouped by account
' type. Loading sets icons, translated captions and permission checks, then builds the tree.
' Clicking a node copies its code and description into the text boxes and stores its Tag in the
' form's Tag, which Grabar turns into a type number and a one-letter code prefix. Whether
' txtCodigo is enabled decides between adding and modifying. Agregar enables it, while node clicks
' and Editar leave it disabled.
Imports CapaNegocio

Public Class AdmCuentas

    Private Sub AdmCuentas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        'Carga los iconos en cada boton
        Me.BtAgregar.Image = My.Resources.Resource1.Nuevo
        Me.BtEditar.Image = My.Resources.Resource1.Editar
        Me.BtEliminar.Image = My.Resources.Resource1.Borrar
        Me.BtGrabar.Image = My.Resources.Resource1.Grabar
        Me.BtSalir.Image = My.Resources.Resource1.Salir

        'Muestra el indicador de la opción del menú contextual en los botones respectivos
        Me.ToolTip1.SetToolTip(Me.BtAgregar, Idioma.BuscaIdioma(75, "Agregar"))
        Me.ToolTip1.SetToolTip(Me.BtEditar, Idioma.BuscaIdioma(79, "Editar"))
        Me.ToolTip1.SetToolTip(Me.BtGrabar, Idioma.BuscaIdioma(66, "Grabar"))
        Me.ToolTip1.SetToolTip(Me.BtEliminar, Idioma.BuscaIdioma(55, "Eliminar"))
        Me.ToolTip1.SetToolTip(Me.BtSalir, Idioma.BuscaIdioma(67, "Salir"))

        Me.Text = Idioma.BuscaIdioma(72, Me.Text)
        Me.Label8.Text = Idioma.BuscaIdioma(73, Me.Label8.Text)
        Me.Label1.Text = Idioma.BuscaIdioma(74, Me.Label1.Text)

        Validaciones.Valida_Menu_Administracion(Me.BtAgregar)
        Validaciones.Valida_Menu_Administracion(Me.BtEditar)
        Validaciones.Valida_Menu_Administracion(Me.BtGrabar)
        Validaciones.Valida_Menu_Administracion(Me.BtEliminar)
        Me.Llena_Arbol()
        ' Starting at 1 means a save made before any node click is filed as type 1 with prefix
        ' "A".
        Me.Tag = 1
    End Sub

    Public Sub Llena_Arbol()

        ' Clearing first lets this method be rerun after an add or delete without duplicating
        ' nodes.
        Me.Arbol.Nodes.Clear()

        Dim Col As Collection = ListarCN.Tipo_Cuenta
        Dim Cuenta As ObjetosBD.CuentaOBD
        Dim TipoCuenta As ObjetosBD.Tipo_CuentaOBD
        'Llena nodos con el tipo de cuenta (ACTIVOS, PASIVOS, etc.)
        For i = 1 To Col.Count
            TipoCuenta = Col.Item(i)
            ' Type nodes are keyed by their description, and their Tag holds the type id that
            ' Grabar later reads.
            Arbol.Nodes().Add(TipoCuenta.Descripcion, TipoCuenta.Descripcion).Tag = TipoCuenta.Id_TipoCuenta
        Next

        'Llena nodos con el respectivo  nombre de cada  cuenta
        Col = ListarCN.Cuentas(GId_Plantilla, GId_Pais)
        For i = 1 To Col.Count
            Cuenta = Col.Item(i)
            ' Each account is placed under the first node at any depth whose key equals its
            ' Tipo_Cuenta, so that value must match a type description or indexing the empty
            ' result throws. The account node is keyed by Id_Cuenta and tagged with Cuenta.Tipo.
            Arbol.Nodes.Find(Cuenta.Tipo_Cuenta, True)(0).Nodes().Add(Cuenta.Id_Cuenta, Cuenta.Id_Cuenta & " - " & Cuenta.Descripcion).Tag = Cuenta.Tipo
        Next

    End Sub

    Private Sub BtAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtAgregar.Click

        'Deben quedar habilitados los textbox codigo y descripcion
        Me.txtCodigo.Text = ""
        Me.txtDescripcion.Text = ""
        Me.txtCodigo.Enabled = True
        Me.txtDescripcion.Enabled = True

    End Sub

    Private Sub BtSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtSalir.Click
        Me.Close()
    End Sub

    Private Sub BtEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtEditar.Click

        If Trim(Me.txtCodigo.Text) = "" Then
            MsgBox(Idioma.BuscaIdioma(353, "Debe seleccionar alguna cuenta"), vbInformation, "Alerta Temprana ")
            Exit Sub
        End If

        'Debe quedar habilitado el textbox descripcion
        Me.txtDescripcion.Enabled = True


    End Sub

    Private Sub BtEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtEliminar.Click

        If Trim(Me.txtCodigo.Text) = "" Then
            MsgBox(Idioma.BuscaIdioma(353, "Debe seleccionar alguna cuenta"), vbInformation, "Alerta Temprana ")
            Exit Sub
        End If


        If MsgBox(Idioma.BuscaIdioma(653, "¿Desea eliminar la cuenta") & " " & Me.txtCodigo.Text & " - " & Me.txtDescripcion.Text & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then

            ' Only the code, template and country identify the account here, with an empty
            ' description and type 0 passed alongside.
            EliminarCN.Cuenta(Me.txtCodigo.Text, "", 0, GId_Plantilla, GId_Pais)
            MsgBox(Idioma.BuscaIdioma(320, "Cuenta Eliminada"), vbInformation, "Alerta Temprana ")
            Me.Llena_Arbol()

        End If
        ' The fields are cleared and locked whether or not the deletion was confirmed.
        Me.txtCodigo.Text = ""
        Me.txtCodigo.Enabled = False

        Me.txtDescripcion.Text = ""
        Me.txtDescripcion.Enabled = False

    End Sub

    Private Sub BtGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtGrabar.Click

        Dim Id_TipoClase As String = ""   'Id que indica el tipo de cuenta

        If Me.txtCodigo.Text = "" Then
            Me.txtCodigo.Focus()
            MsgBox(Idioma.BuscaIdioma(335, "Debe ingresar un código"), vbInformation, "Alerta Temprana ")
            Exit Sub
        End If

        If Me.txtDescripcion.Text = "" Then
            MsgBox(Idioma.BuscaIdioma(337, "Debe ingresar una descripción"), vbInformation, "Alerta Temprana ")
            Me.txtDescripcion.Focus()
            Exit Sub
        End If

        ' Tag holds the last clicked node's Tag, which is either a type id or an account's Tipo.
        ' For example, 2 gives "P". A value outside 1 to 6 leaves the prefix empty.
        Select Case Me.Tag
            Case 1  'Activo
                Id_TipoClase = "A"
            Case 2  'Pasivo
                Id_TipoClase = "P"
            Case 3  'Patrimonio
                Id_TipoClase = "G"
            Case 4  'Resultado de gestion
                Id_TipoClase = "I"
            Case 5  'Cuentas de control
                Id_TipoClase = "C"
            Case 6  'Cuentas de orden
                Id_TipoClase = "O"
        End Select


        If Me.txtCodigo.Enabled Then

            ' The prefix is only added to new codes. For example, typing 105 under type 1 stores
            ' "A105".
            AgregarCN.Cuenta(Id_TipoClase & Me.txtCodigo.Text, Me.txtDescripcion.Text, CInt(Me.Tag), GId_Plantilla, GId_Pais)
            Me.Llena_Arbol()

        Else

            ' The code is sent unchanged, because it came from the node key, which already holds
            ' the full Id_Cuenta.
            ModificarCN.Cuenta(Me.txtCodigo.Text, Me.txtDescripcion.Text, CInt(Me.Tag), GId_Plantilla, GId_Pais)
            ' Only the edited node's text is refreshed, found by its key, instead of rebuilding
            ' the whole tree.
            Dim Nodos() As TreeNode = Me.Arbol.Nodes.Find(Me.txtCodigo.Text, True)
            If Nodos.Length > 0 Then
                Nodos(0).Text = Me.txtCodigo.Text & " - " & Me.txtDescripcion.Text
            End If

        End If


        MsgBox(Idioma.BuscaIdioma(321, "Cuenta Grabada"), vbInformation, "Alerta Temprana ")

    End Sub

    Private Sub Arbol_NodeClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles Arbol.NodeMouseClick

        Dim nodo As TreeNode

        nodo = eventArgs.Node

        Dim cadena As String

        Me.txtCodigo.Enabled = False
        Me.txtDescripcion.Enabled = False

        ' InStr returns a position, and any nonzero position counts as True. Only account nodes
        ' get " - " in their text, so clicking a type node clears both fields.
        If InStr(1, nodo.Text, "-") Then
            Me.txtCodigo.Text = nodo.Name

            If InStr(1, nodo.Text, "-") Then
                ' Skipping two characters past the hyphen also drops the following space. For
                ' example, "A105 - Caja" has its hyphen at 6, so Mid starts at 8 and gives "Caja".
                cadena = Mid(nodo.Text, InStr(1, nodo.Text, "-") + 2)
            Else
                cadena = nodo.Text
            End If

            Me.txtDescripcion.Text = cadena
        Else
            Me.txtCodigo.Text = ""
            Me.txtDescripcion.Text = ""
        End If

        ' A type node's Tag is also stored, so clicking a type and then Agregar saves the new
        ' account under that type.
        Me.Tag = nodo.Tag

    End Sub

    Private Sub txtCodigo_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        ' Only digits, backspace and R or D in either case are accepted. Any other key becomes
        ' character 0.
        If Not (KeyAscii >= 48 And KeyAscii <= 57 Or KeyAscii = 8 Or KeyAscii = 82 Or KeyAscii = 114 Or KeyAscii = 100 Or KeyAscii = 68) Then
            KeyAscii = 0
        End If
        ' Lowercase r and d are turned into uppercase R and D.
        If KeyAscii = 114 Then KeyAscii = 82 'r
        If KeyAscii = 100 Then KeyAscii = 68 'd
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            ' Marking the event handled stops rejected keys from being inserted.
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub Arbol_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Arbol.AfterSelect

    End Sub

    Private Sub PnMenus_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PnMenus.Paint

    End Sub

    Private Sub txtCodigo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigo.TextChanged

    End Sub
End Class
