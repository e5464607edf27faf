' Lists the report templates available to the current user and country in a combo box, and opens
' one of seven Crystal Reports files filtered by the chosen template and the country. The load
' handler translates the captions and fills the combo, keeping each template's numeric id as item
' data next to its display text. Each button handler follows the same steps: check that its .rpt
' file exists under the Reportes folder beside the executable, load it, fill its two parameters by
' position, and hand the document to a new FrmInformes window. The handlers read the selected
' combo item, so they depend on the load handler having filled it first.
Imports CapaNegocio
Imports ObjetosBD
Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
''' <summary>
''' Holds no fields of its own; cmbPlantilla holds the selection every report handler reads, and
''' GId_Usuario and GId_Pais come from outside the class.
''' </summary>
Public Class Reporte_Plantilla

    ''' <summary>
    ''' Runs once when the form loads; each caption is looked up through Idioma.BuscaIdioma with a
    ''' numeric key, and the designer text is passed as the second argument.
    ''' </summary>
    Private Sub Reporte_Plantilla_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Idioma.BuscaIdioma(10, Me.Text)
        Me.Label1.Text = Idioma.BuscaIdioma(49, Me.Label1.Text)
        Me.BtIndicadores.Text = Idioma.BuscaIdioma(91, Me.BtIndicadores.Text)
        Me.BtCuentas.Text = Idioma.BuscaIdioma(120, Me.BtCuentas.Text)
        Me.BtVariables.Text = Idioma.BuscaIdioma(121, Me.BtVariables.Text)
        Me.BtVarTemp.Text = Idioma.BuscaIdioma(126, Me.BtVarTemp.Text)
        Me.BtPonderaciones.Text = Idioma.BuscaIdioma(97, Me.BtPonderaciones.Text)
        Me.BtVarGlobales.Text = Idioma.BuscaIdioma(132, Me.BtVarGlobales.Text)
        Me.BtOtrasVariables.Text = Idioma.BuscaIdioma(254, Me.BtOtrasVariables.Text)
        ' Clearing first keeps combo indexes aligned with the collection positions that
        ' SetItemData uses below.
        Me.cmbPlantilla.Items.Clear()
        ' Templates are fetched for the global user and country ids, and come back as PlantillaOBD
        ' objects in a 1-based Collection.
        Dim ColecPlantilla As Collection = ListarCN.Listar_Plantilla_Usuario(GId_Usuario, GId_Pais, 0)
        Dim obPlantilla As PlantillaOBD
        ' The Collection is 1-based while combo indexes start at 0, so item i lands at combo index
        ' i - 1; for example the first template (i = 1) is added and tagged at index 0.
        For i As Integer = 1 To ColecPlantilla.Count
            obPlantilla = ColecPlantilla.Item(i)
            ' The visible text joins id and description, for example id 7 with description Ventas
            ' shows as "7.- Ventas"; the handlers never parse this text and read the id from the
            ' item data instead.
            Me.cmbPlantilla.Items.Add(CStr(obPlantilla.Id_Plantilla) & ".- " & obPlantilla.Descripcion)
            ' The id is stored as an Integer, which is what GetItemData returns to each report
            ' handler.
            VB6.SetItemData(cmbPlantilla, i - 1, CInt(obPlantilla.Id_Plantilla))
        Next
        ' Selects the first template only when this user and country have one, because index 0
        ' does not exist on an empty list.
        If Me.cmbPlantilla.Items.Count > 0 Then Me.cmbPlantilla.SelectedIndex = 0

    End Sub


    ''' <summary>
    ''' Opens the indicators report for the selected template and the current country. The other six
    ''' handlers repeat this pattern and differ only in file name, window title key and, for
    ''' weightings, parameter order.
    ''' </summary>
    Private Sub BtIndicadores_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtIndicadores.Click

        Dim crReporteDoc As New ReportDocument
        Dim FormReportes As New FrmInformes

        ' Dir returns an empty string when no file matches the path, so a missing .rpt shows a
        ' critical message naming the full path and stops before Load is reached.
        If Dir(My.Application.Info.DirectoryPath & "\Reportes\Informe_Indicadores.rpt") = "" Then
            MsgBox(Idioma.BuscaIdioma(263, "No se encuentra el Archivo") & vbCrLf & My.Application.Info.DirectoryPath & "\Reportes\Informe_Indicadores.rpt", MsgBoxStyle.Critical, "Alerta Temprana ")
            Exit Sub
        End If

        crReporteDoc.Load(My.Application.Info.DirectoryPath & "\Reportes\Informe_Indicadores.rpt")
        ' Parameters are set by position, not by name: index 0 receives the selected template id
        ' and index 1 the country id, so the report file must declare them in that order.
        crReporteDoc.ParameterFields(0).CurrentValues.AddValue(VB6.GetItemData(Me.cmbPlantilla, Me.cmbPlantilla.SelectedIndex))
        crReporteDoc.ParameterFields(1).CurrentValues.AddValue(GId_Pais)

        ' Key 10 is also the one used for this form's own caption in the load handler.
        FormReportes.Text = Idioma.BuscaIdioma(10, "Informe de Indicadores")
        FormReportes.Reporte = crReporteDoc
        FormReportes.Show()
        ' Clears only this method's variable and does not dispose the document; the new window was
        ' given it through Reporte, and Show returns without waiting for that window to close.
        crReporteDoc = Nothing

    End Sub



    ''' <summary>
    ''' Same steps as the indicators handler, using Informe_Cuentas.rpt and parameters in template,
    ''' country order.
    ''' </summary>
    Private Sub BtCuentas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtCuentas.Click

        Dim crReporteDoc As New ReportDocument
        Dim FormReportes As New FrmInformes

        If Dir(My.Application.Info.DirectoryPath & "\Reportes\Informe_Cuentas.rpt") = "" Then
            MsgBox(Idioma.BuscaIdioma(263, "No se encuentra el Archivo") & vbCrLf & My.Application.Info.DirectoryPath & "\Reportes\Informe_Cuentas.rpt", MsgBoxStyle.Critical, "Alerta Temprana ")
            Exit Sub
        End If

        crReporteDoc.Load(My.Application.Info.DirectoryPath & "\Reportes\Informe_Cuentas.rpt")
        crReporteDoc.ParameterFields(0).CurrentValues.AddValue(VB6.GetItemData(Me.cmbPlantilla, Me.cmbPlantilla.SelectedIndex))
        crReporteDoc.ParameterFields(1).CurrentValues.AddValue(GId_Pais)

        FormReportes.Text = Idioma.BuscaIdioma(413, "Informe de Cuentas")
        FormReportes.Reporte = crReporteDoc
        FormReportes.Show()
        crReporteDoc = Nothing
    End Sub

    ''' <summary>
    ''' Same steps as the indicators handler, using Informe_Variables.rpt.
    ''' </summary>
    Private Sub BtVariables_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtVariables.Click

        Dim crReporteDoc As New ReportDocument
        Dim FormReportes As New FrmInformes

        If Dir(My.Application.Info.DirectoryPath & "\Reportes\Informe_Variables.rpt") = "" Then
            MsgBox(Idioma.BuscaIdioma(263, "No se encuentra el Archivo") & vbCrLf & My.Application.Info.DirectoryPath & "\Reportes\Informe_Variables.rpt", MsgBoxStyle.Critical, "Alerta Temprana ")
            Exit Sub
        End If

        crReporteDoc.Load(My.Application.Info.DirectoryPath & "\Reportes\Informe_Variables.rpt")
        crReporteDoc.ParameterFields(0).CurrentValues.AddValue(VB6.GetItemData(Me.cmbPlantilla, Me.cmbPlantilla.SelectedIndex))
        crReporteDoc.ParameterFields(1).CurrentValues.AddValue(GId_Pais)

        FormReportes.Text = Idioma.BuscaIdioma(421, "Informe de Variables")
        FormReportes.Reporte = crReporteDoc
        FormReportes.Show()
        crReporteDoc = Nothing
    End Sub

    ''' <summary>
    ''' Same steps as the indicators handler, using Informe_VarTemp.rpt for temporary variables.
    ''' </summary>
    Private Sub BtVarTemp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtVarTemp.Click
        Dim crReporteDoc As New ReportDocument
        Dim FormReportes As New FrmInformes

        If Dir(My.Application.Info.DirectoryPath & "\Reportes\Informe_VarTemp.rpt") = "" Then
            MsgBox(Idioma.BuscaIdioma(263, "No se encuentra el Archivo") & vbCrLf & My.Application.Info.DirectoryPath & "\Reportes\Informe_VarTemp.rpt", MsgBoxStyle.Critical, "Alerta Temprana ")
            Exit Sub
        End If

        crReporteDoc.Load(My.Application.Info.DirectoryPath & "\Reportes\Informe_VarTemp.rpt")
        crReporteDoc.ParameterFields(0).CurrentValues.AddValue(VB6.GetItemData(Me.cmbPlantilla, Me.cmbPlantilla.SelectedIndex))
        crReporteDoc.ParameterFields(1).CurrentValues.AddValue(GId_Pais)

        FormReportes.Text = Idioma.BuscaIdioma(423, "Informe de Variables Temporales")
        FormReportes.Reporte = crReporteDoc
        FormReportes.Show()
        crReporteDoc = Nothing
    End Sub

    ''' <summary>
    ''' Same steps as the other handlers except for the parameter order noted below.
    ''' </summary>
    Private Sub BtPonderaciones_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtPonderaciones.Click
        Dim crReporteDoc As New ReportDocument
        Dim FormReportes As New FrmInformes

        If Dir(My.Application.Info.DirectoryPath & "\Reportes\Informe_Ponderaciones.rpt") = "" Then
            MsgBox(Idioma.BuscaIdioma(263, "No se encuentra el Archivo") & vbCrLf & My.Application.Info.DirectoryPath & "\Reportes\Informe_Ponderaciones.rpt", MsgBoxStyle.Critical, "Alerta Temprana ")
            Exit Sub
        End If

        crReporteDoc.Load(My.Application.Info.DirectoryPath & "\Reportes\Informe_Ponderaciones.rpt")
        ' Unlike every other handler, this report takes the country id at index 0 and the template
        ' id at index 1, so Informe_Ponderaciones.rpt must declare its parameters in that order.
        crReporteDoc.ParameterFields(0).CurrentValues.AddValue(GId_Pais)
        crReporteDoc.ParameterFields(1).CurrentValues.AddValue(VB6.GetItemData(Me.cmbPlantilla, Me.cmbPlantilla.SelectedIndex))

        FormReportes.Text = Idioma.BuscaIdioma(417, "Informe de Ponderaciones")
        FormReportes.Reporte = crReporteDoc
        FormReportes.Show()
        crReporteDoc = Nothing
    End Sub

    ''' <summary>
    ''' Same steps as the indicators handler, using Informe_VarGlobal.rpt for global variables.
    ''' </summary>
    Private Sub BtVarGlobales_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtVarGlobales.Click
        Dim crReporteDoc As New ReportDocument
        Dim FormReportes As New FrmInformes

        If Dir(My.Application.Info.DirectoryPath & "\Reportes\Informe_VarGlobal.rpt") = "" Then
            MsgBox(Idioma.BuscaIdioma(263, "No se encuentra el Archivo") & vbCrLf & My.Application.Info.DirectoryPath & "\Reportes\Informe_VarGlobal.rpt", MsgBoxStyle.Critical, "Alerta Temprana ")
            Exit Sub
        End If

        crReporteDoc.Load(My.Application.Info.DirectoryPath & "\Reportes\Informe_VarGlobal.rpt")
        crReporteDoc.ParameterFields(0).CurrentValues.AddValue(VB6.GetItemData(Me.cmbPlantilla, Me.cmbPlantilla.SelectedIndex))
        crReporteDoc.ParameterFields(1).CurrentValues.AddValue(GId_Pais)

        FormReportes.Text = Idioma.BuscaIdioma(422, "Informe de Variables Globales")
        FormReportes.Reporte = crReporteDoc
        FormReportes.Show()
        crReporteDoc = Nothing
    End Sub

    ''' <summary>
    ''' Same steps as the indicators handler, with template id first and country id second.
    ''' </summary>
    Private Sub BtOtrasVariables_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtOtrasVariables.Click
        Dim crReporteDoc As New ReportDocument
        Dim FormReportes As New FrmInformes

        ' This file is named Otras_Variables.rpt, without the Informe_ prefix the other six
        ' reports use, so the existence check and Load must both use this exact name.
        If Dir(My.Application.Info.DirectoryPath & "\Reportes\Otras_Variables.rpt") = "" Then
            MsgBox(Idioma.BuscaIdioma(263, "No se encuentra el Archivo") & vbCrLf & My.Application.Info.DirectoryPath & "\Reportes\Otras_Variables.rpt", MsgBoxStyle.Critical, "Alerta Temprana ")
            Exit Sub
        End If

        crReporteDoc.Load(My.Application.Info.DirectoryPath & "\Reportes\Otras_Variables.rpt")
        crReporteDoc.ParameterFields(0).CurrentValues.AddValue(VB6.GetItemData(Me.cmbPlantilla, Me.cmbPlantilla.SelectedIndex))
        crReporteDoc.ParameterFields(1).CurrentValues.AddValue(GId_Pais)

        FormReportes.Text = Idioma.BuscaIdioma(416, "Informe de Otras Variables")
        FormReportes.Reporte = crReporteDoc
        FormReportes.Show()
        crReporteDoc = Nothing
    End Sub
End Class
