''' <summary>
''' Asks what to print. The caller sets the text of _OptInforme_1, calls ShowDialog and reads
''' GSeleccionReporte: the number of the chosen option, or -1 when the user leaves without one.
''' </summary>
Public Class FrmSeleccionReporte

    Private Sub FrmSeleccionReporte_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BtAceptar.Image = My.Resources.Resource1.aceptar
        BtSalir.Image = My.Resources.Resource1.Salir
        Me.Text = BuscaIdioma(51, "Imprimir")
        Frame1.Text = BuscaIdioma(0, Frame1.Text)
        _OptInforme_0.Text = BuscaIdioma(0, _OptInforme_0.Text)
        ToolTip1.SetToolTip(BtAceptar, BuscaIdioma(185, "Aceptar"))
        ToolTip1.SetToolTip(BtSalir, BuscaIdioma(67, "Salir"))
    End Sub

    ' Each showing starts as a cancel, so closing the window any other way than Aceptar stops the
    ' print.
    Private Sub FrmSeleccionReporte_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then GSeleccionReporte = -1
    End Sub

    Private Sub BtAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtAceptar.Click
        GSeleccionReporte = IIf(_OptInforme_0.Checked, 0, 1)
        Me.Close()
    End Sub

    Private Sub BtSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtSalir.Click
        Me.Close()
    End Sub
End Class
