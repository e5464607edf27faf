' Sets up a form for requesting an event-log analysis report and prints it. On load, captions and
' tooltips are translated through BuscaIdioma, and the event-type combo is filled from the
' business layer. Default filter values are also set. The print button checks the numeric filter,
' confirms the report file exists under the application folder, passes the filters to it as six
' positional parameters, and opens it in FrmInformes.
Imports System.Windows.Forms.DialogResult 'Para Utilizar el Mensaje de Yes  de Visual Basic
Imports CrystalDecisions.CrystalReports.Engine
Imports Microsoft.VisualBasic.Compatibility
Public Class AdmAnalisisLog_Eventos

    Private Sub AdmAnalisisLog_Eventos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BtImprimir.Image = My.Resources.Resource1.Printer
        BtSalir.Image = My.Resources.Resource1.Salir

        Me.Text = BuscaIdioma(35, Me.Text)
        Me.Frame1.Text = BuscaIdioma(59, Me.Frame1.Text)
        Me.Label2.Text = BuscaIdioma(60, Me.Label2.Text)
        Me.Label1.Text = BuscaIdioma(61, Me.Label1.Text)
        Me.Label3.Text = BuscaIdioma(62, Me.Label3.Text)
        Me.Label4.Text = BuscaIdioma(63, Me.Label4.Text)
        Me.ToolTip1.SetToolTip(BtSalir, (BuscaIdioma(67, "Salir")))
        Me.ToolTip1.SetToolTip(BtImprimir, (BuscaIdioma(51, "Imprimir")))

        LLena_Combo_Tipo_Evento()

        ' OLE Automation dates count whole days, so subtracting 365 from today's serial gives the
        ' start date one year back (one day off when the span contains 29 February).
        DtInicio.Text = Date.FromOADate(Today.ToOADate - 365)
        DtTermino.Text = Today
        CmbComparacion.Items.Add("=")
        CmbComparacion.Items.Add(">")
        CmbComparacion.Items.Add("<")
        ' Index 0 makes "=" the default comparison operator.
        CmbComparacion.SelectedIndex = 0
    End Sub

    '////////////////////////////////////////////////////////////////////////////////////////////////////////////////////
    Private Sub Llena_Fechas()
        Dim Reg_Fechas As Collection
        Dim Registro As ObjetosBD.BitacoraOBD
        Dim i As Integer
        Reg_Fechas = CapaNegocio.ListarCN.Listar_Fechas_Max_Min(Globales.GId_Pais)
        For i = 1 To Reg_Fechas.Count
            Registro = Reg_Fechas.Item(i)
            DtInicio.Text = Registro.Fecha
            DtTermino.Text = Registro.Fecha2
        Next
    End Sub

    Private Sub LLena_Combo_Tipo_Evento()
        Dim Reg_Evento As Collection
        Dim Registro As ObjetosBD.Tipo_BitacoraOBD
        Dim i As Integer

        Reg_Evento = CapaNegocio.ListarCN.Listar_Tipo_Bitacora
        For i = 1 To Reg_Evento.Count
            Registro = Reg_Evento.Item(i)
            cmbTipoEvento.Items.Add(Registro.Descripcion)
            ' The collection is 1-based and the combo is 0-based, so i - 1 is the position of the
            ' item just added. This keeps each type id attached to its description for GetItemData
            ' when printing, which assumes the combo starts empty.
            VB6.SetItemData(cmbTipoEvento, (i - 1), Registro.Id_Tipo_Bitacora)
        Next
        ' Setting index 0 raises an exception if the collection returned no event types.
        cmbTipoEvento.SelectedIndex = 0
    End Sub


    Private Sub BtSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtSalir.Click
        Me.Close()
    End Sub

    Private Sub BtImprimir_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtImprimir.Click
        Dim Reporte As New ReportDocument()
        Dim FrmRep As New FrmInformes()

        ' Blank input is caught here so the user sees the message rather than a conversion error.
        If Trim(Me.MkNumero.Text) = "" Then
            MsgBox(BuscaIdioma(338, "Debe ingresar un número"), MsgBoxStyle.Information, "Alerta Temprana ")
            Me.MkNumero.Focus()
            Exit Sub
        End If

        Dim Numero As Short
        Try
            Numero = CShort(Me.MkNumero.Text)
        Catch ex As Exception When TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException
            MsgBox(BuscaIdioma(338, "Debe ingresar un número"), MsgBoxStyle.Information, "Alerta Temprana ")
            Me.MkNumero.Focus()
            Exit Sub
        End Try

        ' Dir returns an empty string when no file matches the path.
        If Dir(My.Application.Info.DirectoryPath & "\Reportes\Analisis_Bitacora.rpt", FileAttribute.Normal) = "" Then
            MsgBox(BuscaIdioma(263, "No se encuentra el Archivo") & vbCrLf & My.Application.Info.DirectoryPath & "\Reportes\Analisis_Bitacora.rpt", MsgBoxStyle.Critical, "Alerta Temprana ")
            Exit Sub
        End If

        Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\Analisis_Bitacora.rpt")
        ' Parameters are assigned by index, so their order must match the report's definitions:
        ' event type id, start date, end date, operator, number, country.
        Reporte.ParameterFields(0).CurrentValues.AddValue(VB6.GetItemData(Me.cmbTipoEvento, cmbTipoEvento.SelectedIndex))
        ' Dates are sent as text in year-month-day order.
        Reporte.ParameterFields(1).CurrentValues.AddValue(VB6.Format(Me.DtInicio.Text, "YYYYMMDD"))
        Reporte.ParameterFields(2).CurrentValues.AddValue(VB6.Format(Me.DtTermino.Text, "YYYYMMDD"))
        Reporte.ParameterFields(3).CurrentValues.AddValue(Me.CmbComparacion.Text)
        ' The number must fit a Short (-32768 to 32767); a larger or non-numeric entry is
        ' rejected above with a message.
        Reporte.ParameterFields(4).CurrentValues.AddValue(Numero)
        Reporte.ParameterFields(5).CurrentValues.AddValue(Globales.GId_Pais)

        'Muestra El reporte

        FrmRep.Text = BuscaIdioma(411, "Informe de Análisis de Bitacora")
        FrmRep.Reporte = Reporte
        ' Show is non-modal, so this method returns at once while FrmRep keeps its own reference
        ' to the report.
        FrmRep.Show()
        Reporte = Nothing

    End Sub


End Class
