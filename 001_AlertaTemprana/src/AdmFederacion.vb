''' <summary>
''' Maintains the federation list for the current country (GId_Pais) in a grid with a
''' code/description editor beside it. Llena_Grilla loads records from CapaNegocio.ListarCN and
''' resets the editor to locked and blank, and clicking a grid row copies that row into the editor.
''' Agregar unlocks both fields for a new record, while Editar unlocks only the description. Grabar
''' uses whether the code box is enabled to choose between adding and modifying. Every save or
''' delete that completes reloads the grid, which locks the editor again.
''' </summary>
Public Class AdmFederacion

    Private Sub AdmFederacion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        BtAgregar.Image = My.Resources.Resource1.Nuevo
        BtEditar.Image = My.Resources.Resource1.Editar
        BtEliminar.Image = My.Resources.Resource1.Borrar
        BtGrabar.Image = My.Resources.Resource1.Grabar
        BtSalir.Image = My.Resources.Resource1.Salir

        Text = BuscaIdioma(30, Text)
        Label1.Text = BuscaIdioma(73, "Codigo")
        Label2.Text = BuscaIdioma(74, "Descripcion")
        Label3.Text = BuscaIdioma(78, "Permitir Visto Bueno")

        ToolTip1.SetToolTip(BtAgregar, BuscaIdioma(75, "Agregar"))
        ToolTip1.SetToolTip(BtEditar, BuscaIdioma(79, "Editar"))
        ToolTip1.SetToolTip(BtGrabar, BuscaIdioma(66, "Grabar"))
        ToolTip1.SetToolTip(BtEliminar, BuscaIdioma(55, "Eliminar"))
        ToolTip1.SetToolTip(BtSalir, BuscaIdioma(67, "Salir"))

        ' Each editing button goes through Valida_Menu_Administracion before the grid is filled;
        ' Salir is not passed.
        Valida_Menu_Administracion(BtAgregar)
        Valida_Menu_Administracion(BtEditar)
        Valida_Menu_Administracion(BtGrabar)
        Valida_Menu_Administracion(BtEliminar)

        Llena_Grilla()
    End Sub

    Private Sub Llena_Grilla()

        Grilla.Clear()
        ' Row 0 holds headers and row 1 is the first data row. Each record fills the last row and
        ' then adds one, so the grid always ends with a blank row. With three federations, Rows
        ' goes from 2 to 5: rows 1 to 3 hold data and row 4 stays empty.
        Grilla.Rows = 2
        Grilla.Cols = 3
        Grilla.set_TextMatrix(0, 0, BuscaIdioma(73, "Código"))
        Grilla.set_TextMatrix(0, 1, BuscaIdioma(74, "Descripcion"))
        Grilla.set_TextMatrix(0, 2, BuscaIdioma(477, "Perm.V.B."))

        Grilla.set_ColWidth(0, 600)
        Grilla.set_ColWidth(1, 3780)
        Grilla.set_ColWidth(2, 900)

        txtCodigo.Enabled = False
        txtDescripcion.Enabled = False
        txtCodigo.Text = ""
        txtDescripcion.Text = ""
        ChkBloqueo.Enabled = False
        ChkBloqueo.CheckState = CheckState.Unchecked

        Dim Lista As New Collection
        Lista = CapaNegocio.ListarCN.Federacion(GId_Pais)

        Dim Federacion As ObjetosBD.InstitucionOBD
        For w = 1 To Lista.Count
            Federacion = Lista.Item(w)
            Grilla.set_TextMatrix((Grilla.Rows - 1), 0, Federacion.Id_Institucion)
            Grilla.set_TextMatrix((Grilla.Rows - 1), 1, Federacion.Descripcion)

            ' Only a Permitir_Bloqueo of exactly 1 shows the yes caption, and any other value
            ' shows no. Grilla_ClickEvent reads this caption back to set the checkbox.
            Grilla.set_TextMatrix((Grilla.Rows - 1), 2, IIf(Federacion.Permitir_Bloqueo = 1, BuscaIdioma(533, "Si"), BuscaIdioma(606, "No")))
            Grilla.Rows = Grilla.Rows + 1
        Next

    End Sub

    Private Sub BtAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtAgregar.Click
        txtCodigo.Enabled = True
        txtDescripcion.Enabled = True
        txtCodigo.Text = ""
        txtDescripcion.Text = ""
        ChkBloqueo.Enabled = True
        ChkBloqueo.Checked = True
    End Sub

    Private Sub BtEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtEditar.Click
        If Trim(txtCodigo.Text) = "" Then
            MsgBox(BuscaIdioma(522, "Seleccione un registro para Editar"), MsgBoxStyle.Information, "Alerta Temprana ")
            Exit Sub
        End If

        txtCodigo.Enabled = False
        txtDescripcion.Enabled = True
        ChkBloqueo.Enabled = True
    End Sub

    Private Sub BtGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtGrabar.Click
        If txtDescripcion.Text = "" Then
            MsgBox(BuscaIdioma(427, "Ingrese todos los Datos requeridos"), MsgBoxStyle.Information, "Alerta Temprana ")
            Exit Sub
        End If
        Dim Codigo As Integer

        If txtCodigo.Text <> "" Then
            Codigo = CInt(txtCodigo.Text)
        Else
            Codigo = 0
        End If

        ' The code box is enabled only after Agregar, so its state marks a new record. After
        ' Editar or a row click it is disabled, and the record is modified instead. An empty code
        ' is sent as 0.
        If txtCodigo.Enabled = True Then

            ' CInt of CheckState gives 1 for Checked and 0 for Unchecked, which is the value
            ' Llena_Grilla tests for.
            CapaNegocio.AgregarCN.Federacion(Codigo, txtDescripcion.Text, GId_Pais, CInt(ChkBloqueo.CheckState))

        Else

            CapaNegocio.ModificarCN.Federacion(Codigo, txtDescripcion.Text, GId_Pais, CInt(ChkBloqueo.CheckState))

        End If
        MsgBox(BuscaIdioma(271, "Registro Ingresado"), MsgBoxStyle.Information, "Alerta Temprana ")
        Llena_Grilla()
    End Sub

    Private Sub BtEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtEliminar.Click
        If txtCodigo.Text = "" Then
            MsgBox(BuscaIdioma(523, "Seleccione un Registro para ser Borrado"), MsgBoxStyle.Information, "Alerta Temprana ")
            Exit Sub
        End If
        If MsgBox(BuscaIdioma(657, "¿Esta Seguro de Borrar esta Federación?"), MsgBoxStyle.Question + MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
        ' Only the code and country come from the form here; the description and flag are sent as
        ' empty and 0.
        CapaNegocio.EliminarCN.Federacion(CInt(txtCodigo.Text), "", GId_Pais, 0)
        MsgBox(BuscaIdioma(270, "Registro Eliminado"), MsgBoxStyle.Information, "Alerta Temprana ")
        Llena_Grilla()
    End Sub

    Private Sub BtSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtSalir.Click
        Me.Close()
    End Sub

    Private Sub Grilla_ClickEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles Grilla.ClickEvent
        ' Clicks on the trailing blank row are ignored because its code cell is empty.
        If Grilla.get_TextMatrix(Grilla.Row, 0) <> "" Then
            txtCodigo.Enabled = False
            txtDescripcion.Enabled = False
            txtCodigo.Text = Grilla.get_TextMatrix(Grilla.Row, 0)
            txtDescripcion.Text = Grilla.get_TextMatrix(Grilla.Row, 1)
            ' The comparison is case-insensitive against the same caption Llena_Grilla wrote, so
            ' the checkbox follows the displayed text.
            If UCase(Grilla.get_TextMatrix(Grilla.Row, 2)) = UCase(BuscaIdioma(533, "Si")) Then
                ChkBloqueo.Checked = True
            Else
                ChkBloqueo.Checked = False
            End If
        End If
    End Sub

End Class
