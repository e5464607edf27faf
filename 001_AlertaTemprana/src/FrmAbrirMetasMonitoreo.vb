' Lists the monitoring goals for the current user and country in a spreadsheet-style grid and lets
' the user highlight one, delete it, open the entry form for a new one, or print a report for it.
' Load sets icons, size, localized captions and button visibility, then fills the grid through
' Llena_Grilla. Delete and print both read the goal id from column 1 of the grid's current Row.
' That Row is the one the click handler, or Marca_Evaluacion through it, last left set. A deletion
' refills the grid from the data layer.
Option Strict Off
Option Explicit On 

Imports System.Math
Imports System.Runtime.InteropServices.Marshal
Imports System.Data.SqlClient

Imports ObjetosBD
Imports CapaNegocio
Imports ObjetosBD.MetasMonitoreoOBD
Imports CrystalDecisions
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine


Public Class FrmAbrirMetasMonitoreo
    ''' <summary>
    ''' Used by Marca_Evaluacion as the preferred first visible row; when it exceeds MaxRows, the
    ''' matched row is scrolled to the top instead.
    ''' </summary>
    Dim Aux_TopRow As Integer
    Dim Mensaje As String

    Private Sub FrmAbrirMetasMonitoreo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        BtAgregar.Image = My.Resources.Resource1.Nuevo
        BtEliminar.Image = My.Resources.Resource1.Borrar
        BtSalir.Image = My.Resources.Resource1.Salir
        BtImprimir.Image = My.Resources.Resource1.Printer
        ' Scales the 780x425 design size by the current font dimensions against a 6x13 base, e.g.
        ' at 7x15 the form becomes 910x490.
        Me.Size = New System.Drawing.Size(780 * CurrentAutoScaleDimensions.Width / 6, 425 * CurrentAutoScaleDimensions.Height / 13)

        Me.Text = BuscaIdioma(797, Me.Text)
        ToolTip1.SetToolTip(BtAgregar, BuscaIdioma(52, "Nueva"))
        ToolTip1.SetToolTip(BtEliminar, BuscaIdioma(55, "Eliminar"))
        ToolTip1.SetToolTip(BtImprimir, BuscaIdioma(51, "Imprimir"))
        ToolTip1.SetToolTip(BtSalir, BuscaIdioma(67, "Salir"))

        ' Hides add and delete when goal entry is disabled; the delete button's visibility is then
        ' decided again just below.
        If GIngresoMetasEstadosFinancieros = 0 Then
            BtAgregar.Visible = False
            BtEliminar.Visible = False
        End If

        ' Delete ends up visible only for user type 1 with the administration view flag at 0,
        ' whatever the check above set.
        If GId_Tipo_Usuario = 1 And GVisualizarAdministracion = 0 Then
            BtEliminar.Visible = True
        Else
            BtEliminar.Visible = False
        End If

        Label1.Text = BuscaIdioma(737, "Seleccione una Meta para Monitoreo")

        Call Llena_Grilla()

    End Sub

    Sub Llena_Grilla()

        ' Header text goes in row 0; column 1 gets no caption here and holds the goal id that
        ' delete and print read back.
        Sp_Periodo.SetText(2, 0, BuscaIdioma(401, "Fecha Creación"))
        Sp_Periodo.SetText(3, 0, BuscaIdioma(740, "Año Monitoreo"))
        Sp_Periodo.SetText(4, 0, BuscaIdioma(188, "Institución"))
        Sp_Periodo.SetText(5, 0, BuscaIdioma(741, "Tipo Ingreso"))
        Sp_Periodo.SetText(6, 0, BuscaIdioma(49, "N°.Plantilla"))
        Sp_Periodo.SetText(7, 0, BuscaIdioma(47, "Estado"))


        Dim Col_MetasMonitoreo As Collection
        Dim Obj_MetasMonitoreo As MetasMonitoreoOBD
        Dim i As Integer
        Dim fila As Integer

        Col_MetasMonitoreo = ListarCN.MetasMonitoreo(GId_Usuario, GId_Pais)

        ' Emptying the grid first keeps a refill after a deletion from stacking rows on top of the
        ' old ones.
        Sp_Periodo.MaxRows = 0
        fila = 0

        For i = 1 To Col_MetasMonitoreo.Count
            Obj_MetasMonitoreo = Col_MetasMonitoreo.Item(i)

            Sp_Periodo.MaxRows = Sp_Periodo.MaxRows + 1
            ' The target row is the one after the last row holding data, so each goal lands on the
            ' row just added.
            fila = Sp_Periodo.DataRowCnt + 1

            Sp_Periodo.SetText(1, fila, CType(Obj_MetasMonitoreo.Id_MetasMonitoreo, String))
            Sp_Periodo.SetText(2, fila, Obj_MetasMonitoreo.Fecha_Creacion)
            Sp_Periodo.SetText(3, fila, CType(Obj_MetasMonitoreo.Año, String))
            Sp_Periodo.SetText(4, fila, Obj_MetasMonitoreo.Descripcion_Institucion)
            ' Type 2 shows as automatic and any other value as manual; likewise below, state 1
            ' shows as blocked and anything else as pending.
            Sp_Periodo.SetText(5, fila, IIf(Obj_MetasMonitoreo.Id_Tipo_Metas = 2, BuscaIdioma(738, "Automatico"), BuscaIdioma(739, "Manual")))
            Sp_Periodo.SetText(6, fila, CType(Obj_MetasMonitoreo.Id_Plantilla, String))
            Sp_Periodo.SetText(7, fila, IIf(Obj_MetasMonitoreo.Estado = 1, BuscaIdioma(309, "bloqueado"), BuscaIdioma(393, "Pendiente")))

        Next i

    End Sub


    Private Sub Sp_Periodo_ClickEvent(ByVal sender As System.Object, ByVal e As AxFPSpread._DSpreadEvents_ClickEvent) Handles Sp_Periodo.ClickEvent

        ' First repaints the whole grid black on white so that only one row stays highlighted
        ' after each click.
        Sp_Periodo.Row = 1
        Sp_Periodo.Col = -1
        Sp_Periodo.Row2 = Sp_Periodo.MaxRows
        Sp_Periodo.Col2 = Sp_Periodo.MaxCols

        Sp_Periodo.BlockMode = True
        Sp_Periodo.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0))
        Sp_Periodo.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 255, 255))
        Sp_Periodo.CellBorderColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 255, 255))

        ' Leaves Row at the clicked row, which the delete and print handlers then read through Col
        ' 1 and Text.
        Sp_Periodo.Row = e.row
        Sp_Periodo.Col = 1
        Sp_Periodo.Row2 = e.row
        Sp_Periodo.Col2 = Sp_Periodo.MaxCols

        Sp_Periodo.BlockMode = True
        Sp_Periodo.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0))
        Sp_Periodo.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(190, 204, 241))
        Sp_Periodo.CellBorderColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 255, 255))

    End Sub
    Private Sub BtEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtEliminar.Click
        Dim Cod As Integer

        Sp_Periodo.Col = 1
        ' An empty id cell or the header row (0) means no goal is selected.
        If Sp_Periodo.Text = "" Or Sp_Periodo.Row = 0 Then
            MsgBox(BuscaIdioma(737, "Seleccione una Meta para Monitoreo"), MsgBoxStyle.Information, "Alerta Temprana ")
        Else
            Cod = CType(Sp_Periodo.Text, Integer)
            If MsgBox(BuscaIdioma(661, "¿Esta Seguro de Borrar este registro?"), MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' Only the goal id and country are passed; the other arguments go empty or
                ' Nothing.
                EliminarCN.MetasMonitoreo(Cod, "", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, GId_Pais)
                MsgBox(BuscaIdioma(270, "Registro Eliminado"), MsgBoxStyle.Information, "Alerta Temprana ")
                Llena_Grilla()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Scans column 1 for the row whose id equals GId_Eval, highlights the first match by calling
    ''' the click handler with a built event, then sets the first visible row. Option Strict Off
    ''' lets GId_Eval be compared with the cell text.
    ''' </summary>
    Sub Marca_Evaluacion()
        Dim i As Int16

        For i = 1 To Sp_Periodo.MaxRows
            Sp_Periodo.Col = 1
            Sp_Periodo.Row = i

            If GId_Eval = Sp_Periodo.Text Then
                Sp_Periodo_ClickEvent(Sp_Periodo, New AxFPSpread._DSpreadEvents_ClickEvent(1, i))

                If Aux_TopRow > Sp_Periodo.MaxRows Then
                    Sp_Periodo.TopRow = i
                Else
                    Sp_Periodo.TopRow = Aux_TopRow
                End If

                Exit Sub
            End If
        Next i
    End Sub

    Private Sub BtAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtAgregar.Click
        ' Opens the entry form as a child of the main MDI window; this grid is not refilled
        ' afterward.
        Datos_IngresoMetasMonitoreo.MdiParent = Menu_Principal
        Datos_IngresoMetasMonitoreo.Show()
    End Sub
    ''' <summary>
    ''' Clears the user's template globals, then takes the first template listed for the user. Tipo
    ''' 1 or Id_Plantilla 2 is used directly, e.g. id 5 "Base" is stored as "5.- Base"; any other
    ''' template opens the modal template-choice form. The list must hold at least one item.
    ''' </summary>
    Sub Busca_Plantilla_Usuario()
        Dim Lista As Collection
        Dim Obj_Plantilla As PlantillaOBD

        GId_Plantilla_Usuario = 0
        GDescripcion_Plantilla_Usuario = ""

        Lista = ListarCN.Listar_Plantilla_Usuario(GId_Usuario, GId_Pais, 1)
        Obj_Plantilla = Lista.Item(1)

        If Obj_Plantilla.Id_Tipo_Plantilla = 1 Or Obj_Plantilla.Id_Plantilla = 2 Then
            GId_Plantilla_Usuario = Obj_Plantilla.Id_Plantilla
            GDescripcion_Plantilla_Usuario = CStr(Obj_Plantilla.Id_Plantilla) & ".- " & Obj_Plantilla.Descripcion
        Else
            FrmEleccion_Plantillla.ShowDialog()
        End If
    End Sub

    Private Sub BtSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtSalir.Click
        Me.Close()
    End Sub

    Private Sub BtImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtImprimir.Click

        Dim myReportDocument As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim Id_MetaMonitoreo As Integer
        Dim Frm1 As New FrmInformes

        Sp_Periodo.Col = 1
        If Sp_Periodo.Text = "" Or Sp_Periodo.Row = 0 Then
            Id_MetaMonitoreo = 0
            MsgBox(BuscaIdioma(737, "Seleccione una Meta para Monitoreo"), MsgBoxStyle.Information, "Alerta Temprana ")
            Exit Sub
        End If

        Id_MetaMonitoreo = CInt(Sp_Periodo.Text)

        ' Dir returns an empty string when the report file is absent, and the message then shows
        ' the full expected path.
        If (Dir(My.Application.Info.DirectoryPath & "\Reportes\Informe_MetasMonitoreo.rpt", FileAttribute.Normal) = "") Then
            MsgBox(BuscaIdioma(263, "No se encuentra el Archivo") & vbCrLf & My.Application.Info.DirectoryPath & "\Reportes\Informe_MetasMonitoreo.rpt", MsgBoxStyle.Critical, "Alerta Temprana ")
            Exit Sub
        Else

            myReportDocument.Load(My.Application.Info.DirectoryPath & "\Reportes\Informe_MetasMonitoreo.rpt")
            ' The report's first parameter gets the goal id, converted to Double.
            myReportDocument.ParameterFields(0).CurrentValues.AddValue(CDbl(Id_MetaMonitoreo))

            Frm1.Text = BuscaIdioma(744, "Informe Metas para Monitoreo")
            Frm1.Reporte = myReportDocument
            Frm1.Show()

            ' The viewer form still holds the report through its Reporte property; only this local
            ' reference is released.
            myReportDocument = Nothing

        End If
    End Sub

End Class
