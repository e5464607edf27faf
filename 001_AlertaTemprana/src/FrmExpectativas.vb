''' <summary>
''' An institution's financial expectations: the accounts and the chosen indicators of up to four
''' evaluations side by side, and the expectation the user writes about them (description, expected
''' date, comment), saved with the periods it looked at. Datos_Expectativas sets txtInstitucion and
''' txtPlantilla (ids in their Tag), AuxId_Evaluacion1..4 and AuxMes1..4 (0 and " " in unused
''' slots) and AuxIndicadores ("12,15,"). Below, the user's saved expectations for the institution
''' and template are listed, and one can be deleted.
''' </summary>
Public Class FrmExpectativas
    Public AuxId_Evaluacion1, AuxId_Evaluacion2, AuxId_Evaluacion3, AuxId_Evaluacion4 As Long
    Public AuxMes1, AuxMes2, AuxMes3, AuxMes4 As String
    Public AuxIndicadores As String

    Private Sub FrmExpectativas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BtGrabar.Image = My.Resources.Resource1.Grabar
        BtEliminar.Image = My.Resources.Resource1.Borrar
        BtSalir.Image = My.Resources.Resource1.Salir
        Me.Text = BuscaIdioma(723, Me.Text)
        Label1.Text = BuscaIdioma(49, Label1.Text)
        Label2.Text = BuscaIdioma(188, Label2.Text)
        Label3.Text = BuscaIdioma(0, Label3.Text)
        Label4.Text = BuscaIdioma(0, Label4.Text)
        Label5.Text = BuscaIdioma(74, Label5.Text)
        Label6.Text = BuscaIdioma(69, Label6.Text)
        Label7.Text = BuscaIdioma(0, Label7.Text)
        Label8.Text = BuscaIdioma(0, Label8.Text)
        Frame2.Text = BuscaIdioma(0, Frame2.Text)
        ToolTip1.SetToolTip(BtGrabar, BuscaIdioma(66, "Grabar"))
        ToolTip1.SetToolTip(BtEliminar, BuscaIdioma(55, "Eliminar"))
        ToolTip1.SetToolTip(BtSalir, BuscaIdioma(67, "Salir"))
        Llena_Grillas()
        Llena_Expectativas()
    End Sub

    ''' <summary>
    ''' Accounts and indicators with one column per period, in slot order; unused slots (id 0)
    ''' keep their column hidden. Indicators show the value with its traffic-light text.
    ''' </summary>
    Private Sub Llena_Grillas()
        Dim Ids() As Long = {AuxId_Evaluacion1, AuxId_Evaluacion2, AuxId_Evaluacion3, AuxId_Evaluacion4}
        Dim Meses() As String = {AuxMes1, AuxMes2, AuxMes3, AuxMes4}
        For Each Grilla As DataGridView In New DataGridView() {GrillaCuentas, GrillaIndicadores}
            Grilla.Columns.Clear()
            Grilla.Columns.Add("Codigo", BuscaIdioma(73, "Código"))
            Grilla.Columns.Add("Descripcion", BuscaIdioma(74, "Descripción"))
            Grilla.Columns(1).Width = 250
            For Periodo As Integer = 0 To 3
                Grilla.Columns.Add("Periodo" & Periodo, Meses(Periodo))
                Grilla.Columns(Periodo + 2).Width = 110
                Grilla.Columns(Periodo + 2).Visible = (Ids(Periodo) <> 0)
            Next
        Next
        For Each Cuenta As ObjetosBD.CuentaOBD In ListarCN.Listar_Cuentas_Expectativas(Ids(0), Ids(1), Ids(2), Ids(3))
            GrillaCuentas.Rows.Add(Cuenta.Id_Cuenta, Cuenta.Descripcion, Format(Cuenta.Valor, "#,##0.00"), Format(Cuenta.Valor2, "#,##0.00"), Format(Cuenta.Valor3, "#,##0.00"), Format(Cuenta.Valor4, "#,##0.00"))
        Next
        For Each Ind As ObjetosBD.Detalle_Evaluacion_IndicadorOBD In ListarCN.Listar_Indicadores_Expectativas(Ids(0), Ids(1), Ids(2), Ids(3), AuxIndicadores)
            GrillaIndicadores.Rows.Add(Ind.Id_Indicador, Ind.Descripcion, Format(Ind.Valor, "#,##0.00") & " " & Ind.TextoSemaforo, Format(Ind.Valor2, "#,##0.00") & " " & Ind.TextoSemaforo2, Format(Ind.Valor3, "#,##0.00") & " " & Ind.TextoSemaforo3, Format(Ind.Valor4, "#,##0.00") & " " & Ind.TextoSemaforo4)
        Next
    End Sub

    ''' <summary>
    ''' The user's saved expectations of this institution and template; the hidden column 0 holds
    ''' Id_Expectativa.
    ''' </summary>
    Private Sub Llena_Expectativas()
        GrillaExpectativas.Columns.Clear()
        GrillaExpectativas.Columns.Add("Id", "")
        GrillaExpectativas.Columns.Add("Creacion", BuscaIdioma(401, "Fecha Creación"))
        GrillaExpectativas.Columns.Add("Fecha", BuscaIdioma(0, "Fecha Expectativa"))
        GrillaExpectativas.Columns.Add("Descripcion", BuscaIdioma(74, "Descripción"))
        GrillaExpectativas.Columns(0).Visible = False
        GrillaExpectativas.Columns(1).Width = 130
        GrillaExpectativas.Columns(2).Width = 130
        GrillaExpectativas.Columns(3).Width = 480
        For Each Expectativa As ObjetosBD.ExpectativaOBD In ListarCN.Expectativas(GId_Usuario, GId_Pais)
            If Expectativa.Id_Plantilla = CInt(txtPlantilla.Tag) And Expectativa.Descripcion_Institucion = txtInstitucion.Text Then
                GrillaExpectativas.Rows.Add(Expectativa.Id_Expectativa, Expectativa.Fecha_Creacion, Expectativa.Fecha_Expectativa, Expectativa.Descripcion)
            End If
        Next
    End Sub

    Private Sub BtGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtGrabar.Click
        If Trim(txtDescripcion.Text) = "" Then
            MsgBox(BuscaIdioma(330, "Debe completar el campo Descripción"), MsgBoxStyle.Information, "Alerta Temprana ")
            txtDescripcion.Focus()
            Exit Sub
        End If
        If Trim(txtComentario.Text) = "" Then
            MsgBox(BuscaIdioma(329, "Debe completar el campo Comentario"), MsgBoxStyle.Information, "Alerta Temprana ")
            txtComentario.Focus()
            Exit Sub
        End If
        ' The periods are saved as Datos_Expectativas listed them (month and year).
        AgregarCN.Expectativas(0, txtDescripcion.Text, txtComentario.Text, Format(Now, "yyyy-MM-dd HH:mm:ss"), Format(dtpFecha.Value, "yyyy-MM-dd"), AuxMes1, AuxMes2, AuxMes3, AuxMes4, CInt(txtInstitucion.Tag), GId_Usuario, CInt(txtPlantilla.Tag), GId_Pais)
        MsgBox(BuscaIdioma(720, "Se ha grabado el dato"), MsgBoxStyle.Information, "Alerta Temprana ")
        txtDescripcion.Text = ""
        txtComentario.Text = ""
        Llena_Expectativas()
    End Sub

    Private Sub BtEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtEliminar.Click
        If GrillaExpectativas.CurrentRow Is Nothing Then
            MsgBox(BuscaIdioma(363, "Debe seleccionar un registro"), MsgBoxStyle.Information, "Alerta Temprana ")
            Exit Sub
        End If
        If MsgBox(BuscaIdioma(661, "¿Esta Seguro de Borrar este registro?"), MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            EliminarCN.Expectativas(GrillaExpectativas.CurrentRow.Cells(0).Value, "", "", "", "", "", "", "", "", 0, GId_Usuario, 0, GId_Pais)
            MsgBox(BuscaIdioma(270, "Registro Eliminado"), MsgBoxStyle.Information, "Alerta Temprana ")
            Llena_Expectativas()
        End If
    End Sub

    Private Sub BtSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtSalir.Click
        Me.Close()
    End Sub
End Class
