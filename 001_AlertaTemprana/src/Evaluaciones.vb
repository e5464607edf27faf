' Runs one evaluation's formulas through the uCalc expression engine and writes the results back
' to the database. It first defines the current evaluation's account values, variables and
' previous-period variables (GId_Eval) as engine variables. The template's temporary variables
' (VarTemp) are then evaluated in repeated passes, each saved through per-user staging tables,
' with extra variables reloaded between passes. Indicator formulas are evaluated last against
' everything defined so far and copied into Detalle_Evaluacion_Indicador, and
' Validacion_Evaluacion.Genera_Analisis runs after the user's staging rows are cleared. One engine
' thread handle, created at the start, is shared by every parse and definition and released at the
' end.
Imports CapaNegocio
Imports ObjetosBD

Module Evaluaciones
    ''' <summary>
    ''' Mensaje is a status label that shows a running "i / total" count after each item.
    ''' AuxId_Plantilla, together with the global GId_Pais, selects which VarTemp and indicator
    ''' definitions apply. The evaluation and the user come from the globals GId_Eval and
    ''' GId_Usuario.
    ''' </summary>
    Sub Evaluar_Formulas(ByRef Mensaje As Label, ByVal AuxId_Plantilla As Integer)
        Dim hilo As Integer
        Dim ColinstanciasCue As Collection
        Dim Colvar As Collection
        Dim ColVarPeria As Collection
        Dim ColVarTemp As Collection
        Dim Valor As Double
        Dim i As Integer
        Dim CueIt As CuentaOBD
        Dim VarIt As VariableOBD
        Dim VarOBD As VarPeriodo_AnteriorOBD
        Dim VarT As VarTempOBD
        Dim IndIt As IndicadorOBD
        Dim MySql As String
        ' Every variable defined below lives in this engine thread, so a formula parsed later with
        ' the same handle can refer to any account, variable or VarTemp by its id.
        hilo = uCalcNET.ucNewThread(0)


        'Limpia las tablas temporales
        MySql = "delete Paso_Detalle_Evaluacion_Cuenta where  Id_Usuario=" & GId_Usuario
        MySql = MySql & vbCrLf & " delete Paso_Detalle_Evaluacion_Variable where  Id_Usuario=" & GId_Usuario
        MySql = MySql & vbCrLf & " delete Paso_Detalle_Evaluacion_Indicador where  Id_Usuario=" & GId_Usuario
        MySql = MySql & vbCrLf & " delete Paso_Detalle_Evaluacion_VarTemp where  Id_Usuario=" & GId_Usuario
        EjecutarSentenciaCN.EjecutarSentencia(MySql)

        ColinstanciasCue = ListarCN.Listar_Valores_Cuentas_por_Evaluacion(GId_Eval)
        For i = 1 To ColinstanciasCue.Count
            ' DoEvents lets the form repaint the progress label and stay responsive during long
            ' loops.
            Application.DoEvents()
            CueIt = ColinstanciasCue.Item(i)
            ' The value is turned into text using the current culture, and any comma is swapped
            ' for a dot so the engine reads a decimal point. For example, a balance rendered as
            ' 1500,75 becomes the definition "<Id_Cuenta> = 1500.75".
            uCalcNET.ucDefineVariable(CueIt.Id_Cuenta & " = " & Replace(CueIt.Valor, ",", "."), 0, hilo)
            Mensaje.Text = Idioma.BuscaIdioma(666, "Procesando registro") & ":" & i & " / " & ColinstanciasCue.Count
        Next
        'Pasa VARIABLES
        Colvar = ListarCN.Listar_Variables_Evaluacion(GId_Eval)
        For i = 1 To Colvar.Count
            Application.DoEvents()
            VarIt = Colvar.Item(i)
            uCalcNET.ucDefineVariable(VarIt.Id_Variable & " = " & Replace(VarIt.Valor, ",", "."), 0, hilo)
            Mensaje.Text = Idioma.BuscaIdioma(666, "Procesando registro") & ":" & i & " / " & Colvar.Count
        Next
        ' Previous-period values are defined under their own Id_VarPeriodo_Anterior ids, so
        ' formulas can reference them separately from current-period variables.
        ColVarPeria = ListarCN.Calcula_Variable_Periodo_Anterior(GId_Eval)
        For i = 1 To ColVarPeria.Count
            Application.DoEvents()
            VarOBD = ColVarPeria.Item(i)
            uCalcNET.ucDefineVariable(VarOBD.Id_VarPeriodo_Anterior & " = " & Replace(VarOBD.Valor, ",", "."), 0, hilo)
            Mensaje.Text = Idioma.BuscaIdioma(666, "Procesando registro") & ":" & i & " / " & ColVarPeria.Count
        Next

        ColVarTemp = ListarCN.VarTemp(AuxId_Plantilla, GId_Pais)
        'Para Guatemala primeo se calculan varibles temporales para calcular variables extras
        'pero en la primera pasada no calcula el IVA
        For i = 1 To ColVarTemp.Count
            Application.DoEvents()
            VarT = ColVarTemp.Item(i)
            Valor = uCalcNET.ucEvaluate(uCalcNET.ucParse(VarT.formula, hilo, 0))
            uCalcNET.ucDefineVariable(VarT.Id_VarTemp & " = " & Replace(Valor, ",", "."), 0, hilo)
            Mensaje.Text = Idioma.BuscaIdioma(666, "Procesando registro") & ":" & i & " / " & ColVarTemp.Count

        Next
        MySql = ""
        ' The second pass re-evaluates every VarTemp with all first-pass values present and
        ' batches one INSERT per item into a single SQL string. An infinite or NaN result, such as
        ' from a division by zero, is stored as 0, while the engine variable is still defined from
        ' the raw result.
        For i = 1 To ColVarTemp.Count
            Application.DoEvents()
            VarT = ColVarTemp.Item(i)
            Valor = uCalcNET.ucEvaluate(uCalcNET.ucParse(VarT.formula, hilo, 0))
            If Double.IsInfinity(Valor) Or Double.IsNaN(Valor) Then
                MySql = MySql & " Insert Paso_Detalle_Evaluacion_VarTemp " & _
                                "(Id_Evaluacion,Id_VarTemp,Valor,Id_Usuario) " & _
                                "Values (" & GId_Eval & ",'" & VarT.Id_VarTemp & "'," & Replace(0, ",", ".") & "," & GId_Usuario & ")"
            Else
                MySql = MySql & " Insert Paso_Detalle_Evaluacion_VarTemp " & _
                                "(Id_Evaluacion,Id_VarTemp,Valor,Id_Usuario) " & _
                                "Values (" & GId_Eval & ",'" & VarT.Id_VarTemp & "'," & Replace(Valor, ",", ".") & "," & GId_Usuario & ")"
            End If
            uCalcNET.ucDefineVariable(VarT.Id_VarTemp & " = " & Replace(Valor, ",", "."), 0, hilo)

            Mensaje.Text = Idioma.BuscaIdioma(666, "Procesando registro") & ":" & i & " / " & ColVarTemp.Count

        Next
        ' The batch is sent only when at least one VarTemp produced an INSERT.
        If MySql <> "" Then EjecutarSentenciaCN.EjecutarSentencia(MySql)
        ' Copies staged values onto existing Detalle_Evaluacion_VarTemp rows, matched by VarTemp
        ' and evaluation. Rows are only updated here, never inserted.
        MySql = "Update Detalle_Evaluacion_VarTemp  set Valor=P.Valor " & _
                " from Paso_Detalle_Evaluacion_VarTemp P" & _
                " where  Detalle_Evaluacion_VarTemp.Id_VarTemp       = P.Id_VarTemp and " & _
                " Detalle_Evaluacion_VarTemp.Id_Evaluacion    = P.Id_Evaluacion and " & _
                " P.Id_Usuario=" & GId_Usuario
        EjecutarSentenciaCN.EjecutarSentencia(MySql)
        ' Extra variables are fetched only after the VarTemp values have reached
        ' Detalle_Evaluacion_VarTemp. They overwrite engine variables with the same id before the
        ' next VarTemp pass.
        Colvar = ListarCN.Calcula_Variables_Extras(GId_Eval)
        For i = 1 To Colvar.Count
            Application.DoEvents()
            VarIt = Colvar.Item(i)
            uCalcNET.ucDefineVariable(VarIt.Id_Variable & " = " & Replace(VarIt.Valor, ",", "."), 0, hilo)
            Mensaje.Text = Idioma.BuscaIdioma(666, "Procesando registro") & ":" & i & " / " & Colvar.Count
        Next

        'Borra
        MySql = "delete Paso_Detalle_Evaluacion_VarTemp where  Id_Usuario=" & GId_Usuario
        EjecutarSentenciaCN.EjecutarSentencia(MySql)
        'Recalcula
        MySql = ""
        ' The third pass repeats the insert-and-define steps of the second, now seeing the
        ' reloaded extra variables.
        For i = 1 To ColVarTemp.Count
            Application.DoEvents()
            VarT = ColVarTemp.Item(i)
            Valor = uCalcNET.ucEvaluate(uCalcNET.ucParse(VarT.formula, hilo, 0))
            If Double.IsInfinity(Valor) Or Double.IsNaN(Valor) Then
                MySql = MySql & " Insert Paso_Detalle_Evaluacion_VarTemp " & _
                                "(Id_Evaluacion,Id_VarTemp,Valor,Id_Usuario) " & _
                                "Values (" & GId_Eval & ",'" & VarT.Id_VarTemp & "'," & Replace(0, ",", ".") & "," & GId_Usuario & ")"
            Else
                MySql = MySql & " Insert Paso_Detalle_Evaluacion_VarTemp " & _
                                "(Id_Evaluacion,Id_VarTemp,Valor,Id_Usuario) " & _
                                "Values (" & GId_Eval & ",'" & VarT.Id_VarTemp & "'," & Replace(Valor, ",", ".") & "," & GId_Usuario & ")"
            End If
            uCalcNET.ucDefineVariable(VarT.Id_VarTemp & " = " & Replace(Valor, ",", "."), 0, hilo)

            Mensaje.Text = Idioma.BuscaIdioma(666, "Procesando registro") & ":" & i & " / " & ColVarTemp.Count

        Next
        If MySql <> "" Then EjecutarSentenciaCN.EjecutarSentencia(MySql)
        MySql = "Update Detalle_Evaluacion_VarTemp  set Valor=P.Valor " & _
                " from Paso_Detalle_Evaluacion_VarTemp P" & _
                " where  Detalle_Evaluacion_VarTemp.Id_VarTemp       = P.Id_VarTemp and " & _
                " Detalle_Evaluacion_VarTemp.Id_Evaluacion    = P.Id_Evaluacion and " & _
                " P.Id_Usuario=" & GId_Usuario
        EjecutarSentenciaCN.EjecutarSentencia(MySql)
        ' When GId_Pais is 12, the extra-variable reload and the VarTemp pass run once more,
        ' giving one more round for values that depend on each other.
        If GId_Pais = 12 Then
            Colvar = ListarCN.Calcula_Variables_Extras(GId_Eval)
            For i = 1 To Colvar.Count
                Application.DoEvents()
                VarIt = Colvar.Item(i)
                uCalcNET.ucDefineVariable(VarIt.Id_Variable & " = " & Replace(VarIt.Valor, ",", "."), 0, hilo)
                Mensaje.Text = Idioma.BuscaIdioma(666, "Procesando registro") & ":" & i & " / " & Colvar.Count
            Next

            'Borra
            MySql = "delete Paso_Detalle_Evaluacion_VarTemp where  Id_Usuario=" & GId_Usuario
            EjecutarSentenciaCN.EjecutarSentencia(MySql)
            'Recalcula
            MySql = ""
            For i = 1 To ColVarTemp.Count
                Application.DoEvents()
                VarT = ColVarTemp.Item(i)
                Valor = uCalcNET.ucEvaluate(uCalcNET.ucParse(VarT.formula, hilo, 0))
                If Double.IsInfinity(Valor) Or Double.IsNaN(Valor) Then
                    MySql = MySql & " Insert Paso_Detalle_Evaluacion_VarTemp " & _
                                    "(Id_Evaluacion,Id_VarTemp,Valor,Id_Usuario) " & _
                                    "Values (" & GId_Eval & ",'" & VarT.Id_VarTemp & "'," & Replace(0, ",", ".") & "," & GId_Usuario & ")"
                Else
                    MySql = MySql & " Insert Paso_Detalle_Evaluacion_VarTemp " & _
                                    "(Id_Evaluacion,Id_VarTemp,Valor,Id_Usuario) " & _
                                    "Values (" & GId_Eval & ",'" & VarT.Id_VarTemp & "'," & Replace(Valor, ",", ".") & "," & GId_Usuario & ")"
                End If
                uCalcNET.ucDefineVariable(VarT.Id_VarTemp & " = " & Replace(Valor, ",", "."), 0, hilo)

                Mensaje.Text = Idioma.BuscaIdioma(666, "Procesando registro") & ":" & i & " / " & ColVarTemp.Count

            Next
            If MySql <> "" Then EjecutarSentenciaCN.EjecutarSentencia(MySql)
            MySql = "Update Detalle_Evaluacion_VarTemp  set Valor=P.Valor " & _
                    " from Paso_Detalle_Evaluacion_VarTemp P" & _
                    " where  Detalle_Evaluacion_VarTemp.Id_VarTemp       = P.Id_VarTemp and " & _
                    " Detalle_Evaluacion_VarTemp.Id_Evaluacion    = P.Id_Evaluacion and " & _
                    " P.Id_Usuario=" & GId_Usuario
            EjecutarSentenciaCN.EjecutarSentencia(MySql)
        End If
        'Fin

        MySql = ""
        ' Indicators are evaluated after every VarTemp pass, so their formulas see the final
        ' values. The collection variable is reused here to hold IndicadorOBD items.
        ColinstanciasCue = ListarCN.Indicadores(AuxId_Plantilla, GId_Pais, "")
        For i = 1 To ColinstanciasCue.Count
            IndIt = ColinstanciasCue.Item(i)
            ' Only indicators with Tipo 0 and a TipoRango other than 1 are computed. The rest
            ' stage nothing, so their Detalle_Evaluacion_Indicador rows keep their existing
            ' values, but they still advance the progress count.
            If IndIt.Tipo = 0 And Not IndIt.TipoRango = 1 Then
                Valor = uCalcNET.ucEvaluate(uCalcNET.ucParse(IndIt.formula, hilo, 0))
                ' A non-finite result is staged as Valor 0 with ResultadoIndicador 'Error'; a
                ' finite one is staged as its value with 'Ok'.
                If Double.IsInfinity(Valor) Or Double.IsNaN(Valor) Then
                    MySql = MySql & " Insert Paso_Detalle_Evaluacion_Indicador " & _
                                    "(Id_Evaluacion,Id_Indicador,Valor,ResultadoIndicador,Id_Usuario) " & _
                                    "  Values (" & GId_Eval & ",'" & IndIt.Id_Indicador & "',0,'Error'," & GId_Usuario & ")"
                Else
                    MySql = MySql & " Insert Paso_Detalle_Evaluacion_Indicador " & _
                                    "(Id_Evaluacion,Id_Indicador,Valor,ResultadoIndicador,Id_Usuario) " & _
                                    "  Values (" & GId_Eval & ",'" & IndIt.Id_Indicador & "'," & Replace(Valor, ",", ".") & ",'Ok'," & GId_Usuario & ")"
                End If
            End If
            Mensaje.Text = Idioma.BuscaIdioma(666, "Procesando registro") & ":" & i & " / " & ColinstanciasCue.Count
        Next
        If MySql <> "" Then EjecutarSentenciaCN.EjecutarSentencia(MySql)

        ' Writes both the value and the result flag into the indicator detail rows of this
        ' evaluation that have a staged row for this user.
        MySql = "Update Detalle_Evaluacion_Indicador " & _
                " set valor=P.valor, ResultadoIndicador=P.ResultadoIndicador " & _
                " from Paso_Detalle_Evaluacion_Indicador P" & _
                " where  Detalle_Evaluacion_Indicador.Id_Indicador       = P.Id_Indicador and " & _
                " Detalle_Evaluacion_Indicador.Id_Evaluacion      = P.Id_Evaluacion and " & _
                " P.Id_Usuario = " & GId_Usuario
        EjecutarSentenciaCN.EjecutarSentencia(MySql)

        ' All four staging tables are cleared for this user before the analysis runs. This method
        ' itself inserts only into the VarTemp and Indicador staging tables.
        MySql = "delete Paso_Detalle_Evaluacion_Cuenta where  Id_Usuario=" & GId_Usuario
        MySql = MySql & vbCrLf & " delete Paso_Detalle_Evaluacion_Variable where  Id_Usuario=" & GId_Usuario
        MySql = MySql & vbCrLf & " delete Paso_Detalle_Evaluacion_Indicador where  Id_Usuario=" & GId_Usuario
        MySql = MySql & vbCrLf & " delete Paso_Detalle_Evaluacion_VarTemp where  Id_Usuario=" & GId_Usuario
        EjecutarSentenciaCN.EjecutarSentencia(MySql)

        Mensaje.Text = Idioma.BuscaIdioma(676, "Por favor espere un momento") & "...."
        ' Runs after the indicator values are final in Detalle_Evaluacion_Indicador, with the
        ' progress label showing a wait message meanwhile.
        Validacion_Evaluacion.Genera_Analisis(GId_Eval, GId_Usuario)

        ' Releases the engine thread and the variables defined in it; clearing the label then ends
        ' the progress display.
        uCalcNET.ucReleaseItem(hilo)
        Mensaje.Text = ""

    End Sub
End Module
