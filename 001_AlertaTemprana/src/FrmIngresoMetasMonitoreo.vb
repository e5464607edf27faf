''' <summary>
''' Entry of one year's financial-statement goals, month by month, for each coded line of the
''' template's monitoring scheme (the five tabs of AdmEsquema_Monitoreo_EstadosFinancieros).
''' Datos_IngresoMetasMonitoreo sets txtAño, txtInstitucion and txtPlantilla (ids in their Tag) and
''' AuxTipo_Metas: 1 the twelve months are typed; 2 only December is typed and Grabar has the
''' other months generated from the December evaluation of the year before.
''' </summary>
Public Class FrmIngresoMetasMonitoreo
    Public AuxTipo_Metas As Integer
    ' 0 until the first Grabar creates the goal; later saves rewrite its months.
    Dim AuxId_MetasMonitoreo As Integer

    Private Sub FrmIngresoMetasMonitoreo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BtGrabar.Image = My.Resources.Resource1.Grabar
        BtSalir.Image = My.Resources.Resource1.Salir
        Me.Text = BuscaIdioma(797, Me.Text)
        Label1.Text = BuscaIdioma(49, Label1.Text)
        Label2.Text = BuscaIdioma(188, Label2.Text)
        Label3.Text = BuscaIdioma(740, Label3.Text)
        Label4.Text = BuscaIdioma(741, Label4.Text)
        lblTipo.Text = IIf(AuxTipo_Metas = 2, BuscaIdioma(738, "Automatico"), BuscaIdioma(739, "Manual"))
        ToolTip1.SetToolTip(BtGrabar, BuscaIdioma(66, "Grabar"))
        ToolTip1.SetToolTip(BtSalir, BuscaIdioma(67, "Salir"))
        AuxId_MetasMonitoreo = 0
        Llena_Grilla()
    End Sub

    ' The launcher hands its values to this form, open or not, and shows it: an open form takes
    ' them as a new goal, as a new one does when it loads.
    Public Shadows Sub Show()
        If Visible Then FrmIngresoMetasMonitoreo_Load(Me, EventArgs.Empty)
        MyBase.Show()
    End Sub

    ''' <summary>
    ''' One row per scheme line with a code: code, description and the twelve months (columns 2 to
    ''' 13). In automatic entry only December is open to typing.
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
            Grilla.Columns(Mes + 1).ReadOnly = (AuxTipo_Metas = 2 And Mes < 12)
        Next
        For Tipo_Esquema As Integer = 1 To 5
            For Each Linea As ObjetosBD.EsquemaOBD In ListarCN.Esquema(CInt(txtPlantilla.Tag), GId_Pais, Tipo_Esquema)
                If Trim(Linea.Id_Codigo) <> "" Then Grilla.Rows.Add(Linea.Id_Codigo, Linea.Descripcion)
            Next
        Next
    End Sub

    Private Sub BtGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtGrabar.Click
        Dim Fila As DataGridViewRow
        Grilla.EndEdit()
        For Each Fila In Grilla.Rows
            For Mes As Integer = IIf(AuxTipo_Metas = 2, 12, 1) To 12
                If Not IsNumeric(Replace(Fila.Cells(Mes + 1).Value & "", ",", ".")) Then
                    MsgBox(BuscaIdioma(338, "Debe ingresar un número"), MsgBoxStyle.Information, "Alerta Temprana ")
                    Grilla.CurrentCell = Fila.Cells(Mes + 1)
                    Exit Sub
                End If
            Next
        Next

        If AuxId_MetasMonitoreo = 0 Then
            AuxId_MetasMonitoreo = AgregarCN.MetasMonitoreo(0, Format(Now, "yyyy-MM-dd HH:mm:ss"), CInt(txtAño.Text), GId_Usuario, CInt(txtInstitucion.Tag), AuxTipo_Metas, 0, CInt(txtPlantilla.Tag), GId_Pais).Item(1).Id_MetasMonitoreo
        End If
        For Each Fila In Grilla.Rows
            ModificarCN.Detalle_MetasMonitoreo(AuxId_MetasMonitoreo, Fila.Cells(0).Value, Valor(Fila, 1), Valor(Fila, 2), Valor(Fila, 3), Valor(Fila, 4), Valor(Fila, 5), Valor(Fila, 6), Valor(Fila, 7), Valor(Fila, 8), Valor(Fila, 9), Valor(Fila, 10), Valor(Fila, 11), Valor(Fila, 12))
        Next
        If AuxTipo_Metas = 2 Then
            ' The procedure fills January to November from the December evaluation of the year
            ' before and the December goals just saved; the grid then shows what it wrote.
            ValidarCN.Genera_Metas_Monitoreo(AuxId_MetasMonitoreo)
            For Mes As Integer = 1 To 11
                For Each Meta As ObjetosBD.Detalle_MetasMonitoreoOBD In ListarCN.Listar_Detalle_MetasMonitoreo(txtAño.Text & Format(Mes, "00") & "01", CInt(txtInstitucion.Tag), CInt(txtPlantilla.Tag), GId_Pais)
                    For Each Fila In Grilla.Rows
                        If Fila.Cells(0).Value = Meta.Id_Cuenta Then Fila.Cells(Mes + 1).Value = Meta.Valor
                    Next
                Next
            Next
        End If
        MsgBox(BuscaIdioma(720, "Se ha grabado el dato"), MsgBoxStyle.Information, "Alerta Temprana ")
        ' The list of goals, when open, shows the new one.
        If FrmAbrirMetasMonitoreo.Visible Then FrmAbrirMetasMonitoreo.Llena_Grilla()
    End Sub

    ' The month's value of a row; an empty cell (months generated in automatic entry) is 0.
    Private Function Valor(ByVal Fila As DataGridViewRow, ByVal Mes As Integer) As Double
        Return Val(Replace(Fila.Cells(Mes + 1).Value & "", ",", "."))
    End Function

    Private Sub BtSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtSalir.Click
        Me.Close()
    End Sub
End Class
