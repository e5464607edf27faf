' Maintains the list of cooperative types for the current country, GId_Pais, through ListarCN,
' AgregarCN, ModificarCN and EliminarCN. On load the form sets button images, fills labels and
' tooltips from BuscaIdioma using each literal as the default, applies the menu permissions and
' fills the grid. Whether txtCodigo is enabled is the shared state: BtGrabar reads it to choose
' between insert and update. Every successful save or delete reloads the grid, and the reload
' clears and locks the text boxes again.
Imports CapaNegocio

Public Class AdmTipoCooperativa
    Private Sub AdmTipoCooperativa_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BtAgregar.Image = My.Resources.Resource1.Nuevo
        BtEditar.Image = My.Resources.Resource1.Editar
        BtEliminar.Image = My.Resources.Resource1.Borrar
        BtGrabar.Image = My.Resources.Resource1.Grabar
        BtSalir.Image = My.Resources.Resource1.Salir

        'Textos
        Me.Text = BuscaIdioma(32, Me.Text)
        Label1.Text = BuscaIdioma(73, "Codigo")
        Label2.Text = BuscaIdioma(74, "Descripcion")
        'Tooltip
        ToolTip1.SetToolTip(BtAgregar, BuscaIdioma(75, "Agregar"))
        ToolTip1.SetToolTip(BtEditar, BuscaIdioma(79, "Editar"))
        ToolTip1.SetToolTip(BtGrabar, BuscaIdioma(66, "Grabar"))
        ToolTip1.SetToolTip(BtEliminar, BuscaIdioma(55, "Eliminar"))
        ToolTip1.SetToolTip(BtSalir, BuscaIdioma(67, "Salir"))

        ' Only the four buttons that change data go through Valida_Menu_Administracion, so BtSalir
        ' stays as designed.
        Valida_Menu_Administracion(BtAgregar)
        Valida_Menu_Administracion(BtEditar)
        Valida_Menu_Administracion(BtGrabar)
        Valida_Menu_Administracion(BtEliminar)
        Llena_Grilla()
    End Sub
    Private Sub Llena_Grilla()
        Grilla.Clear()
        ' Row 0 holds the headers and row 1 takes the first record; each record is written to the
        ' last row before a new row is added, so three types give Rows = 5 (the header, three data
        ' rows and one blank row), and none gives a header and one blank row.
        Grilla.Rows = 2
        Grilla.set_TextMatrix(0, 0, BuscaIdioma(73, "Código"))
        Grilla.set_TextMatrix(0, 1, BuscaIdioma(74, "Descripcion"))

        Grilla.set_ColWidth(0, 600)
        Grilla.set_ColWidth(1, 7000)

        Grilla.set_ColAlignment(0, 0)
        Grilla.set_ColAlignment(1, 0)

        ' Both handlers that save or delete call this method, so clearing and disabling the boxes
        ' here returns the form to view mode afterwards.
        txtCodigo.Enabled = False
        txtDescripcion.Enabled = False

        txtCodigo.Text = ""
        txtDescripcion.Text = ""

        Dim Tipo_Cooperativa As Collection
        Dim T_Cooperativa As ObjetosBD.Tipo_CooperativaOBD

        Tipo_Cooperativa = ListarCN.Tipo_Cooperativas(GId_Pais)
        For i = 1 To Tipo_Cooperativa.Count
            T_Cooperativa = Tipo_Cooperativa(i)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 0, T_Cooperativa.Id_Tipo_Cooperativa)
            Grilla.set_TextMatrix(Grilla.Rows - 1, 1, T_Cooperativa.Descripcion)
            Grilla.Rows = Grilla.Rows + 1
        Next

    End Sub

    Private Sub BtSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtSalir.Click
        Close()
    End Sub

    Private Sub BtAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtAgregar.Click
        ' An enabled txtCodigo marks add mode, which BtGrabar reads to insert instead of update.
        txtCodigo.Enabled = True
        txtDescripcion.Enabled = True
        txtCodigo.Text = ""
        txtDescripcion.Text = ""
    End Sub

    Private Sub BtEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtEditar.Click

        If Trim(txtCodigo.Text) = "" Then
            MsgBox(BuscaIdioma(522, "Seleccione un registro para Editar"), vbInformation, "Alerta Temprana ")
            Exit Sub
        End If

        ' A locked code with an open description marks edit mode, so BtGrabar sends the change to
        ' ModificarCN.
        txtCodigo.Enabled = False
        txtDescripcion.Enabled = True
    End Sub

    Private Sub BtGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtGrabar.Click
        Dim Id As Integer

        If txtDescripcion.Text = "" Then
            MsgBox(BuscaIdioma(427, "Ingrese todos los Datos requeridos"), vbInformation, "Alerta Temprana ")
            Exit Sub
        End If


        ' An empty code becomes Id 0; any other text goes through implicit conversion, so a
        ' non-numeric code raises a conversion error.
        If txtCodigo.Text <> "" Then
            Id = txtCodigo.Text
        Else
            Id = 0
        End If

        ' The flag is set by BtAgregar and cleared by BtEditar, a grid click and Llena_Grilla.
        If txtCodigo.Enabled = True Then
            AgregarCN.Tipo_Cooperativa(Id, txtDescripcion.Text, GId_Pais)
        Else
            ModificarCN.Tipo_Cooperativa(Id, txtDescripcion.Text, GId_Pais)
        End If

        MsgBox(BuscaIdioma(271, "Registro Ingresado"), vbInformation, "Alerta Temprana ")
        Llena_Grilla()
    End Sub

    Private Sub BtEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtEliminar.Click

        If txtCodigo.Text = "" Then
            MsgBox(BuscaIdioma(523, "Seleccione un Registro para ser Borrado"))
            Exit Sub
        End If

        If MsgBox(BuscaIdioma(661, "¿Esta Seguro de Borrar este registro?"), vbYesNo + vbQuestion) = vbYes Then
            Dim Tipos_Cooperativas As Collection
            Dim Tip_Cooperativas As ObjetosBD.Tipo_CooperativaOBD

            ' Any entry with a non-zero Contador stops the delete and reports that count; an empty
            ' collection lets the delete go ahead.
            Tipos_Cooperativas = CapaNegocio.ValidarCN.Numero_Evaluaciones_por_Tipo_Cooperativa(txtCodigo.Text, GId_Pais)
            For i = 1 To Tipos_Cooperativas.Count
                Tip_Cooperativas = Tipos_Cooperativas(i)
                If Tip_Cooperativas.Contador <> 0 Then
                    MsgBox("El Tipo de Institución esta Relacionado con  " & Tip_Cooperativas.Contador & " Institucion(es). Debe cambiar el 'Tipo de Institución' a la(s) Institucion(es) correspondientes", vbInformation, "Alerta Temprana ")
                    Exit Sub
                End If
            Next


            EliminarCN.Tipo_Cooperativa(txtCodigo.Text, "", GId_Pais)
            MsgBox(BuscaIdioma(270, "Registro Eliminado"), vbInformation, "Alerta Temprana ")
            Llena_Grilla()
        End If
    End Sub

    Private Sub Grilla_ClickEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles Grilla.ClickEvent

        ' A blank code cell is the trailing blank row that Llena_Grilla leaves, so the click is
        ' ignored.
        If Grilla.get_TextMatrix(Grilla.Row, 0) = "" Then
            Exit Sub
        End If

        ' A selected row can only be viewed until BtEditar opens the description.
        txtCodigo.Enabled = False
        txtDescripcion.Enabled = False

        txtCodigo.Text = Grilla.get_TextMatrix(Grilla.Row, 0)
        txtDescripcion.Text = Grilla.get_TextMatrix(Grilla.Row, 1)

    End Sub
End Class
