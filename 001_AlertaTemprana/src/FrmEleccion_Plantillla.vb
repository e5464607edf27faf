''' <summary>
''' Lets a user with several current templates choose one. The choice comes back in
''' GId_Plantilla_Usuario and GDescripcion_Plantilla_Usuario ("5.- Base"); leaving without one
''' keeps what the caller put there (0 and "").
''' </summary>
Public Class FrmEleccion_Plantillla

    Private Sub FrmEleccion_Plantillla_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BtAceptar.Image = My.Resources.Resource1.aceptar
        BtSalir.Image = My.Resources.Resource1.Salir
        Me.Text = Idioma.BuscaIdioma(0, Me.Text)
        Label1.Text = Idioma.BuscaIdioma(49, Label1.Text)
        ToolTip1.SetToolTip(BtAceptar, Idioma.BuscaIdioma(185, "Aceptar"))
        ToolTip1.SetToolTip(BtSalir, Idioma.BuscaIdioma(67, "Salir"))

        ' The same list as FrmAbrirMetasMonitoreo.Busca_Plantilla_Usuario reads, with no item
        ' chosen beforehand.
        cmbPlantilla.Items.Clear()
        Dim Lista As Collection = ListarCN.Listar_Plantilla_Usuario(GId_Usuario, GId_Pais, 1)
        For I As Integer = 1 To Lista.Count
            With CType(Lista.Item(I), ObjetosBD.PlantillaOBD)
                cmbPlantilla.Items.Add(.Id_Plantilla & ".- " & .Descripcion)
                VB6.SetItemData(cmbPlantilla, I - 1, .Id_Plantilla)
            End With
        Next
    End Sub

    Private Sub BtAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtAceptar.Click
        If cmbPlantilla.SelectedIndex = -1 Then
            MsgBox(Idioma.BuscaIdioma(363, "Debe seleccionar un registro"), MsgBoxStyle.Information, "Alerta Temprana ")
            Exit Sub
        End If
        GId_Plantilla_Usuario = VB6.GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex)
        GDescripcion_Plantilla_Usuario = cmbPlantilla.SelectedItem.ToString
        Me.Close()
    End Sub

    Private Sub BtSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtSalir.Click
        Me.Close()
    End Sub
End Class
