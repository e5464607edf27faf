''' <summary>
''' Edits the weighted scoring formulas of each template: a combo lists the user's templates, a grid
''' lists each indicator of the selected one with its formula and percentage, and the fields below
''' let the user pick an indicator, build a formula and save or delete it. Formulas are checked with
''' the uc* routines before saving, all inside the handle kept in TempThread, which Llena_Grilla
''' releases and recreates on each reload and FormClosing releases. Llena_Grilla must run before a
''' save, since it creates that handle and declares each listed indicator in it. Indicator and
''' operator buttons insert text at mlngPosCursor, a caret position that the formula box's click and
''' key handlers keep current.
''' </summary>
Public Class AdmInformeCalificacion

    ''' <summary>
    ''' Handle from ucNewThread in which indicator codes are declared and formulas are parsed; it is
    ''' replaced on every Llena_Grilla call.
    ''' </summary>
    Dim TempThread As Integer
    ''' <summary>
    ''' mlngPosCursor is the count of formula characters before the insertion point, matching the
    ''' 0-based SelectionStart, so Mid(text, 1, mlngPosCursor) is the text before the caret.
    ''' </summary>
    Dim Ubicacion_Error, Largo_Error, mlngPosCursor As Integer


    Private Sub AdmInformeCalificacion_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ucReleaseItem(TempThread)
    End Sub

    ''' <summary>
    ''' Callback registered in Llena_Grilla through uCalc(40, ...), so parse errors in TempThread
    ''' end up here; it records where the offending symbol is and how long it is, shows the message,
    ''' and returns 0.
    ''' </summary>
    Public Function MyErrorHandler(ByVal t As Integer) As Integer
        Ubicacion_Error = ucErrLocation(t)
        Largo_Error = Len(ucErrSymbol(t))
        MsgBox("Error Handler message: " & ucErrorMessage(0, t) & vbCr & _
         "Offending symbol: " & ucErrSymbol(t) & vbCr & _
         "Error Location: " & Str(ucErrLocation(t)) & vbCr & vbCr)
        MyErrorHandler = 0
    End Function
    ''' <summary>
    ''' Load fills the combo and then the grid; when the combo gets a first item its
    ''' SelectedIndexChanged already reloads the grid, and the explicit Llena_Grilla call still
    ''' matters when there are no templates, because it is what creates TempThread.
    ''' </summary>
    Private Sub AdmInformeCalificacion_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BtAgregar.Image = My.Resources.Resource1.Nuevo
        BtEliminar.Image = My.Resources.Resource1.Borrar
        BtGrabar.Image = My.Resources.Resource1.Grabar
        BtSalir.Image = My.Resources.Resource1.Salir
        Me.ToolTip1.SetToolTip(Me.BtAgregar, Idioma.BuscaIdioma(75, "Agregar"))
        Me.ToolTip1.SetToolTip(Me.BtGrabar, Idioma.BuscaIdioma(66, "Grabar"))
        Me.ToolTip1.SetToolTip(Me.BtEliminar, Idioma.BuscaIdioma(55, "Eliminar"))
        Me.ToolTip1.SetToolTip(Me.BtSalir, Idioma.BuscaIdioma(67, "Salir"))

        Valida_Menu_Administracion(Me.BtAgregar)
        Valida_Menu_Administracion(Me.BtGrabar)
        Valida_Menu_Administracion(Me.BtEliminar)
        Me.Text = Idioma.BuscaIdioma(36, Me.Text)
        Me.Label1.Text = Idioma.BuscaIdioma(49, Me.Label1.Text)
        Me.fraFuncXP.Text = Idioma.BuscaIdioma(105, Me.fraFuncXP.Text)
        Me.Label3.Text = Idioma.BuscaIdioma(88, Me.Label3.Text)
        Me.label2.Text = Idioma.BuscaIdioma(106, Me.label2.Text)
        Llena_Combo_Plantilla()
        Llena_Grilla()
    End Sub
    ''' <summary>
    ''' The collection is 1-based and the combo 0-based, hence i - 1: a first template with id 7 and
    ''' description Base becomes item 0 "7.- Base" with ItemData(0) = 7.
    ''' </summary>
    Private Sub Llena_Combo_Plantilla()
        Dim lColPlantillas As Collection
        Dim lClsPlantilla As ObjetosBD.PlantillaOBD
        Dim i As Integer
        cmbPlantilla.Items.Clear()
        lColPlantillas = CapaNegocio.ListarCN.Listar_Plantilla_Usuario(GId_Usuario, GId_Pais, 0)
        For i = 1 To lColPlantillas.Count
            lClsPlantilla = lColPlantillas.Item(i)
            cmbPlantilla.Items.Add(lClsPlantilla.Id_Plantilla & ".- " & lClsPlantilla.Descripcion)
            Compatibility.VB6.SetItemData(cmbPlantilla, i - 1, lClsPlantilla.Id_Plantilla)
        Next
        ' This fires SelectedIndexChanged because Clear left the index at -1. If the user has no
        ' templates, the index stays at -1.
        If cmbPlantilla.Items.Count > 0 Then cmbPlantilla.SelectedIndex = 0
    End Sub
    Private Sub BtSalir_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BtSalir.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Releasing and recreating the handle first means each reload drops every earlier declaration,
    ''' including codes added by BtAgregar_Click but never saved.
    ''' </summary>
    Private Sub Llena_Grilla()
        Dim lColPonderaciones As Collection
        Dim i As Integer
        Dim lclsponderacion As ObjetosBD.Ponderacion_CalificacionOBD
        Dim aux As String

        ucReleaseItem(TempThread)
        TempThread = ucNewThread(0)
        ' Static creates the delegate once per form instance, so every reload passes the same
        ' delegate instance.
        Static mCallBack As ucErrCallback = AddressOf Me.MyErrorHandler
        uCalc(40, 0, mCallBack, 0, 0, TempThread)

        ' The handle is still created when no template is selected, so a later save has a handle
        ' to parse in.
        If cmbPlantilla.SelectedIndex < 0 Then
            Grilla.MaxRows = 0
            Exit Sub
        End If

        lColPonderaciones = CapaNegocio.ListarCN.Ponderacion_Calificacion(Compatibility.VB6.GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex), GId_Pais)
        Grilla.MaxRows = 0

        ' Columns are 1 description, 2 indicator code, 3 formula, 4 percentage; Grilla_DblClick
        ' reads 2 to 4 back. Each pass grows MaxRows by one and writes into that new last row.
        For i = 1 To lColPonderaciones.Count
            lclsponderacion = lColPonderaciones.Item(i)
            Me.Grilla.MaxRows = Me.Grilla.MaxRows + 1


            Me.Grilla.SetText(1, Me.Grilla.MaxRows, lclsponderacion.Descripcion)
            Me.Grilla.SetText(2, Me.Grilla.MaxRows, lclsponderacion.Id_Indicador)
            Me.Grilla.SetText(3, Me.Grilla.MaxRows, lclsponderacion.Formula)
            Me.Grilla.SetText(4, Me.Grilla.MaxRows, lclsponderacion.Porcentaje)
            ' Dashes are removed because BtIndicador_Click inserts codes into formulas without
            ' them; each code is declared as "<code> = 1", for example A-01 becomes "A01 = 1".
            aux = Replace(lclsponderacion.Id_Indicador, "-", "")
            ucDefineVariable(aux & " = 1", 0, TempThread)
        Next
    End Sub

    Private Sub BtAgregar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BtAgregar.Click
        ' The picked code comes back through the global gstrCodigo_Seleccionado once the dialog
        ' closes, and is declared in the current handle the same way Llena_Grilla declares listed
        ' indicators.
        FrmSeleccionDatos.PId_Plantilla = Compatibility.VB6.GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex)
        FrmSeleccionDatos.AuxTipoListado = 1
        FrmSeleccionDatos.ShowDialog()
        BtIndicador.Text = gstrCodigo_Seleccionado
        BtIndicador.Tag = gstrCodigo_Seleccionado
        Me.txtFormula.Text = ""
        Me.txtPorcentaje.Text = ""
        Dim aux As String
        aux = Replace(gstrCodigo_Seleccionado, "-", "")
        ucDefineVariable(aux & " = 1", 0, TempThread)

    End Sub

    ''' <summary>
    ''' Deletion is keyed by the code on BtIndicador plus the selected template and country;
    ''' afterwards the editor is cleared and the grid reloaded.
    ''' </summary>
    Private Sub BtEliminar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BtEliminar.Click
        If BtIndicador.Text = "" Then
            MsgBox(Idioma.BuscaIdioma(363, "Debe seleccionar un registro"), MsgBoxStyle.Information, "Alerta Temprana ")
            Exit Sub
        End If
        CapaNegocio.EliminarCN.Ponderacion_Calificacion(BtIndicador.Text, "", 0, Compatibility.VB6.GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex), GId_Pais)
        MsgBox(Idioma.BuscaIdioma(407, "Indicador Eliminado"), MsgBoxStyle.Information, "Alerta Temprana ")
        BtIndicador.Text = ""
        BtIndicador.Tag = ""
        Me.txtFormula.Text = ""
        Me.txtPorcentaje.Text = ""
        Llena_Grilla()
    End Sub

    ''' <summary>
    ''' Checks run in order: indicator chosen, percentage entered, formula not empty. The formula is
    ''' upper-cased before parsing, and that upper-cased, trimmed text is what gets stored.
    ''' </summary>
    Private Sub BtGrabar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BtGrabar.Click
        If BtIndicador.Text = "" Then
            MsgBox(Idioma.BuscaIdioma(363, "Debe seleccionar un registro"), MsgBoxStyle.Information, "Alerta Temprana ")
            Exit Sub
        End If
        If txtPorcentaje.Text = "" Then
            MsgBox("Debe ingresar un porcentaje", MsgBoxStyle.Information, "Alerta Temprana ")
            txtPorcentaje.Focus()
            Exit Sub
        End If
        Dim lsExpr As String
        Dim lrNewValue As Double
        lsExpr = UCase(Me.txtFormula.Text)
        If Len(lsExpr) = 0 Then
            MsgBox("La formula está vacia.", MsgBoxStyle.Exclamation, "Error al validar la expresión")
            Exit Sub
        End If
        lrNewValue = ucEvaluate(ucParse(lsExpr, TempThread, 0))
        ' Nothing is saved when parsing left an error on TempThread; in that case the only
        ' feedback is the message shown by MyErrorHandler.
        If ucError(TempThread) = 0 Then
            CapaNegocio.AgregarCN.Ponderacion_Calificacion(Trim(BtIndicador.Text), Trim(lsExpr), CDbl(txtPorcentaje.Text), Compatibility.VB6.GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex), GId_Pais)
            MsgBox(Idioma.BuscaIdioma(409, "Indicador Ingresado"), MsgBoxStyle.Information, "Alerta Temprana ")
            BtIndicador.Text = ""
            BtIndicador.Tag = ""
            Me.txtFormula.Text = ""
            Me.txtPorcentaje.Text = ""
            Llena_Grilla()

        End If
    End Sub

    ''' <summary>
    ''' Inserts the chosen code, without dashes and padded by one space on each side, at the shared
    ''' position. Example: formula "A+B" with position 1 gives "A X +B" for code X, and the position
    ''' becomes 4, so a following insertion lands right after it.
    ''' </summary>
    Private Sub BtIndicador_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BtIndicador.Click
        On Error GoTo Error_Renamed
        Dim lngPosCursor As Integer
        Dim strPrimeraCadena As String
        Dim strSegundaCadena As String
        Dim strResultado As String
        Dim strCadenaInsertada As String

        strCadenaInsertada = Trim(BtIndicador.Tag)
        strCadenaInsertada = Replace(strCadenaInsertada, "-", "")
        strResultado = txtFormula.Text
        ' A position beyond the end of the text just appends, because Mid returns the whole text
        ' for the first part and an empty second part.
        If mlngPosCursor < 0 Then
            mlngPosCursor = Len(strResultado) + 1
        End If
        lngPosCursor = mlngPosCursor
        strPrimeraCadena = Mid(strResultado, 1, lngPosCursor)
        strSegundaCadena = Mid(strResultado, lngPosCursor + 1, Len(strResultado))
        strResultado = strPrimeraCadena & Space(1) & strCadenaInsertada & Space(1) & strSegundaCadena
        txtFormula.Text = strResultado
        mlngPosCursor = lngPosCursor + Len(Space(1) + strCadenaInsertada + Space(1))
        Exit Sub
Error_Renamed:
        MsgBox("Error [" & Err.Number & "] : " & Err.Description)
    End Sub
    ''' <summary>
    ''' Clicking only moves the caret, so the insertion point is copied from it here; typing is
    ''' tracked in txtFormula_KeyPress.
    ''' </summary>
    Private Sub txtFormula_Click(ByVal sender As Object, ByVal eventArgs As System.EventArgs) Handles txtFormula.Click
        mlngPosCursor = txtFormula.SelectionStart
    End Sub
    Private Sub txtFormula_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtFormula.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' The +1 accounts for the character being typed, which lands after SelectionStart.
        ' Backspace removes the selection, or the character before the caret when none.
        If KeyAscii = 8 Then
            mlngPosCursor = txtFormula.SelectionStart
            If txtFormula.SelectionLength = 0 And mlngPosCursor > 0 Then mlngPosCursor = mlngPosCursor - 1
        Else
            mlngPosCursor = txtFormula.SelectionStart + 1
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Valida_Numeros_Decimales gets the key and the current text and returns 0 for a key to
    ''' reject, which is then marked handled so it never reaches the box.
    ''' </summary>
    Private Sub txtPorcentaje_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtPorcentaje.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = Valida_Numeros_Decimales(KeyAscii, (txtPorcentaje.Text))
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The editor is cleared because the indicator shown belongs to the previous template;
    ''' Llena_Grilla then rebuilds both the grid and the handle for the new one.
    ''' </summary>
    Private Sub cmbPlantilla_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPlantilla.SelectedIndexChanged
        txtFormula.Text = ""
        txtPorcentaje.Text = ""
        BtIndicador.Text = ""
        BtIndicador.Tag = ""
        Llena_Grilla()
    End Sub

    ''' <summary>
    ''' Setting Col and Row makes that cell current, so Text reads it; this loads the clicked row's
    ''' code, formula and percentage into the editor for changing or deleting.
    ''' </summary>
    Private Sub Grilla_DblClick(ByVal sender As System.Object, ByVal e As AxFPSpread._DSpreadEvents_DblClickEvent) Handles Grilla.DblClick
        Me.Grilla.Col = 2
        Me.Grilla.Row = e.row
        Me.BtIndicador.Text = Me.Grilla.Text
        Me.BtIndicador.Tag = Me.Grilla.Text
        Me.Grilla.Col = 3
        Me.Grilla.Row = e.row
        Me.txtFormula.Text = Me.Grilla.Text
        Me.Grilla.Col = 4
        Me.Grilla.Row = e.row
        Me.txtPorcentaje.Text = Me.Grilla.Text
    End Sub
    ''' <summary>
    ''' Same insertion rule as BtIndicador_Click, but inserts Simbolo as given, with no trimming or
    ''' dash removal.
    ''' </summary>
    Private Sub Insertar_Operadores(ByVal Simbolo As String)
        Dim lngPosCursor As Integer
        Dim strPrimeraCadena As String
        Dim strSegundaCadena As String
        Dim strResultado As String

        strResultado = txtFormula.Text
        If mlngPosCursor < 0 Then
            mlngPosCursor = Len(strResultado) + 1
        End If
        lngPosCursor = mlngPosCursor
        strPrimeraCadena = Mid(strResultado, 1, lngPosCursor)
        strSegundaCadena = Mid(strResultado, lngPosCursor + 1, Len(strResultado))
        strResultado = strPrimeraCadena & Space(1) & Simbolo & Space(1) & strSegundaCadena
        txtFormula.Text = strResultado
        mlngPosCursor = lngPosCursor + Len(Space(1) & Simbolo & Space(1))

    End Sub

    ''' <summary>
    ''' The inserted text comes from the clicked button's Tag, so changing an operator button means
    ''' changing its Tag, not this handler; the other ButtonNN_Click handlers below do the same.
    ''' </summary>
    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        Dim boton As System.Windows.Forms.Button = CType(sender, System.Windows.Forms.Button)
        Insertar_Operadores(CStr(boton.Tag))
    End Sub

    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button22.Click
        Dim boton As System.Windows.Forms.Button = CType(sender, System.Windows.Forms.Button)
        Insertar_Operadores(CStr(boton.Tag))

    End Sub

    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        Dim boton As System.Windows.Forms.Button = CType(sender, System.Windows.Forms.Button)
        Insertar_Operadores(CStr(boton.Tag))
    End Sub

    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        Dim boton As System.Windows.Forms.Button = CType(sender, System.Windows.Forms.Button)
        Insertar_Operadores(CStr(boton.Tag))
    End Sub

    Private Sub Button26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button26.Click
        Dim boton As System.Windows.Forms.Button = CType(sender, System.Windows.Forms.Button)
        Insertar_Operadores(CStr(boton.Tag))

    End Sub

    Private Sub Button25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button25.Click
        Dim boton As System.Windows.Forms.Button = CType(sender, System.Windows.Forms.Button)
        Insertar_Operadores(CStr(boton.Tag))
    End Sub

    Private Sub Button24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button24.Click
        Dim boton As System.Windows.Forms.Button = CType(sender, System.Windows.Forms.Button)
        Insertar_Operadores(CStr(boton.Tag))
    End Sub

    Private Sub Button32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button32.Click
        Dim boton As System.Windows.Forms.Button = CType(sender, System.Windows.Forms.Button)
        Insertar_Operadores(CStr(boton.Tag))
    End Sub

    Private Sub Button31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button31.Click
        Dim boton As System.Windows.Forms.Button = CType(sender, System.Windows.Forms.Button)
        Insertar_Operadores(CStr(boton.Tag))

    End Sub

    Private Sub Button30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button30.Click
        Dim boton As System.Windows.Forms.Button = CType(sender, System.Windows.Forms.Button)
        Insertar_Operadores(CStr(boton.Tag))

    End Sub

    Private Sub Button29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button29.Click
        Dim boton As System.Windows.Forms.Button = CType(sender, System.Windows.Forms.Button)
        Insertar_Operadores(CStr(boton.Tag))
    End Sub

    Private Sub Button28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button28.Click
        Dim boton As System.Windows.Forms.Button = CType(sender, System.Windows.Forms.Button)
        Insertar_Operadores(CStr(boton.Tag))
    End Sub

    ''' <summary>
    ''' As with every operator button, the shared position moves past the inserted symbol and its
    ''' spaces, so consecutive clicks build the formula left to right.
    ''' </summary>
    Private Sub Button27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button27.Click
        Dim boton As System.Windows.Forms.Button = CType(sender, System.Windows.Forms.Button)
        Insertar_Operadores(CStr(boton.Tag))
    End Sub
End Class
