' Edits one cube record (header text and separator) per template of the current user and country,
' together with its ordered detail rows. Each detail row pairs a source code, picked from a
' combined list of indicators, accounts and variable kinds, with an output acronym. Choosing a
' template in cmbPlantilla reloads the cube into the text boxes, then its details into Grilla,
' then the variable list. Handlers share selection state: txtId_Detalle_Cubo holds the detail
' picked in the grid, txtId_Cubo tells whether a cube exists, and Fila holds the grid row used for
' inserting. Add, Edit and Insert only unlock txtAcronimo and show a save button; writes happen in
' BtGrabar_Click or BtGrabarInsert_Click, and each write is followed by a reload.
Imports ObjetosBD
Imports Microsoft.VisualBasic.Compatibility.VB6
Public Class AdmCubo
    ''' <summary>
    ''' Grid row of the last clicked detail that has a source code; BtInsertar_Click opens its blank
    ''' row here. It keeps its last value when a click selects nothing.
    ''' </summary>
    Dim Fila As Int16
    ''' <summary>
    ''' Sets button images and localized tooltips, lets Validaciones adjust each action button, then
    ''' loads the data. The three loads after the template fill repeat what
    ''' cmbPlantilla_SelectedIndexChanged has already done for the first template.
    ''' </summary>
    Private Sub AdmCubo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BtAgregar.Image = My.Resources.Resource1.Nuevo
        BtEditar.Image = My.Resources.Resource1.Editar
        BtEliminar.Image = My.Resources.Resource1.Borrar
        BtGrabar.Image = My.Resources.Resource1.Grabar
        BtGrabarInsert.Image = My.Resources.Resource1.Grabar
        BtSalir.Image = My.Resources.Resource1.Salir
        ToolTip1.SetToolTip(BtAgregar, Idioma.BuscaIdioma(75, "Agregar"))
        ToolTip1.SetToolTip(BtEditar, Idioma.BuscaIdioma(79, "Editar"))
        ToolTip1.SetToolTip(BtGrabar, Idioma.BuscaIdioma(66, "Grabar"))
        ToolTip1.SetToolTip(BtGrabarInsert, Idioma.BuscaIdioma(66, "Grabar"))
        ToolTip1.SetToolTip(BtEliminar, Idioma.BuscaIdioma(55, "Eliminar"))
        ToolTip1.SetToolTip(BtSalir, Idioma.BuscaIdioma(67, "Salir"))
        Validaciones.Valida_Menu_Administracion(BtAgregar)
        Validaciones.Valida_Menu_Administracion(BtEditar)
        Validaciones.Valida_Menu_Administracion(BtGrabar)
        Validaciones.Valida_Menu_Administracion(BtEliminar)
        Validaciones.Valida_Menu_Administracion(BtInsertar)
        Validaciones.Valida_Menu_Administracion(BtGrabarInsert)
        ' Must run before the other loads, which read the selected template. Its SelectedIndex
        ' assignment also fires cmbPlantilla_SelectedIndexChanged; without a template there is
        ' nothing to load.
        Llena_Combo_Plantilla()
        If cmbPlantilla.SelectedIndex < 0 Then Exit Sub
        Llena_Combo_Variables()
        Llena_Datos_Cubo()
        Llena_Datos_Detalle_Cubo()
    End Sub
    Private Sub Llena_Combo_Plantilla()
        cmbPlantilla.Items.Clear()
        Dim Plantillas As Collection, cPlantilla As PlantillaOBD
        Plantillas = CapaNegocio.ListarCN.Listar_Plantilla_Usuario(GId_Usuario, GId_Pais, 0)
        For I = 1 To Plantillas.Count
            cPlantilla = Plantillas.Item(I)
            cmbPlantilla.Items.Add(cPlantilla.Id_Plantilla & ".- " & cPlantilla.Descripcion)
            SetItemData(cmbPlantilla, I - 1, cPlantilla.Id_Plantilla)
        Next
        ' An empty list leaves SelectedIndex at -1, which AdmCubo_Load checks before loading
        ' anything else.
        If cmbPlantilla.Items.Count > 0 Then cmbPlantilla.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Fills CmbVariables from twelve sources for the selected template and country, in a fixed
    ''' order from indicators to averaged temporary variables. Only the text "Id.- Descripcion" is
    ''' stored, with no item data, so the save and grid-click handlers recover the code by taking
    ''' the text before the first ".-". Every item added here contains that marker.
    ''' </summary>
    Private Sub Llena_Combo_Variables()
        'Rescatando los indicadores (Descripcion)
        CmbVariables.Items.Clear()
        Dim Indicadores As Collection, cIndicador As IndicadorOBD, Id_Plantilla As Int16
        Dim Cuentas As Collection, cCuenta As CuentaOBD
        Dim Variables As Collection, cVariable As VariableOBD
        Dim VarTemps As Collection, cVarTemp As VarTempOBD
        Dim VarAcumulado_Cuenta As Collection, cVarAcumulado_Cuenta As VarAcumulado_CuentaOBD
        Dim VarAcumulado_Variable As Collection, cVarAcumulado_Variable As VarAcumulado_VariableOBD
        Dim VarAcumulado_VarTemp As Collection, cVarAcumulado_VarTemp As VarAcumulado_VarTempOBD
        Dim VariableGlobal As Collection, cVariableGlobal As Variable_GlobalOBD
        Dim VarPeriodo_Anterior As Collection, cVarPeriodo_Anterior As VarPeriodo_AnteriorOBD
        Dim VarPromedio_Cuenta As Collection, cVarPromedio_Cuenta As VarPromedio_CuentaOBD
        Dim VarPromedio_Variable As Collection, cVarPromedio_Variable As VarPromedio_VariableOBD
        Dim VarPromedio_VarTemp As Collection, cVarPromedio_VarTemp As VarPromedio_VarTempOBD
        Id_Plantilla = GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex)
        Indicadores = CapaNegocio.ListarCN.Indicadores(Id_Plantilla, GId_Pais, "")
        For I = 1 To Indicadores.Count
            cIndicador = Indicadores.Item(I)
            CmbVariables.Items.Add(cIndicador.Id_Indicador & ".- " & cIndicador.Descripcion)
        Next
        Cuentas = CapaNegocio.ListarCN.Cuentas(Id_Plantilla, GId_Pais)
        For I = 1 To Cuentas.Count
            cCuenta = Cuentas.Item(I)
            CmbVariables.Items.Add(cCuenta.Id_Cuenta & ".- " & cCuenta.Descripcion)
        Next
        Variables = CapaNegocio.ListarCN.Variables(Id_Plantilla, GId_Pais)
        For I = 1 To Variables.Count
            cVariable = Variables.Item(I)
            CmbVariables.Items.Add(cVariable.Id_Variable & ".- " & cVariable.Descripcion)
        Next
        VarTemps = CapaNegocio.ListarCN.VarTemp(Id_Plantilla, GId_Pais)
        For I = 1 To VarTemps.Count
            cVarTemp = VarTemps.Item(I)
            CmbVariables.Items.Add(cVarTemp.Id_VarTemp & ".- " & cVarTemp.Descripcion)
        Next
        VarAcumulado_Cuenta = CapaNegocio.ListarCN.VarAcumulado_Cuenta(Id_Plantilla, GId_Pais)
        For I = 1 To VarAcumulado_Cuenta.Count
            cVarAcumulado_Cuenta = VarAcumulado_Cuenta.Item(I)
            CmbVariables.Items.Add(cVarAcumulado_Cuenta.Id_VarAcumulado_Cuenta & ".- " & cVarAcumulado_Cuenta.Descripcion)
        Next
        VarAcumulado_Variable = CapaNegocio.ListarCN.VarAcumulado_Variable(Id_Plantilla, GId_Pais)
        For I = 1 To VarAcumulado_Variable.Count
            cVarAcumulado_Variable = VarAcumulado_Variable.Item(I)
            CmbVariables.Items.Add(cVarAcumulado_Variable.Id_VarAcumulado_Variable & ".- " & cVarAcumulado_Variable.Descripcion)
        Next
        VarAcumulado_VarTemp = CapaNegocio.ListarCN.VarAcumulado_VarTemp(Id_Plantilla, GId_Pais)
        For I = 1 To VarAcumulado_VarTemp.Count
            cVarAcumulado_VarTemp = VarAcumulado_VarTemp.Item(I)
            CmbVariables.Items.Add(cVarAcumulado_VarTemp.Id_VarAcumulado_VarTemp & ".- " & cVarAcumulado_VarTemp.Descripcion)
        Next
        VariableGlobal = CapaNegocio.ListarCN.Variable_Global(Id_Plantilla, GId_Pais)
        For I = 1 To VariableGlobal.Count
            cVariableGlobal = VariableGlobal.Item(I)
            CmbVariables.Items.Add(cVariableGlobal.Id_Variable_Global & ".- " & cVariableGlobal.Descripcion)
        Next
        VarPeriodo_Anterior = CapaNegocio.ListarCN.VarPeriodo_Anterior(Id_Plantilla, GId_Pais)
        For I = 1 To VarPeriodo_Anterior.Count
            cVarPeriodo_Anterior = VarPeriodo_Anterior.Item(I)
            CmbVariables.Items.Add(cVarPeriodo_Anterior.Id_VarPeriodo_Anterior & ".- " & cVarPeriodo_Anterior.Descripcion)
        Next
        VarPromedio_Cuenta = CapaNegocio.ListarCN.VarPromedio_Cuenta(Id_Plantilla, GId_Pais)
        For I = 1 To VarPromedio_Cuenta.Count
            cVarPromedio_Cuenta = VarPromedio_Cuenta.Item(I)
            CmbVariables.Items.Add(cVarPromedio_Cuenta.Id_VarPromedio_Cuenta & ".- " & cVarPromedio_Cuenta.Descripcion)
        Next
        VarPromedio_Variable = CapaNegocio.ListarCN.VarPromedio_Variable(Id_Plantilla, GId_Pais)
        For I = 1 To VarPromedio_Variable.Count
            cVarPromedio_Variable = VarPromedio_Variable.Item(I)
            CmbVariables.Items.Add(cVarPromedio_Variable.Id_VarPromedio_Variable & ".- " & cVarPromedio_Variable.Descripcion)
        Next
        VarPromedio_VarTemp = CapaNegocio.ListarCN.VarPromedio_VarTemp(Id_Plantilla, GId_Pais)
        For I = 1 To VarPromedio_VarTemp.Count
            cVarPromedio_VarTemp = VarPromedio_VarTemp.Item(I)
            CmbVariables.Items.Add(cVarPromedio_VarTemp.Id_VarPromedio_VarTemp & ".- " & cVarPromedio_VarTemp.Descripcion)
        Next
        If CmbVariables.Items.Count > 0 Then
            CmbVariables.SelectedIndex = 0
        End If
    End Sub
    ''' <summary>
    ''' Shows the template's cube, using only the first returned record. Because the boxes are
    ''' cleared first, an empty txtId_Cubo afterwards means no cube exists. BtGrabar_Click then
    ''' inserts a cube, and Llena_Datos_Detalle_Cubo reads no details.
    ''' </summary>
    Private Sub Llena_Datos_Cubo()
        Dim Cubos As Collection, Cubo As CuboOBD
        txtId_Cubo.Text = ""
        txtCabecera.Text = ""
        txtSeparador.Text = ""
        Cubos = CapaNegocio.ListarCN.Cubo(GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex), GId_Pais)
        If Cubos.Count > 0 Then
            Cubo = Cubos.Item(1)
            txtId_Cubo.Text = Cubo.Id_Cubo
            txtCabecera.Text = Cubo.Cabecera
            txtSeparador.Text = Cubo.Separador
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the grid from the header row down. Column 0 holds Id_Detalle_Cubo at width 0, so it
    ''' is hidden but still read back on click. Details are read only when txtId_Cubo is set, so
    ''' Llena_Datos_Cubo must run first.
    ''' </summary>
    Private Sub Llena_Datos_Detalle_Cubo()
        Dim Detalles_cubo As Collection, cDetalle_Cubo As Detalle_CuboOBD
        Grilla.Clear()
        Grilla.Rows = 1
        Grilla.set_TextMatrix(0, 0, "")
        Grilla.set_TextMatrix(0, 1, "Código Origen")
        Grilla.set_TextMatrix(0, 2, "Acronimo")
        Grilla.set_ColWidth(0, 0)
        Grilla.set_ColWidth(1, 2000)
        Grilla.set_ColWidth(2, 2000)
        If txtId_Cubo.Text <> "" Then
            Detalles_cubo = CapaNegocio.ListarCN.Detalle_Cubo(txtId_Cubo.Text)
            For I = 1 To Detalles_cubo.Count
                cDetalle_Cubo = Detalles_cubo.Item(I)
                ' Growing Rows by one makes Rows - 1 the new last row; with 3 details the grid
                ' ends at 4 rows, with data in rows 1 to 3.
                Grilla.Rows = Grilla.Rows + 1
                Grilla.set_TextMatrix(Grilla.Rows - 1, 0, cDetalle_Cubo.Id_Detalle_Cubo)
                Grilla.set_TextMatrix(Grilla.Rows - 1, 1, cDetalle_Cubo.Id_Codigo_Origen)
                Grilla.set_TextMatrix(Grilla.Rows - 1, 2, cDetalle_Cubo.Acronimo)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Emptying txtId_Detalle_Cubo makes the next BtGrabar_Click insert a new detail with id 0
    ''' instead of modifying the selected one.
    ''' </summary>
    Private Sub BtAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtAgregar.Click
        BtGrabar.Visible = True
        txtId_Detalle_Cubo.Text = ""
        txtAcronimo.Text = ""
        txtAcronimo.ReadOnly = False
    End Sub
    Private Sub BtEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtEditar.Click
        ' txtId_Detalle_Cubo is set only by a grid click, so a detail row must be selected first.
        If txtId_Detalle_Cubo.Text = "" Then
            MsgBox("Debe seleccionar un elemento para poder modificarlo", MsgBoxStyle.Critical, "Alerta Temprana ")
            Exit Sub
        End If
        txtAcronimo.ReadOnly = False
        BtGrabar.Visible = True
    End Sub
    Private Sub BtEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtEliminar.Click
        If txtId_Detalle_Cubo.Text = "" Then
            MsgBox("Debe seleccionar un elemento para poder eliminarlo", MsgBoxStyle.Critical, "Alerta Temprana ")
            Exit Sub
        End If
        If MsgBox("¿Esta seguro de eliminar este item?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Alerta Temprana ") = MsgBoxResult.No Then
            Exit Sub
        End If
        CapaNegocio.EliminarCN.Detalle_Cubo(txtId_Detalle_Cubo.Text, 0, "", "")
        ' Clearing the selection keeps Edit, Delete and Insert from acting on the removed row
        ' until another row is clicked.
        txtId_Detalle_Cubo.Text = ""
        txtAcronimo.Text = ""
        txtAcronimo.ReadOnly = True
        Llena_Datos_Detalle_Cubo()
    End Sub
    Private Sub BtSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtSalir.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Opens a blank grid row at Fila without saving anything, shifting rows from Fila down by one
    ''' place. Example with details in rows 1 to 3 and Fila 2: Rows becomes 5, row 4 takes row 3,
    ''' row 3 takes row 2, and row 2 is blanked. txtId_Detalle_Cubo still holds the clicked detail's
    ''' id, which BtGrabarInsert_Click sends.
    ''' </summary>
    Private Sub BtInsertar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtInsertar.Click
        If txtId_Detalle_Cubo.Text = "" Then
            MsgBox("Debe seleccionar un elemento para poder inserta arriba de el", MsgBoxStyle.Critical, "Alerta Temprana ")
            Exit Sub
        End If
        Grilla.Rows = Grilla.Rows + 1
        For I = Grilla.Rows - 1 To Fila Step -1
            Grilla.set_TextMatrix(I, 0, Grilla.get_TextMatrix(I - 1, 0))
            Grilla.set_TextMatrix(I, 1, Grilla.get_TextMatrix(I - 1, 1))
            Grilla.set_TextMatrix(I, 2, Grilla.get_TextMatrix(I - 1, 2))
        Next
        Grilla.set_TextMatrix(Fila, 0, "")
        Grilla.set_TextMatrix(Fila, 1, "")
        Grilla.set_TextMatrix(Fila, 2, "")
        txtAcronimo.Text = ""
        txtAcronimo.ReadOnly = False
        BtGrabarInsert.Visible = True
    End Sub
    ''' <summary>
    ''' Saves the row opened by BtInsertar_Click through AgregarCN.Detalle_Cubo, passing the
    ''' selected detail's id and 4 as the last argument, where BtGrabar_Click passes 0 and 1. It
    ''' exits without a message when no detail is selected. The reload then replaces the blank
    ''' placeholder row with stored data.
    ''' </summary>
    Private Sub BtGrabarInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtGrabarInsert.Click
        Dim Cod_Variable As String
        ' Takes the code before the first ".-"; for "CTA01.- Caja" InStr returns 6 and Mid keeps
        ' the first 5 characters, "CTA01".
        Cod_Variable = Trim(Mid(CmbVariables.Text, 1, InStr(1, CmbVariables.Text, ".-") - 1))
        If txtAcronimo.Text = "" Then
            MsgBox("Debe colocar un Código de salida para el Cubo", MsgBoxStyle.Information, "Alerta Temprana ")
            txtAcronimo.Focus()
            Exit Sub
        End If
        If txtId_Detalle_Cubo.Text = "" Then
            Exit Sub
        End If
        CapaNegocio.AgregarCN.Detalle_Cubo(txtId_Detalle_Cubo.Text, txtId_Cubo.Text, Cod_Variable, txtAcronimo.Text, 4)
        txtAcronimo.Text = ""
        txtAcronimo.ReadOnly = True
        BtGrabarInsert.Visible = False
        Llena_Datos_Detalle_Cubo()
    End Sub
    ''' <summary>
    ''' Saves the cube first, then the detail. Header and separator are required. The cube is
    ''' inserted when txtId_Cubo is empty, taking the new id from the first returned record;
    ''' otherwise it is modified.
    ''' </summary>
    Private Sub BtGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtGrabar.Click
        Dim Cubos As Collection, Cubo As CuboOBD, Cod_Variable As String
        If txtCabecera.Text = "" Then
            MsgBox("Debe colocar texto para la cabecera", MsgBoxStyle.Information, "Alerta Temprana ")
            txtCabecera.Focus()
            Exit Sub
        End If
        If txtSeparador.Text = "" Then
            MsgBox("Debe colocar caracter para el separador", MsgBoxStyle.Information, "Alerta Temprana ")
            txtSeparador.Focus()
            Exit Sub
        End If
        If txtId_Cubo.Text = "" Then
            Cubos = CapaNegocio.AgregarCN.Cubo(0, txtCabecera.Text, txtSeparador.Text, GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex), GId_Pais)
            If Cubos.Count > 0 Then
                Cubo = Cubos.Item(1)
                txtId_Cubo.Text = Cubo.Id_Cubo
            End If
        Else
            CapaNegocio.ModificarCN.Cubo(txtId_Cubo.Text, txtCabecera.Text, txtSeparador.Text, GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex), GId_Pais)
        End If
        Cod_Variable = Trim(Mid(CmbVariables.Text, 1, InStr(1, CmbVariables.Text, ".-") - 1))
        ' The cube is already saved at this point, so an empty acronym stops only the detail save.
        If txtAcronimo.Text = "" Then
            MsgBox("Debe colocar un Código de salida para el Cubo", MsgBoxStyle.Information, "Alerta Temprana ")
            txtAcronimo.Focus()
            Exit Sub
        End If
        ' No selected detail means an insert with id 0, as after BtAgregar_Click; otherwise the
        ' selected row is modified with the current code and acronym.
        If txtId_Detalle_Cubo.Text = "" Then
            CapaNegocio.AgregarCN.Detalle_Cubo(0, txtId_Cubo.Text, Cod_Variable, txtAcronimo.Text, 1)
        Else
            CapaNegocio.ModificarCN.Detalle_Cubo(txtId_Detalle_Cubo.Text, txtId_Cubo.Text, Cod_Variable, txtAcronimo.Text)
        End If
        txtAcronimo.Text = ""
        txtAcronimo.ReadOnly = True
        BtGrabar.Visible = False
        ' Reloading the cube before the details keeps txtId_Cubo current for the detail query.
        Llena_Datos_Cubo()
        Llena_Datos_Detalle_Cubo()
    End Sub
    ''' <summary>
    ''' Any click leaves edit mode. The header row and rows with an empty source code, such as the
    ''' blank row from BtInsertar_Click, select nothing, so Fila and the text boxes keep their
    ''' previous values.
    ''' </summary>
    Private Sub Grilla_ClickEvent(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Grilla.ClickEvent
        txtAcronimo.ReadOnly = True
        BtGrabar.Visible = False
        BtGrabarInsert.Visible = False
        If Grilla.Row = 0 Then
            Exit Sub
        End If
        If Grilla.get_TextMatrix(Grilla.Row, 1) <> "" Then
            Fila = Grilla.Row
            txtId_Detalle_Cubo.Text = Grilla.get_TextMatrix(Grilla.Row, 0)
            txtAcronimo.Text = Grilla.get_TextMatrix(Grilla.Row, 2)
            ' Selects the first combo item whose code equals the row's source code, so a code
            ' present in several sources matches the earliest one in Llena_Combo_Variables order.
            ' If none matches, the previous selection stays. DoEvents lets the form process
            ' messages during the scan.
            For I As Int16 = 0 To CmbVariables.Items.Count - 1
                Application.DoEvents()
                If Grilla.get_TextMatrix(Grilla.Row, 1) = Trim(Mid(GetItemString(CmbVariables, I), 1, InStr(1, GetItemString(CmbVariables, I), ".-") - 1)) Then
                    CmbVariables.SelectedIndex = I
                    Exit For
                End If
            Next
        End If
    End Sub
    Private Sub cmbPlantilla_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPlantilla.SelectedIndexChanged
        ' The selected detail belongs to the previous template, so a new selection is required.
        txtId_Detalle_Cubo.Text = ""
        txtAcronimo.Text = ""
        txtAcronimo.ReadOnly = True
        ' Hiding both save buttons drops any pending add, edit or insert.
        BtGrabar.Visible = False
        BtGrabarInsert.Visible = False
        ' The cube is loaded before the details because the detail query reads txtId_Cubo.
        Llena_Datos_Cubo()
        Llena_Datos_Detalle_Cubo()
        Llena_Combo_Variables()
    End Sub
End Class
