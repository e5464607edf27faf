' Edits the help entries for the current country (GId_Pais) as five fixed rows, each with an
' enabled checkbox, a description and a URL. On load the form translates its captions, passes the
' save button to the admin-menu check, and fills the rows from the listed records. Saving writes
' all five rows back, keyed 1 to 5.
Imports CapaNegocio
Imports ObjetosBD
Public Class AdmAyuda

    Private Sub AdmAyuda_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BtGrabar.Image = My.Resources.Resource1.Grabar
        BtSalir.Image = My.Resources.Resource1.Salir

        Text = Idioma.BuscaIdioma(37, "")

        Validaciones.Valida_Menu_Administracion(BtGrabar)

        Label1.Text = Idioma.BuscaIdioma(64, Label1.Text)
        Label2.Text = Idioma.BuscaIdioma(65, Label2.Text)

        ' All five checkbox captions share text key 68, and each falls back to its own designer
        ' text.
        ChkActivado_0.Text = Idioma.BuscaIdioma(68, ChkActivado_0.Text)
        ChkActivado_1.Text = Idioma.BuscaIdioma(68, ChkActivado_1.Text)
        ChkActivado_2.Text = Idioma.BuscaIdioma(68, ChkActivado_2.Text)
        ChkActivado_3.Text = Idioma.BuscaIdioma(68, ChkActivado_3.Text)
        ChkActivado_4.Text = Idioma.BuscaIdioma(68, ChkActivado_4.Text)

        ' Setup the ToolTip text for the Object.
        ToolTip1.SetToolTip(BtGrabar, Idioma.BuscaIdioma(66, "Grabar"))
        ToolTip1.SetToolTip(BtSalir, Idioma.BuscaIdioma(67, "Salir"))
        Cargar_Datos()
    End Sub

    Private Sub BtSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtSalir.Click
        Me.Close()
    End Sub

    Private Sub Cargar_Datos()
        Dim ColAyuda As Collection
        Dim unAyudaOBD As AyudaOBD = Nothing

        ' The Collection is 1-based, so item i fills row i-1. Items past the fifth are ignored,
        ' and rows with no matching item keep their designer values.
        ColAyuda = ListarCN.Ayuda(GId_Pais)

        For i As Integer = 1 To ColAyuda.Count
            unAyudaOBD = CType(ColAyuda.Item(i), AyudaOBD)
            Select Case i
                Case 1
                    ' Estado is cast straight to CheckState, so 0 is unchecked, 1 is checked and 2
                    ' is indeterminate.
                    ChkActivado_0.CheckState = CType(unAyudaOBD.Estado, CheckState)
                    txtDescripcion_0.Text = unAyudaOBD.Descripcion
                    txtUrl_0.Text = unAyudaOBD.Url
                Case 2
                    ChkActivado_1.CheckState = CType(unAyudaOBD.Estado, CheckState)
                    txtDescripcion_1.Text = unAyudaOBD.Descripcion
                    txtUrl_1.Text = unAyudaOBD.Url
                Case 3
                    ChkActivado_2.CheckState = CType(unAyudaOBD.Estado, CheckState)
                    txtDescripcion_2.Text = unAyudaOBD.Descripcion
                    txtUrl_2.Text = unAyudaOBD.Url
                Case 4
                    ChkActivado_3.CheckState = CType(unAyudaOBD.Estado, CheckState)
                    txtDescripcion_3.Text = unAyudaOBD.Descripcion
                    txtUrl_3.Text = unAyudaOBD.Url
                Case 5
                    ChkActivado_4.CheckState = CType(unAyudaOBD.Estado, CheckState)
                    txtDescripcion_4.Text = unAyudaOBD.Descripcion
                    txtUrl_4.Text = unAyudaOBD.Url
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Rows are paired by list position when loading but by fixed id when saving (row i gets id
    ''' i+1). A record loaded as the second item is therefore saved under id 2, whatever id it came
    ''' from.
    ''' </summary>
    Private Sub BtGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtGrabar.Click
        For i As Integer = 0 To 4
            Select Case i
                ' Only the description is trimmed; the URL is saved as typed, and CInt reverses
                ' the load-time CheckState cast.
                Case 0 : AgregarCN.Ayuda(1, Trim(txtDescripcion_0.Text), txtUrl_0.Text, GId_Pais, CInt(ChkActivado_0.CheckState))
                Case 1 : AgregarCN.Ayuda(2, Trim(txtDescripcion_1.Text), txtUrl_1.Text, GId_Pais, CInt(ChkActivado_1.CheckState))
                Case 2 : AgregarCN.Ayuda(3, Trim(txtDescripcion_2.Text), txtUrl_2.Text, GId_Pais, CInt(ChkActivado_2.CheckState))
                Case 3 : AgregarCN.Ayuda(4, Trim(txtDescripcion_3.Text), txtUrl_3.Text, GId_Pais, CInt(ChkActivado_3.CheckState))
                Case 4 : AgregarCN.Ayuda(5, Trim(txtDescripcion_4.Text), txtUrl_4.Text, GId_Pais, CInt(ChkActivado_4.CheckState))
            End Select
        Next
        ' This message appears after the loop no matter what the five AgregarCN.Ayuda calls
        ' returned.
        MsgBox(Idioma.BuscaIdioma(500, "Registros grabados"), MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Alerta Temprana ")
    End Sub
End Class
