' Shows the users listed as online for country GId_Pais in the Grilla spreadsheet and lets an
' operator unblock one of them. The refresh button reruns the same fill used at load. Clicking a
' row highlights it and leaves Grilla.Row on it. The unblock button passes that row's column 1
' code to Desbloquear_Usuario. Each fill resets Grilla.Row to the header, so a row must be clicked
' again after every refresh.
Imports ObjetosBD
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.drawing
imports capanegocio

Public Class AdmSesionUsuario

    Private Sub BtSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtSalir.Click
        Close()
    End Sub

    Private Sub AdmSesionUsuario_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        BtRefrescar.Image = My.Resources.Resource1.Refrescar
        BtDesbloquear.Image = My.Resources.Resource1.unlock
        BtSalir.Image = My.Resources.Resource1.Salir

        Me.Text = BuscaIdioma(38, Me.Text)
        Me.Frame1.Text = BuscaIdioma(38, Me.Frame1.Text)
        Me.ToolTip1.SetToolTip(Me.BtRefrescar, BuscaIdioma(77, "Refrescar"))
        Me.ToolTip1.SetToolTip(Me.BtDesbloquear, BuscaIdioma(152, "Desbloquear"))
        Me.ToolTip1.SetToolTip(Me.BtSalir, BuscaIdioma(67, "Salir"))

        Call Valida_Menu_Administracion(Me.BtDesbloquear)
        Llena_grilla()
    End Sub
    ''' <summary>
    ''' Calls Valida_Usuarios_en_Linea with Sql_Id_Login, then rebuilds the grid. Setting MaxRows to
    ''' 0 drops the old data rows, row 0 gets the six column headers, and each UsuarioOBD in the
    ''' collection adds one row, in list order. An empty collection leaves only the headers.
    ''' </summary>
    Private Sub Llena_grilla()
        Call Valida_Usuarios_en_Linea(Sql_Id_Login)
        Dim Listado As Collection = Listado_Usuarios_en_Linea(GId_Pais)

        Grilla.MaxRows = 0
        Grilla.SetText(1, 0, BuscaIdioma(73, "Codigo"))    '*
        Grilla.SetText(2, 0, BuscaIdioma(157, "Login"))
        Grilla.SetText(3, 0, BuscaIdioma(159, "Nombre"))
        Grilla.SetText(4, 0, BuscaIdioma(69, "Fecha"))        '*fecha
        Grilla.SetText(5, 0, BuscaIdioma(406, "Hora"))            '*hora
        Grilla.SetText(6, 0, BuscaIdioma(188, "Institución"))
        Dim J As Integer
        Dim V As UsuarioOBD
        For J = 1 To Listado.Count
            V = CType(Listado.Item(J), UsuarioOBD)
            Grilla.MaxRows = Grilla.MaxRows + 1
            Grilla.SetText(1, Grilla.MaxRows, CStr(V.Id_Usuario))
            Grilla.SetText(2, Grilla.MaxRows, V.Login)
            Grilla.SetText(3, Grilla.MaxRows, V.Nombre)
            Grilla.SetText(4, Grilla.MaxRows, V.Fecha)
            Grilla.SetText(5, Grilla.MaxRows, V.Hora)
            Grilla.SetText(6, Grilla.MaxRows, V.Descripcion_Institucion)
        Next J
        ' Row 0 is the header row, so this clears any selection, and BtDesbloquear_Click will not
        ' unblock until a row is clicked.
        Grilla.Row = 0
    End Sub

    Private Sub BtRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtRefrescar.Click
        Call Llena_grilla()
    End Sub

    Private Sub BtDesbloquear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtDesbloquear.Click
        Grilla.Col = 1
        ' A row of 0 means nothing is selected. Otherwise CInt converts the text of column 1 in
        ' the current row, which holds the Id_Usuario.
        If Grilla.Row > 0 Then
            Call Desbloquear_Usuario(CInt(Grilla.Text), GId_Pais)
            MsgBox(BuscaIdioma(545, "Usuario Desbloqueado"), MsgBoxStyle.Information, "Alerta Temprana ")
        Else
            MsgBox(BuscaIdioma(363, "Debe seleccionar un registro"), MsgBoxStyle.Information, "Alerta Temprana ")
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Repaints rows 1 to MaxRows in black on white, then gives the clicked row, from column 1 to
    ''' MaxCols, a light blue background, so only one row looks selected. Row is left at e.row for
    ''' the unblock button.
    ''' </summary>
    Private Sub Grilla_ClickEvent(ByVal sender As System.Object, ByVal e As AxFPSpread._DSpreadEvents_ClickEvent) Handles Grilla.ClickEvent
        Grilla.Row = 1
        Grilla.Col = -1
        Grilla.Row2 = Grilla.MaxRows
        Grilla.Col2 = Grilla.MaxCols
        Grilla.BlockMode = True
        Grilla.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0))
        Grilla.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 255, 255))
        Grilla.CellBorderColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 255, 255))

        Grilla.Row = e.row
        Grilla.Col = 1
        Grilla.Row2 = e.row
        Grilla.Col2 = Grilla.MaxCols
        Grilla.BlockMode = True
        Grilla.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0))
        Grilla.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(190, 204, 241))
        Grilla.CellBorderColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 255, 255))
    End Sub
End Class
