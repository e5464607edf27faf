' Lets the user manage markers grouped by template. On load it translates captions and tooltips,
' fills a template combo, and builds a two-level tree of the markers for the selected template.
' Each combo item stores its template id as item data, and GetItemData reads it back for listing,
' deleting and opening the dialog. Group nodes carry an empty Tag and marker nodes carry the
' marker id. Deleting reloads the tree, while add and edit set fields on FrmMarcadores and open it
' modally with mode 1 or 2.
Imports ObjetosBD
Imports CapaNegocio
Imports Microsoft.VisualBasic.Compatibility.VB6
Public Class AdmMarcadores

    Private Sub AdmMarcadores_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        BtAgregar.Image = My.Resources.Resource1.Nuevo
        BtEditar.Image = My.Resources.Resource1.Editar
        BtEliminar.Image = My.Resources.Resource1.Borrar
        BtSalir.Image = My.Resources.Resource1.Salir

        Me.Text = Idioma.BuscaIdioma(109, Me.Text)
        Label1.Text = Idioma.BuscaIdioma(49, Label1.Text)

        ToolTip1.SetToolTip(BtAgregar, Idioma.BuscaIdioma(75, "Agregar"))
        ToolTip1.SetToolTip(BtEditar, Idioma.BuscaIdioma(79, "Editar"))
        ToolTip1.SetToolTip(BtEliminar, Idioma.BuscaIdioma(55, "Eliminar"))
        ToolTip1.SetToolTip(BtSalir, Idioma.BuscaIdioma(67, "Salir"))

        Llena_Combo_Plantilla()
        ' When the combo got a selection, SelectedIndexChanged has already built the tree, so this
        ' call rebuilds it from the same data.
        Llena_Arbol()
    End Sub

    Private Sub Llena_Combo_Plantilla()
        Dim ColParaPlantilla As Collection, Cont As Integer
        Dim PlantillaOB As PlantillaOBD

        cmbPlantilla.Items.Clear()
        ColParaPlantilla = ListarCN.Listar_Plantilla_Usuario(GId_Usuario, GId_Pais, 0)
        For Cont = 1 To ColParaPlantilla.Count
            PlantillaOB = ColParaPlantilla.Item(Cont)
            cmbPlantilla.Items.Add(PlantillaOB.Id_Plantilla & ".- " & _
                    PlantillaOB.Descripcion)
            ' The collection is 1-based and the combo is 0-based. The first template (Cont = 1)
            ' therefore sits at combo index 0, and its id must be stored at that index.
            SetItemData(cmbPlantilla, Cont - 1, PlantillaOB.Id_Plantilla)
        Next
        ' Selects the first template when there is one. Changing the index raises SelectedIndexChanged,
        ' which already fills the tree.
        If cmbPlantilla.Items.Count > 0 Then cmbPlantilla.SelectedIndex = 0
    End Sub

  

    Private Sub BtSalir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtSalir.Click
        Me.Close()
    End Sub

    Private Sub BtEliminar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtEliminar.Click
        ' An empty Tag marks a group node, so this rejects both having no selection and having a
        ' group heading selected.
        If Arbol.SelectedNode Is Nothing OrElse Arbol.SelectedNode.Tag = "" Then
            MsgBox(Idioma.BuscaIdioma(360, "Debe Seleccionar un Marcador"), MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Alerta Temprana ")
            Exit Sub
        End If

        If MsgBox(Idioma.BuscaIdioma(652, "¿Desea eliminar el Marcador?"), MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' Only the marker id, user, current template id and country carry data here. The
            ' string and numeric fields are passed empty or zero.
            EliminarCN.Marcador(Arbol.SelectedNode.Tag, "", "", "", "", "", 0, GId_Usuario, GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex), GId_Pais)
            MsgBox(Idioma.BuscaIdioma(445, "Marcador ha sido Eliminado"), MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Alerta Temprana ")
            Llena_Arbol()
        End If

    End Sub

    Private Sub BtEditar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtEditar.Click
        If Arbol.SelectedNode Is Nothing OrElse Arbol.SelectedNode.Tag = "" Then
            MsgBox(Idioma.BuscaIdioma(360, "Debe Seleccionar un Marcador"), MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Alerta Temprana ")
            Exit Sub
        End If
        FrmMarcadores.AuxId_Plantilla = GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex)
        FrmMarcadores.AuxId_Marcador = Arbol.SelectedNode.Tag
        FrmMarcadores.AuxTipo_Mantencion = 2
        FrmMarcadores.ShowDialog()
    End Sub

    Private Sub BtAgregar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtAgregar.Click
        FrmMarcadores.AuxId_Plantilla = GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex)
        FrmMarcadores.AuxTipo_Mantencion = 1
        FrmMarcadores.ShowDialog()
    End Sub

   
    Private Sub cmbPlantilla_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbPlantilla.SelectedIndexChanged
        Llena_Arbol()
    End Sub

    Public Sub Llena_Arbol()
        Dim ColPromedio As Collection
        Dim Cont As Integer
        Dim DatosPromedio As MarcadorOBD
        Dim AuxDesc2 = ""

        Arbol.Nodes.Clear()
        ' With no template selected, the tree stays empty, and GetItemData is never called with
        ' index -1.
        If cmbPlantilla.SelectedIndex < 0 Then Exit Sub

        ColPromedio = ListarCN.Marcadores(GId_Usuario, GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex), GId_Pais)
        For Cont = 1 To ColPromedio.Count
            DatosPromedio = ColPromedio.Item(Cont)
            ' Grouping compares each row only with the previous one, so rows must arrive ordered
            ' by Descripcion2. For example, rows A, A, B give parent A with two children and
            ' parent B with one.
            If DatosPromedio.Descripcion2 <> AuxDesc2 Then
                Arbol.Nodes.Add(DatosPromedio.Descripcion2, DatosPromedio.Descripcion2).Tag = ""
                ' Find searches the whole tree by key and takes the first match, which is the
                ' parent added on the line above. The child's key and Tag are both the marker id.
                Arbol.Nodes.Find(DatosPromedio.Descripcion2, True)(0).Nodes.Add(DatosPromedio.Id_Marcador, DatosPromedio.Id_Marcador & " - " & DatosPromedio.Descripcion).Tag = DatosPromedio.Id_Marcador
                AuxDesc2 = DatosPromedio.Descripcion2
            Else
                ' This row has the same group as the previous one, so it is appended under the
                ' existing parent found by key.
                Arbol.Nodes.Find(DatosPromedio.Descripcion2, True)(0).Nodes.Add(DatosPromedio.Id_Marcador, DatosPromedio.Id_Marcador & " - " & DatosPromedio.Descripcion).Tag = DatosPromedio.Id_Marcador
            End If
        Next

    End Sub

End Class
