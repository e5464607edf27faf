' Exports text files meant for loading into a cube, for a chosen template and the evaluation
' periods checked in a list. On load the template combo is filled first, and the period list is
' then built from its selection; changing the template rebuilds the periods. Accepting asks for
' confirmation, disables the controls and runs Procesa_Evaluaciones, and the Finally block
' re-enables them even if processing throws. Processing checks the folder, the reevaluation type
' and the period selection. For each checked period it copies the evaluation ids into Grilla, then
' writes one file per evaluation from the records the business layer returns.
Imports ObjetosBD.EvaluacionOBD
Imports CapaNegocio
Imports CapaNegocio.ListarCN
Imports ObjetosBD.CuboOBD
Imports ObjetosBD.PlantillaOBD
Imports Microsoft.VisualBasic.Compatibility.VB6

Public Class AdmGeneracionCubo

    Private Sub AdmGeneracionCubo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BtAceptar.Image = My.Resources.Resource1.aceptar
        BtSalir.Image = My.Resources.Resource1.Salir

        ToolTip1.SetToolTip(BtAceptar, "Procesar")
        ToolTip1.SetToolTip(BtSalir, Idioma.BuscaIdioma(67, "Salir"))

        Llena_Combo_Plantilla()
        Llena_Lista()

    End Sub
    Private Sub Llena_Combo_Plantilla()
        Dim Clase As ObjetosBD.PlantillaOBD
        Dim Coleccion As Collection
        Dim i As Integer
        cmbPlantilla.Items.Clear()
        Coleccion = ListarCN.Listar_Plantilla_Usuario(GId_Usuario, GId_Pais, 0)

        For i = 1 To Coleccion.Count
            Clase = Coleccion.Item(i)
            cmbPlantilla.Items.Add(CStr(Clase.Id_Plantilla & ".- " & Clase.Descripcion))
            ' The Collection is 1-based and the combo is 0-based, so the template id is stored
            ' against item i-1. Llena_Lista and Procesa_Evaluaciones read it back with
            ' GetItemData.
            SetItemData(cmbPlantilla, i - 1, Clase.Id_Plantilla)
        Next

        If cmbPlantilla.Items.Count > 0 Then
            ' Setting the index from -1 to 0 raises SelectedIndexChanged, which already calls
            ' Llena_Lista before Load calls it again.
            cmbPlantilla.SelectedIndex = 0
        End If
    End Sub
    Private Sub Llena_Lista()
        Dim Coleccion As Collection
        Dim Clase As ObjetosBD.EvaluacionOBD
        Dim i As Integer
        ' With no template selected there is nothing to query, so the period list keeps its
        ' previous items.
        If cmbPlantilla.SelectedIndex = -1 Then Exit Sub

        ListFecha.Items.Clear()
        Coleccion = ListarCN.Listado_Fecha_Evaluaciones(GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex), GId_Pais)
        For i = 1 To Coleccion.Count
            Clase = Coleccion.Item(i)
            ListFecha.Items.Add(CStr(Clase.Mes) & " " & CStr(Clase.Año))
            ' Each period keeps its Fecha as item data. Later it is split with Mid, taking the
            ' year from the first four characters and the month from position 5 on, so a value
            ' such as 202403 is shown as 03/2024.
            SetItemData(ListFecha, i - 1, Clase.Fecha)
        Next
    End Sub

    Private Sub CmdDirectorio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdDirectorio.Click
        FolderBrowserDialog1.ShowDialog()
        ' An empty path leaves the folder text unchanged.
        If FolderBrowserDialog1.SelectedPath <> "" Then
            txtDirectorio.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    Private Sub cmbPlantilla_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPlantilla.SelectedIndexChanged
        Llena_Lista()
    End Sub


#Region "Botones"
    Private Sub BtSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtSalir.Click
        Me.Close()
    End Sub

    Private Sub BtAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtAceptar.Click
        If (MsgBox("Este proceso generar los archivos para ser cargados en el cubo" & Chr(13) & "¿Esta seguro de ejecutarlo?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Alerta Temprana ")) = vbNo Then Exit Sub

        ' Processing calls Application.DoEvents, so the controls are disabled to keep clicks from
        ' starting a second run or changing the template or periods mid-run.
        Me.Enabled = False
        BtAceptar.Enabled = False
        BtSalir.Enabled = False
        cmbPlantilla.Enabled = False
        FrmTipo.Enabled = False
        Me._OptEvaluaciones_0.Enabled = False
        Me._OptEvaluaciones_1.Enabled = False
        ListFecha.Enabled = False
        Try
            Procesa_Evaluaciones()
        Finally
        Me.Enabled = True
        BtAceptar.Enabled = True
        BtSalir.Enabled = True
        cmbPlantilla.Enabled = True
        FrmTipo.Enabled = True
        Me._OptEvaluaciones_0.Enabled = True
        Me._OptEvaluaciones_1.Enabled = True
        ListFecha.Enabled = True
        End Try
    End Sub
