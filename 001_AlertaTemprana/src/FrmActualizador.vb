''' <summary>
''' Shows a notice whose link points to Globales.GUrl; clicking it opens that address and then ends
''' the program.
''' </summary>
Public Class FrmActualizador

    Private Sub FrmActualizador_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Lbtitulo.Text = Idioma.BuscaIdioma(58, "ATENCION")
        LinkLabel.Text = Idioma.BuscaIdioma(57, "Descargar")
        LblMensaje.Text = Idioma.BuscaIdioma(56, "Descargar")
        ToolTip1.SetToolTip(LinkLabel, Globales.GUrl)
    End Sub

    Private Sub LinkLabel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel.LinkClicked
        Process.Start(Globales.GUrl)
        ' This exits the whole application, not just this form, once the download address has been
        ' launched.
        Application.Exit()
    End Sub

End Class
