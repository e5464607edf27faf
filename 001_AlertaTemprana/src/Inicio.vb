''' <summary>
''' Shows the country name from GPais and captions looked up through BuscaIdioma, loads two Flash
''' logos only when their files exist, and closes when Aceptar is clicked.
''' </summary>
Public Class Inicio

    Private Sub Inicio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        NombrePais.Text = GPais
        BtAceptar.Text = BuscaIdioma(185, "Aceptar")
        ' RGB yields an OLE colour integer, which FromOle turns into a .NET Color.
        NombrePais.ForeColor = ColorTranslator.FromOle(RGB(96, 94, 93))
        ' The build suffix is appended after the BuscaIdioma lookup, so it is never translated.
        LblVersion.Text = BuscaIdioma(716, "Versión 4.0") & "         Build: 19.10.2010"
        Label1.Text = BuscaIdioma(6, Label1.Text)
        Label3.Text = BuscaIdioma(7, Label3.Text)
        Label2.Text = BuscaIdioma(8, Label2.Text)
        TxtMensaje.Text = BuscaIdioma(9, TxtMensaje.Text)
        ' Dir returns an empty string for a missing file, which leaves the Flash Movie unchanged.
        If Dir(My.Application.Info.DirectoryPath & "\Swf\Logo.swf") <> "" Then
            flash1.Movie = My.Application.Info.DirectoryPath & "\Swf\Logo.swf"
        End If
        If Dir(My.Application.Info.DirectoryPath & "\Swf\Logo_Renvato.swf") <> "" Then
            Flash2.Movie = My.Application.Info.DirectoryPath & "\Swf\Logo_Renvato.swf"
        End If
        ' Select makes Aceptar the active control before the form is shown.
        Me.BtAceptar.Select()
        Me.BtAceptar.Focus()

    End Sub

    Private Sub BtAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtAceptar.Click
        Me.Close()

    End Sub

    Private Sub Frame1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Frame1.Paint

    End Sub
End Class
