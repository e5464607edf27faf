''' <summary>
''' Shows a text read-only: the caller sets Text, Frame1.Text and TxtMensaje.Text and calls
''' ShowDialog.
''' </summary>
Public Class Detalle_Promedios

    Private Sub Detalle_Promedios_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BtSalir.Image = My.Resources.Resource1.Salir
        ToolTip1.SetToolTip(BtSalir, BuscaIdioma(67, "Salir"))
    End Sub

    Private Sub BtSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtSalir.Click
        Me.Close()
    End Sub
End Class
