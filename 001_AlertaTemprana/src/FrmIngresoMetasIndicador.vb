''' <summary>
''' Entry of one year's goals, month by month, for each indicator of the template's goal scheme
''' (AdmEsquema_MonitoreoIndicador). Datos_IngresoMetasIndicador sets txtAño, txtInstitucion and
''' txtPlantilla, with the ids in their Tag.
''' </summary>
Public Class FrmIngresoMetasIndicador
    ' 0 until the first Grabar creates the goal; later saves rewrite its months.
    Dim AuxId_MetasIndicador As Integer

    Private Sub FrmIngresoMetasIndicador_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BtGrabar.Image = My.Resources.Resource1.Grabar
        BtSalir.Image = My.Resources.Resource1.Salir
        Me.Text = BuscaIdioma(0, Me.Text)
        Label1.Text = BuscaIdioma(49, Label1.Text)
        Label2.Text = BuscaIdioma(188, Label2.Text)
        Label3.Text = BuscaIdioma(740, Label3.Text)
        ToolTip1.SetToolTip(BtGrabar, BuscaIdioma(66, "Grabar"))
        ToolTip1.SetToolTip(BtSalir, BuscaIdioma(67, "Salir"))
        AuxId_MetasIndicador = 0
        Llena_Grilla()
    End Sub

    ' The launcher hands its values to this form, open or not, and shows it: an open form takes
    ' them as a new goal, as a new one does when it loads.
    Public Shadows Sub Show()
        If Visible Then FrmIngresoMetasIndicador_Load(Me, EventArgs.Empty)
        MyBase.Show()
    End Sub

    ''' <summary>
    ''' One row per indicator of the scheme: code, description and the twelve months (columns 2
    ''' to 13).
    ''' </summary>
    Private Sub Llena_Grilla()
        Dim Meses() As String = {"Enero", "Febrero", "Marzo", "Abril", "Mayo", "Junio", "Julio", "Agosto", "Septiembre", "Octubre", "Noviembre", "Diciembre"}
        Grilla.Columns.Clear()
        Grilla.Columns.Add("Codigo", BuscaIdioma(73, "Código"))
        Grilla.Columns.Add("Descripcion", BuscaIdioma(74, "Descripción"))
        Grilla.Columns(0).ReadOnly = True
        Grilla.Columns(1).ReadOnly = True
        Grilla.Columns(1).Width = 200
        For Mes As Integer = 1 To 12
            Grilla.Columns.Add(Meses(Mes - 1), BuscaIdioma(0, Meses(Mes - 1)))
            Grilla.Columns(Mes + 1).Width = 70
        Next
        For Each Indicador As ObjetosBD.IndicadorOBD In ListarCN.Esquema_MetasIndicador(CInt(txtPlantilla.Tag), GId_Pais)
            Grilla.Rows.Add(Indicador.Id_Indicador, Indicador.Descripcion)
        Next
    End Sub

    Private Sub BtGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtGrabar.Click
        Dim Fila As DataGridViewRow
        Grilla.EndEdit()
        For Each Fila In Grilla.Rows
            For Mes As Integer = 1 To 12
                If Not IsNumeric(Replace(Fila.Cells(Mes + 1).Value & "", ",", ".")) Then
                    MsgBox(BuscaIdioma(338, "Debe ingresar un número"), MsgBoxStyle.Information, "Alerta Temprana ")
                    Grilla.CurrentCell = Fila.Cells(Mes + 1)
                    Exit Sub
                End If
            Next
        Next

        If AuxId_MetasIndicador = 0 Then
            AuxId_MetasIndicador = AgregarCN.MetasIndicador(0, Format(Now, "yyyy-MM-dd HH:mm:ss"), CInt(txtAño.Text), GId_Usuario, CInt(txtInstitucion.Tag), 0, CInt(txtPlantilla.Tag), GId_Pais).Item(1).Id_MetasIndicador
        End If
        For Each Fila In Grilla.Rows
            ModificarCN.Detalle_MetasIndicador(AuxId_MetasIndicador, Fila.Cells(0).Value, Valor(Fila, 1), Valor(Fila, 2), Valor(Fila, 3), Valor(Fila, 4), Valor(Fila, 5), Valor(Fila, 6), Valor(Fila, 7), Valor(Fila, 8), Valor(Fila, 9), Valor(Fila, 10), Valor(Fila, 11), Valor(Fila, 12))
        Next
        MsgBox(BuscaIdioma(720, "Se ha grabado el dato"), MsgBoxStyle.Information, "Alerta Temprana ")
    End Sub

    Private Function Valor(ByVal Fila As DataGridViewRow, ByVal Mes As Integer) As Double
        Return Val(Replace(Fila.Cells(Mes + 1).Value & "", ",", "."))
    End Function

    Private Sub BtSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtSalir.Click
        Me.Close()
    End Sub
End Class
