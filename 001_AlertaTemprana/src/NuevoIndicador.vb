''' <summary>
''' Asks AdmIndicadores for the code and description of the indicator it adds: base when its Tag
''' is 2, derived when 1. They come back in GTextoIdIndicador and GTextoIndicador; an empty code
''' means the user gave up.
''' </summary>
Public Class NuevoIndicador

    Private Sub NuevoIndicador_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BtAceptar.Image = My.Resources.Resource1.aceptar
        BtSalir.Image = My.Resources.Resource1.Salir
        ToolTip1.SetToolTip(BtAceptar, Idioma.BuscaIdioma(185, "Aceptar"))
        ToolTip1.SetToolTip(BtSalir, Idioma.BuscaIdioma(67, "Salir"))
        LblCodigo.Text = Idioma.BuscaIdioma(73, LblCodigo.Text)
        LblDescripcion.Text = Idioma.BuscaIdioma(74, LblDescripcion.Text)
    End Sub

    ' Each time the dialog opens it starts empty, so closing it without Aceptar returns no code.
    Private Sub NuevoIndicador_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If Not Me.Visible Then Exit Sub
        GTextoIdIndicador = ""
        GTextoIndicador = ""
        TxtCodigo.Text = ""
        TxtDescripcion.Text = ""
        If AdmIndicadores.Tag = 2 Then
            Me.Text = Idioma.BuscaIdioma(0, "Nuevo Indicador Base")
        Else
            Me.Text = Idioma.BuscaIdioma(0, "Nuevo Indicador Derivado")
        End If
        Me.ActiveControl = TxtCodigo
    End Sub

    Private Sub BtAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtAceptar.Click
        If Trim(TxtCodigo.Text) = "" Then
            MsgBox(Idioma.BuscaIdioma(327, "Debe completar el campo Codigo"), MsgBoxStyle.Information, "Alerta Temprana ")
            TxtCodigo.Focus()
        ElseIf Trim(TxtDescripcion.Text) = "" Then
            MsgBox(Idioma.BuscaIdioma(330, "Debe completar el campo Descripción"), MsgBoxStyle.Information, "Alerta Temprana ")
            TxtDescripcion.Focus()
        Else
            GTextoIdIndicador = Trim(TxtCodigo.Text)
            GTextoIndicador = Trim(TxtDescripcion.Text)
            Me.Close()
        End If
    End Sub

    Private Sub BtSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtSalir.Click
        Me.Close()
    End Sub
End Class
