''' <summary>
''' Edits the formula in GFormula of the indicator described by GDescripcionFormula. Aceptar
''' leaves the edited formula in GFormula; closing otherwise leaves it empty, so the caller keeps
''' the formula it had.
''' </summary>
Public Class AdmEditorFormula

    Private Sub AdmEditorFormula_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BtAceptar.Image = My.Resources.Resource1.aceptar
        BtSalir.Image = My.Resources.Resource1.Salir
        ToolTip1.SetToolTip(BtAceptar, Idioma.BuscaIdioma(185, "Aceptar"))
        ToolTip1.SetToolTip(BtSalir, Idioma.BuscaIdioma(67, "Salir"))
        LblFormula.Text = Idioma.BuscaIdioma(88, "Formula") & " :"
        Me.Text = Idioma.BuscaIdioma(0, Me.Text)
    End Sub

    Private Sub AdmEditorFormula_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If Not Me.Visible Then Exit Sub
        LblDescripcion.Text = GDescripcionFormula
        TxtFormula.Text = GFormula
        GFormula = ""
        Me.ActiveControl = TxtFormula
    End Sub

    Private Sub BtAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtAceptar.Click
        GFormula = Trim(TxtFormula.Text)
        Me.Close()
    End Sub

    Private Sub BtSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtSalir.Click
        Me.Close()
    End Sub
End Class
