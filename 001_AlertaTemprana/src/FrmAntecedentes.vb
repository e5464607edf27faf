
''' <summary>
''' One evaluation in two steps: its header (template, institution, accounting date, type,
''' description, remarks), then its account and variable values, which are saved, calculated
''' (Evaluaciones.Evaluar_Formulas) and shown in FrmVerEvaluacion. AuxControl is the step shown:
''' 0 the header, 1 the values; FrmVerEvaluacion sets it to 1 when it goes back here.
''' </summary>
Public Class FrmAntecedentes
    Public AuxControl As Integer
    ' The evaluation shown: 0 while a new one has not been saved.
    Dim AuxId_Evaluacion As Long
    ' Template and institution whose accounts and variables the sheets hold, so that going back
    ' to the header and on again keeps the values typed.
    Dim AuxValores As String

    Private Sub FrmAntecedentes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BtVolver.Image = My.Resources.Resource1.Volver
        BtSiguiente.Image = My.Resources.Resource1.aceptar
        BtGrabar.Image = My.Resources.Resource1.Grabar
        BtSalir.Image = My.Resources.Resource1.Salir

        Me.Text = BuscaIdioma(1, Me.Text)
        FrAntecedentes.Text = BuscaIdioma(0, FrAntecedentes.Text)
        FrValores.Text = BuscaIdioma(0, FrValores.Text)
        Label1.Text = BuscaIdioma(49, Label1.Text)
        Label2.Text = BuscaIdioma(188, Label2.Text)
        Label3.Text = BuscaIdioma(0, Label3.Text)
        Label4.Text = BuscaIdioma(0, Label4.Text)
        Label5.Text = BuscaIdioma(0, Label5.Text)
        Label6.Text = BuscaIdioma(0, Label6.Text)
        Label7.Text = BuscaIdioma(0, Label7.Text)
        Label8.Text = BuscaIdioma(0, Label8.Text)
        OptRiesgo.Text = BuscaIdioma(0, OptRiesgo.Text)
        OptGestion.Text = BuscaIdioma(0, OptGestion.Text)
        ToolTip1.SetToolTip(BtVolver, BuscaIdioma(0, "Volver"))
        ToolTip1.SetToolTip(BtSiguiente, BuscaIdioma(0, "Siguiente"))
        ToolTip1.SetToolTip(BtGrabar, BuscaIdioma(66, "Grabar"))
        ToolTip1.SetToolTip(BtSalir, BuscaIdioma(67, "Salir"))

        Llena_Combo_Plantilla()
        Llena_Combo_Tipo()
        For Each Hoja As AxFPSpread.AxvaSpread In New AxFPSpread.AxvaSpread() {SpCuentas, SpVariables}
            Hoja.MaxCols = 3
            Hoja.SetText(1, 0, BuscaIdioma(0, "Código"))
            Hoja.SetText(2, 0, BuscaIdioma(0, "Descripción"))
            Hoja.SetText(3, 0, BuscaIdioma(0, "Valor"))
        Next
        Muestra_Paso()
    End Sub

    Private Sub Llena_Combo_Plantilla()
        Dim i As Integer
        Dim Lista_Plantillas As Collection
        Dim D_Plantilla As PlantillaOBD
        cmbPlantilla.Items.Clear()
        Lista_Plantillas = ListarCN.Listar_Plantilla_Usuario(GId_Usuario, GId_Pais, 1)
        For i = 1 To Lista_Plantillas.Count
            D_Plantilla = Lista_Plantillas.Item(i)
            cmbPlantilla.Items.Add(D_Plantilla.Id_Plantilla & ".- " & D_Plantilla.Descripcion)
            VB6.SetItemData(cmbPlantilla, i - 1, D_Plantilla.Id_Plantilla)
        Next
        If cmbPlantilla.Items.Count > 0 Then cmbPlantilla.SelectedIndex = 0
    End Sub

    Private Sub Llena_Combo_Tipo()
        Dim i As Integer
        Dim Lista As Collection = ListarCN.Tipo_Evaluacion()
        CmbTipoEvaluacion.Items.Clear()
        For i = 1 To Lista.Count
            Dim Tipo As Tipo_EvaluacionOBD = Lista.Item(i)
            CmbTipoEvaluacion.Items.Add(Tipo.Descripción)
            VB6.SetItemData(CmbTipoEvaluacion, i - 1, Tipo.Id_Tipo_Evaluacion)
        Next
        CmbTipoEvaluacion.SelectedIndex = 0
    End Sub

    ' The combo index whose ItemData is Valor, or -1.
    Private Function Busca_Item(ByVal Combo As ComboBox, ByVal Valor As Integer) As Integer
        For i As Integer = 0 To Combo.Items.Count - 1
            If VB6.GetItemData(Combo, i) = Valor Then Return i
        Next
        Return -1
    End Function

    Private Sub Muestra_Paso()
        FrAntecedentes.Visible = (AuxControl = 0)
        FrValores.Visible = (AuxControl = 1)
        BtVolver.Enabled = (AuxControl = 1)
        BtSiguiente.Visible = (AuxControl = 0)
        BtGrabar.Visible = (AuxControl = 1)
    End Sub

    ' FrmVerEvaluacion sets AuxControl before it shows this form again.
    Private Sub FrmAntecedentes_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then Muestra_Paso()
    End Sub

    Private Sub CmdInstituciones_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdInstituciones.Click
        FrmInstituciones.ShowDialog()
        If gstrCodigo_Seleccionado <> "" Then
            TxtInstitucion.Tag = gstrCodigo_Seleccionado
            TxtInstitucion.Text = gstrTexto_Seleccionado
        End If
    End Sub

    ' The header needs an institution before its values can be entered or saved.
    Private Function Valida_Antecedentes() As Boolean
        If TxtInstitucion.Text = "" Then
            MsgBox(BuscaIdioma(368, "Debe Seleccionar una Institución"), MsgBoxStyle.Information, "Alerta Temprana ")
            Return False
        End If
        Return True
    End Function

    Private Sub BtSiguiente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtSiguiente.Click
        If Not Valida_Antecedentes() Then Exit Sub
        If AuxValores <> cmbPlantilla.Text & "/" & TxtInstitucion.Tag Then Llena_Valores()
        AuxControl = 1
        Muestra_Paso()
    End Sub

    Private Sub BtVolver_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtVolver.Click
        AuxControl = 0
        Muestra_Paso()
    End Sub

    Private Sub BtSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Lists the accounts of the template by account type, and the variables the institution
    ''' reports, with the values of the evaluation shown when it is saved already.
    ''' </summary>
    Private Sub Llena_Valores()
        Dim Tipos As Collection = ListarCN.Tipo_Cuenta()
        Dim Id_Plantilla As Integer = VB6.GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex)
        Dim Fila As Integer = 0
        Dim i, j As Integer
        Dim Col As Collection

        AuxValores = cmbPlantilla.Text & "/" & TxtInstitucion.Tag
        SpCuentas.MaxRows = 0
        For i = 1 To Tipos.Count
            Dim Tipo As Tipo_CuentaOBD = Tipos.Item(i)
            If AuxId_Evaluacion = 0 Then
                Col = ListarCN.Listar_Cuentas_por_Tipo(Tipo.Id_TipoCuenta, Id_Plantilla, GId_Pais)
            Else
                Col = ListarCN.Listar_Valores_Cuentas_por_Tipo(AuxId_Evaluacion, Tipo.Id_TipoCuenta)
            End If
            If Col.Count > 0 Then
                ' A heading row per account type: no code, so saving skips it.
                Fila += 1
                SpCuentas.SetText(2, Fila, UCase(Tipo.Descripcion))
                Bloquea(SpCuentas, Fila, 3)
            End If
            For j = 1 To Col.Count
                Dim Cuenta As CuentaOBD = Col.Item(j)
                Fila += 1
                SpCuentas.SetText(1, Fila, Cuenta.Id_Cuenta)
                SpCuentas.SetText(2, Fila, Cuenta.Descripcion)
                SpCuentas.SetText(3, Fila, IIf(AuxId_Evaluacion = 0, "", CStr(Cuenta.Valor)))
                Bloquea(SpCuentas, Fila, 2)
            Next
        Next

        If AuxId_Evaluacion = 0 Then
            Col = ListarCN.Listar_Variables_Nueva_Evaluacion(CInt(TxtInstitucion.Tag), Id_Plantilla, GId_Pais)
        Else
            Col = ListarCN.Listar_Variables_Evaluacion(AuxId_Evaluacion)
        End If
        SpVariables.MaxRows = 0
        For j = 1 To Col.Count
            Dim Variable As VariableOBD = Col.Item(j)
            SpVariables.SetText(1, j, Variable.Id_Variable)
            SpVariables.SetText(2, j, Variable.Descripcion)
            SpVariables.SetText(3, j, IIf(AuxId_Evaluacion = 0, "", CStr(Variable.Valor)))
            Bloquea(SpVariables, j, 2)
        Next
    End Sub

    ' Only the value column of a data row is typed into.
    Private Sub Bloquea(ByVal Hoja As AxFPSpread.AxvaSpread, ByVal Fila As Integer, ByVal Hasta As Integer)
        Hoja.BlockMode = True
        Hoja.Row = Fila
        Hoja.Row2 = Fila
        Hoja.Col = 1
        Hoja.Col2 = Hasta
        Hoja.Lock = True
        Hoja.BlockMode = False
    End Sub

    ''' <summary>
    ''' Reads the code and value of each data row of a sheet into Codigos and Valores. A value is
    ''' typed with "," or "." as decimal separator; an empty cell is 0. Returns False, after the
    ''' program's message, at the first cell that is not a number.
    ''' </summary>
    Private Function Lee_Valores(ByVal Hoja As AxFPSpread.AxvaSpread, ByVal Codigos As List(Of String), ByVal Valores As List(Of Double)) As Boolean
        For Fila As Integer = 1 To Hoja.MaxRows
            Hoja.Row = Fila
            Hoja.Col = 1
            Dim Codigo As String = Trim(Hoja.Text)
            If Codigo <> "" Then
                Hoja.Col = 3
                Dim Texto As String = Replace(Trim(Hoja.Text), ",", ".")
                If Texto = "" Then Texto = "0"
                If Not IsNumeric(Texto) Then
                    MsgBox(BuscaIdioma(338, "Debe ingresar un número") & ": " & Codigo, MsgBoxStyle.Information, "Alerta Temprana ")
                    Return False
                End If
                Codigos.Add(Codigo)
                Valores.Add(Val(Texto))
            End If
        Next
        Return True
    End Function

    Private Sub BtGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtGrabar.Click
        If Not Graba_Evaluacion() Then Exit Sub
        Calcula_Evaluacion()
        Ver_Evaluacion()
    End Sub

    ''' <summary>
    ''' Saves the header and the values (SP_GRABA_EVALUACION, which takes again the institution's
    ''' evaluation of that month and type) and keeps its id in GId_Eval and its type in
    ''' GId_TipoEval. Returns False, after the program's message, when the header lacks an
    ''' institution, a value is not a number or that evaluation is closed.
    ''' </summary>
    Public Function Graba_Evaluacion() As Boolean
        Dim Codigos As New List(Of String), Valores As New List(Of Double)
        Dim Cuentas As New Collection, Variables As New Collection
        Dim i As Integer
        Dim Id_Plantilla As Integer
        Dim Fecha_Contable As String = Format(DtFechaContable.Value, "yyyyMMdd")

        If Not Valida_Antecedentes() Then Return False
        Id_Plantilla = VB6.GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex)
        If Not Lee_Valores(SpCuentas, Codigos, Valores) Then Return False
        For i = 0 To Codigos.Count - 1
            Cuentas.Add(New Paso_Detalle_Evaluacion_CuentaOBD With {.Id_Cuenta = Codigos(i), .Valor = Valores(i)})
        Next
        Codigos.Clear()
        Valores.Clear()
        If Not Lee_Valores(SpVariables, Codigos, Valores) Then Return False
        For i = 0 To Codigos.Count - 1
            Variables.Add(New Paso_Detalle_Evaluacion_VariableOBD With {.Id_Variable = Codigos(i), .Valor = Valores(i)})
        Next

        For Each Existente As EvaluacionOBD In Validacion_Evaluacion.Valida_Evaluacion(CLng(TxtInstitucion.Tag), Fecha_Contable, Id_Plantilla, GId_Pais)
            If Existente.Estado = 1 Then
                MsgBox(BuscaIdioma(0, "La evaluación de esa fecha está cerrada"), MsgBoxStyle.Information, "Alerta Temprana ")
                Return False
            End If
        Next

        ' Staged under evaluation 0, which SP_GRABA_EVALUACION takes for the evaluation it saves.
        Dim Resultado As Collection = AgregarCN.Evaluacion(GId_Usuario, CInt(TxtInstitucion.Tag), Format(Now, "yyyyMMdd"), Fecha_Contable, _
                                                           TxtDescripcion.Text, TxtObservacion.Text, _
                                                           VB6.GetItemData(CmbTipoEvaluacion, CmbTipoEvaluacion.SelectedIndex), Id_Plantilla, GId_Pais, Cuentas, Variables)
        AuxId_Evaluacion = CType(Resultado.Item(1), EvaluacionOBD).Id_Evaluacion
        GId_Eval = AuxId_Evaluacion
        GId_TipoEval = VB6.GetItemData(CmbTipoEvaluacion, CmbTipoEvaluacion.SelectedIndex)
        Return True
    End Function

    ''' <summary>
    ''' Runs the calculation of GId_Eval, showing its progress in LblMensaje.
    ''' </summary>
    Public Sub Calcula_Evaluacion()
        Me.Cursor = Cursors.WaitCursor
        Evaluaciones.Evaluar_Formulas(LblMensaje, VB6.GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex))
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Opens the analysis of GId_Eval (risk or management, as chosen) and hides this form, so
    ''' that FrmVerEvaluacion closes it, and FrmAbrirEvaluacion, unless the user goes back here.
    ''' </summary>
    Public Sub Ver_Evaluacion()
        FrmVerEvaluacion.Ver_Evaluacion = IIf(OptGestion.Checked, 2, 1)
        FrmVerEvaluacion.MdiParent = Menu_Principal
        FrmVerEvaluacion.Show()
        Me.Visible = False
    End Sub

    ''' <summary>
    ''' Shows the form for a new evaluation, clearing the one it held.
    ''' </summary>
    Public Sub Nueva_Evaluacion()
        Me.Show()
        AuxId_Evaluacion = 0
        AuxValores = ""
        TxtInstitucion.Text = ""
        TxtInstitucion.Tag = Nothing
        TxtDescripcion.Text = ""
        TxtObservacion.Text = ""
        cmbPlantilla.Enabled = True
        CmdInstituciones.Enabled = True
        AuxControl = 0
        Muestra_Paso()
    End Sub

    ''' <summary>
    ''' Shows the saved evaluation GId_Eval of type GId_TipoEval, as FrmAbrirEvaluacion opens it:
    ''' its header and values are loaded here and its analysis is opened.
    ''' </summary>
    Public Sub Abrir_Evaluacion()
        Dim Evaluacion As EvaluacionOBD
        Dim Datos As Collection

        Me.Show()
        Datos = ListarCN.Listar_Antecedentes_Evaluacion(GId_Eval, GId_Pais)
        If Datos.Count = 0 Then Exit Sub
        Evaluacion = Datos.Item(1)
        AuxId_Evaluacion = GId_Eval
        If Busca_Item(cmbPlantilla, Evaluacion.Id_Plantilla) < 0 Then
            cmbPlantilla.Items.Add(Evaluacion.Id_Plantilla & ".- " & Evaluacion.NombrePlantilla)
            VB6.SetItemData(cmbPlantilla, cmbPlantilla.Items.Count - 1, Evaluacion.Id_Plantilla)
        End If
        cmbPlantilla.SelectedIndex = Busca_Item(cmbPlantilla, Evaluacion.Id_Plantilla)
        CmbTipoEvaluacion.SelectedIndex = Math.Max(Busca_Item(CmbTipoEvaluacion, GId_TipoEval), 0)
        TxtInstitucion.Tag = CStr(Evaluacion.Id_Institucion)
        TxtInstitucion.Text = Evaluacion.NombreInstitucion
        DtFechaContable.Value = CDate(Evaluacion.Fecha_Contable)
        TxtDescripcion.Text = Evaluacion.Descripcion
        TxtObservacion.Text = Evaluacion.Observacion
        ' A saved evaluation keeps its template and institution.
        cmbPlantilla.Enabled = False
        CmdInstituciones.Enabled = False
        Llena_Valores()
        AuxControl = 1
        Muestra_Paso()
        Ver_Evaluacion()
    End Sub
End Class
