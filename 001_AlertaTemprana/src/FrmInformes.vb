''' <summary>
''' Shows a report: the caller loads it, gives its parameters, hands it in Reporte and shows
''' the form.
''' </summary>
Public Class FrmInformes
    Public Reporte As CrystalDecisions.CrystalReports.Engine.ReportDocument

    Private Sub FrmInformes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CrystalReportViewer1.ReportSource = Reporte
    End Sub
End Class
