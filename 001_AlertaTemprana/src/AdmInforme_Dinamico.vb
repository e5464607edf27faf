' Maintains the dynamic reports of a selected template. The combo lists the user's templates for
' the current country, and the grid shows the reports of the chosen one. Clicking a grid row
' copies its code, description and state into the edit fields, which stay read-only until Agregar
' or Editar unlocks them. Grabar chooses between add and modify by whether the code field is
' empty, and both Grabar and Eliminar reload the grid afterwards. Every save or delete reads its
' template id from the combo's item data, so a template must be selected first.
Imports ObjetosBD
Imports CapaNegocio
Imports Microsoft.VisualBasic.Compatibility.VB6
Public Class AdmInforme_Dinamico
    ''' <summary>
    ''' Buttons get their icons, and captions pass through BuscaIdioma with a numeric key and their
    ''' current text. The combo is filled before the grid so that the grid has a template to query.
    ''' </summary>
    Private Sub AdmInforme_Dinamico_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BtAgregar.Image = My.Resources.Resource1.Nuevo
        BtEditar.Image = My.Resources.Resource1.Editar
        BtEliminar.Image = My.Resources.Resource1.Borrar
        BtGrabar.Image = My.Resources.Resource1.Grabar
        BtSalir.Image = My.Resources.Resource1.Salir

        Text = BuscaIdioma(691, Text)
        Frame1.Text = BuscaIdioma(687, Frame1.Text)
        Label3.Text = BuscaIdioma(49, Label3.Text)
        _lblIBase_8.Text = BuscaIdioma(73, _lblIBase_8.Text)
        _lblIBase_1.Text = BuscaIdioma(74, _lblIBase_1.Text)
        ChkEstado.Text = BuscaIdioma(269, ChkEstado.Text)

        BtDetalle.Text = BuscaIdioma(692, BtDetalle.Text)

        ToolTip1.SetToolTip(BtAgregar, BuscaIdioma(75, "Agregar"))
        ToolTip1.SetToolTip(BtEditar, BuscaIdioma(79, "Editar"))
        ToolTip1.SetToolTip(BtGrabar, BuscaIdioma(66, "Grabar"))
        ToolTip1.SetToolTip(BtEliminar, BuscaIdioma(55, "Eliminar"))
        ToolTip1.SetToolTip(BtSalir, BuscaIdioma(67, "Salir"))

        ' Each edit button is passed to Valida_Menu_Administracion before any data is loaded.
        Valida_Menu_Administracion(BtAgregar)
        Valida_Menu_Administracion(BtEditar)
        Valida_Menu_Administracion(BtGrabar)
        Valida_Menu_Administracion(BtEliminar)
        Llena_Combo_Plantilla()
        Llena_Grilla()
    End Sub
    Private Sub Llena_Combo_Plantilla()
        Dim col As Collection
        Dim obj As PlantillaOBD
        Dim i As Integer
        cmbPlantilla.Items.Clear()
        col = ListarCN.Listar_Plantilla_Usuario(GId_Usuario, GId_Pais, 0)
        ' The Collection is one-based while combo indexes are zero-based, hence i - 1. A template
        ' with id 5 and description "Norte" shows as "5.- Norte" and stores 5 as its item data.
        For i = 1 To col.Count
            obj = col.Item(i)
            cmbPlantilla.Items.Add(CStr(obj.Id_Plantilla) & ".- " & obj.Descripcion)
            SetItemData(cmbPlantilla, i - 1, obj.Id_Plantilla)
        Next
        ' Index 0 exists only when there is a template. Setting it raises SelectedIndexChanged,
        ' which already fills the grid before Load calls Llena_Grilla.
        If cmbPlantilla.Items.Count > 0 Then cmbPlantilla.SelectedIndex = 0
    End Sub
    Private Sub Llena_Grilla()
        Dim col As Collection
        Dim obj As Informe_DinamicoOBD
        Dim i As Integer

        ' Headers and widths are written again on every call, right after Clear.
        Grilla.Clear()
        Grilla.set_TextMatrix(0, 0, BuscaIdioma(73, "Código"))
        Grilla.set_TextMatrix(0, 1, BuscaIdioma(74, "Descripción"))
        Grilla.set_TextMatrix(0, 2, BuscaIdioma(47, "Estado"))
        Grilla.set_ColWidth(0, 860)
        Grilla.set_ColWidth(1, 7200)
        Grilla.set_ColWidth(2, 1000)
        ' Column 3 has zero width and holds the raw state number, which the click handler reads
        ' back into the checkbox.
        Grilla.set_ColWidth(3, 0)
        ' With no template selected, no query is made and only the headers are written.
        If cmbPlantilla.SelectedIndex < 0 Then Exit Sub
        col = ListarCN.Informe_Dinamico(GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex), GId_Pais, -1)
        ' Resetting to one row keeps the header row and drops the previous data rows. Each report
        ' then appends one row.
        Grilla.Rows = 1
        For i = 1 To col.Count
            obj = col.Item(i)
            Grilla.Rows = Grilla.Rows + 1
            Grilla.set_TextMatrix(Grilla.Rows - 1, 0, CStr(obj.Id_Informe_Dinamico))
            Grilla.set_TextMatrix(Grilla.Rows - 1, 1, obj.Descripcion)
            ' A state of 1 shows as active, and any other value shows as blocked.
            Grilla.set_TextMatrix(Grilla.Rows - 1, 2, IIf(obj.Estado = 1, BuscaIdioma(269, "Activo"), BuscaIdioma(309, "Bloqueado")))
            Grilla.set_TextMatrix(Grilla.Rows - 1, 3, obj.Estado)
        Next i
    End Sub

    Private Sub cmbPlantilla_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPlantilla.SelectedIndexChanged
        ' Changing the template clears and locks the edit fields, so no code from the previous
        ' template is left in them.
        txtDescripcion.ReadOnly = True : ChkEstado.Enabled = False : txtCodigo.Text = "" : txtDescripcion.Text = "" : ChkEstado.CheckState = 0
        Llena_Grilla()
    End Sub

    Private Sub Grilla_ClickEvent(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Grilla.ClickEvent
        ' Row 0 is the header, and rows with an empty description are ignored.
        If Grilla.row <> 0 Then
            If Grilla.get_TextMatrix(Grilla.row, 1) <> "" Then
                txtDescripcion.ReadOnly = True : ChkEstado.Enabled = False
                txtCodigo.Text = Grilla.get_TextMatrix(Grilla.row, 0)
                txtDescripcion.Text = Grilla.get_TextMatrix(Grilla.row, 1)
                ' The hidden column 3 supplies the state; for example, "1" gives a checked box.
                ChkEstado.CheckState = CShort(Grilla.get_TextMatrix(Grilla.row, 3))
            End If
        End If
    End Sub
    Private Sub BtAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtAgregar.Click
        txtCodigo.Text = ""
        txtDescripcion.Text = ""
        txtDescripcion.ReadOnly = False
        ChkEstado.Enabled = True
        txtDescripcion.Focus()
    End Sub

    Private Sub BtEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtEditar.Click
        ' The fields are unlocked before the selection check, so with a blank description the
        ' message appears but the fields stay editable.
        txtDescripcion.ReadOnly = False
        ChkEstado.Enabled = True
        If Trim(txtDescripcion.Text) = "" Then
            MsgBox(BuscaIdioma(363, "Debe seleccionar un registro"), MsgBoxStyle.Information, "Alerta Temprana ")
            Exit Sub
        End If
    End Sub
    Private Sub BtEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtEliminar.Click
        If Trim(txtDescripcion.Text) = "" Or txtCodigo.Text = "" Then
            MsgBox(BuscaIdioma(363, "Debe seleccionar un registro"), MsgBoxStyle.Information, "Alerta Temprana ")
            Exit Sub
        End If

        ' The fields are cleared and the grid reloaded whether or not the user confirms. The
        ' current checkbox state is sent along with the delete.
        If MsgBox("¿Esta seguro de eliminar el informe? " & txtDescripcion.Text, vbQuestion + vbYesNo) = vbYes Then
            EliminarCN.Informe_Dinamico(CInt(txtCodigo.Text), txtDescripcion.Text, GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex), GId_Pais, ChkEstado.CheckState)
            MsgBox("Se ha eliminado el datos", MsgBoxStyle.Information, "Alerta Temprana ")
        End If
        txtCodigo.Text = ""
        txtDescripcion.Text = ""
        Llena_Grilla()
    End Sub
    Private Sub BtGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtGrabar.Click
        If txtDescripcion.Text = "" Then
            MsgBox(BuscaIdioma(337, "Debe ingresar una descripción"), MsgBoxStyle.Information, "Alerta Temprana ")
            txtDescripcion.Focus()
            Exit Sub
        End If
        ' An empty code means a new record, sent with id 0. Otherwise the code is converted with
        ' CInt and the existing record is modified.
        If txtCodigo.Text = "" Then
            AgregarCN.Informe_Dinamico(0, txtDescripcion.Text, GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex), GId_Pais, ChkEstado.CheckState)
        Else
            ModificarCN.Informe_Dinamico(CInt(txtCodigo.Text), txtDescripcion.Text, GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex), GId_Pais, ChkEstado.CheckState)
        End If
        MsgBox("Se ha grabado el datos", MsgBoxStyle.Information, "Alerta Temprana ")
        ' The grid is reloaded before the fields are cleared and locked again.
        Llena_Grilla()
        txtCodigo.Text = "" : txtDescripcion.Text = ""
        txtDescripcion.ReadOnly = True : ChkEstado.Enabled = False
    End Sub

    Private Sub BtDetalle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtDetalle.Click
        Dim F As New AdmDetalle_Informe_Dinamico
        F.ShowInTaskbar = False
        ' The detail dialog is modal and owned by this form. Its result is not used, and it is
        ' disposed once closed.
        If F.ShowDialog(Me) = DialogResult.OK Then
        End If
        F.Dispose()
    End Sub

    Private Sub BtSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtSalir.Click
        Me.Close()
    End Sub
End Class