#End Region

    Private Sub Procesa_Evaluaciones()
        Dim ClaseCubo As ObjetosBD.CuboOBD
        Dim ClaseEvaluacion As ObjetosBD.EvaluacionOBD
        Dim Lista_Evaluacion As Collection
        Dim Txt1 As String

        Dim num As Short
        Dim linea As Integer
        Dim j As Integer
        Dim i As Integer
        Dim k As Integer

        Dim Fecha As String

        Dim Seleccionado As Short
        Dim Tipo As Integer

        Tipo = -1
        GId_Eval = 0

        ' Because the two checks are joined with Or, the folder text must be non-empty and must
        ' name an existing directory.
        If Dir(txtDirectorio.Text, vbDirectory) = "" Or txtDirectorio.Text = "" Then
            MsgBox("Debe seleccionar una carpeta de destino para los archivos", vbInformation + vbOKOnly, "Alerta Temprana ")
            txtDirectorio.Focus()
            Exit Sub
        End If

        If _OptEvaluaciones_0.Checked = True Then
            Tipo = 0
        End If
        If _OptEvaluaciones_1.Checked = True Then
            Tipo = 1
        End If

        If Tipo = -1 Then
            MsgBox("Seleccione Tipo de Reevaluación", MsgBoxStyle.Exclamation, "Alerta Temprana ")
            Exit Sub
        End If

        Seleccionado = 0
        For j = 0 To ListFecha.Items.Count - 1
            If ListFecha.GetItemChecked(j) = True Then
                Seleccionado = 1
            End If
        Next
        If Seleccionado = 0 Then
            MsgBox("Seleccione algun periodo para procesar", MsgBoxStyle.Exclamation, "Alerta Temprana ")
            Exit Sub
        End If

        ' Checked periods are processed from the last list item to the first.
        For j = ListFecha.Items.Count - 1 To 0 Step -1
            Application.DoEvents()
            If ListFecha.GetItemChecked(j) = True Then
                Fecha = GetItemData(ListFecha, j)

                ' The grid is reset to a single header row, so each evaluation id lands in column
                ' 0 starting at row 1.
                Grilla.Clear()
                Grilla.Rows = 1
                Grilla.Cols = 1

                LblProceso.Text = ""

                Lista_Evaluacion = ListarCN.Listado_Reevaluacion(Fecha, GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex), GId_Pais, Tipo)
                For i = 1 To Lista_Evaluacion.Count
                    ClaseEvaluacion = Lista_Evaluacion.Item(i)

                    Grilla.Rows = Grilla.Rows + 1
                    Grilla.set_TextMatrix(i, 0, CStr(ClaseEvaluacion.Id_Evaluacion))
                Next

                ' After the loop, i is Count+1, so i-1 is the number of ids written. With 3
                ' evaluations i is 4, linea runs from 1 to 3, and the label reads "1 de 3" up to
                ' "3 de 3". With none, i is 1 and no line is processed.
                If i <> 0 Then
                    For linea = 1 To i - 1
                        Application.DoEvents()
                        LblProceso.Text = Idioma.BuscaIdioma(486, "Procesando Evaluaciones") & Chr(13) & Chr(10) & Idioma.BuscaIdioma(265, "Periodo") & ":" & Mid(Fecha, 5) & "/" & Mid(Fecha, 1, 4) & Chr(13) & Chr(10) & Idioma.BuscaIdioma(1, "Evaluaciones") & ":" & CStr(linea) & " de " & CStr(i - 1)

                        'Crear el archivo y Cargar colección de datos
                        Lista_Evaluacion = ListarCN.Generacion_Archivo_Cubo(Grilla.get_TextMatrix(linea, 0), GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex), GId_Pais)

                        'Abrir Archivo y generar datos
                        num = FreeFile()

                        ' Lista_Evaluacion is reused to hold the cube records for one evaluation;
                        ' this works because the period's ids were already copied into the grid.
                        Try
                        For k = 1 To Lista_Evaluacion.Count
                            ClaseCubo = Lista_Evaluacion.Item(k)

                            ' Only the first record decides the subfolder and file name. Every
                            ' record, including the first, adds its Texto as one line.
                            If k = 1 Then
                                If Dir(txtDirectorio.Text & "\" & ClaseCubo.Nombre_Federacion, vbDirectory) = "" Then
                                    MkDir(txtDirectorio.Text & "\" & ClaseCubo.Nombre_Federacion)
                                End If
                                Txt1 = txtDirectorio.Text & "\" & ClaseCubo.Nombre_Federacion & "\" & ClaseCubo.Nombre_Archivo

                                ' OpenMode.Output replaces any existing file with the same name.
                                FileOpen(num, Txt1, OpenMode.Output)
                            End If
                            PrintLine(num, ClaseCubo.Texto)
                        Next k

                        Finally
                        ' Closing in Finally releases the file number even when writing fails.
                        FileClose(num)
                        End Try
                    Next linea
                End If
            End If
        Next j

        ' The completion text is appended to the last period's progress message.
        LblProceso.Text = LblProceso.Text & Chr(13) & Chr(10) & Idioma.BuscaIdioma(538, "Terminado")
        MsgBox(Idioma.BuscaIdioma(487, "Proceso Terminado"), MsgBoxStyle.Information, "Alerta Temprana ")
    End Sub
 
End Class
