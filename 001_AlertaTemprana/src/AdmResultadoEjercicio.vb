' Manages which account is recorded as the "Resultado del Ejercicio" parameter for the current
' template and country held in Globales. The grid lists the stored parameter values, and the combo
' lists type-2 accounts. Saving stores the account id taken from the combo text. Deleting removes
' the value in the grid's current cell. After either change, both the grid and the combo are
' reloaded so they match the stored data.
Imports CapaNegocio

Public Class AdmResultadoEjercicio

    Private Sub AdmResultadoEjercicio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        BtEliminar.Image = My.Resources.Resource1.Borrar
        BtGrabar.Image = My.Resources.Resource1.Grabar
        BtSalir.Image = My.Resources.Resource1.Salir

        ToolTip1.SetToolTip(BtGrabar, Idioma.BuscaIdioma(75, "Agregar"))
        ToolTip1.SetToolTip(BtEliminar, Idioma.BuscaIdioma(55, "Eliminar"))
        ToolTip1.SetToolTip(BtSalir, Idioma.BuscaIdioma(67, "Salir"))

        Validaciones.Valida_Menu_Administracion(BtGrabar)
        Validaciones.Valida_Menu_Administracion(BtEliminar)

        Me.Text = Idioma.BuscaIdioma(150, Me.Text)

        Carga_Grilla()

        Llena_Combo()

    End Sub

    Public Sub Carga_Grilla()

        Grilla.Clear()
        ' Row 0 is the header and each parameter adds one row, so N values give N+2 rows with a
        ' blank last row; for example, 3 values give 5 rows.
        Grilla.Rows = 2

        Grilla.set_ColWidth(0, 1800)
        Grilla.set_TextMatrix(0, 0, Idioma.BuscaIdioma(73, "Código"))

        Dim Col_Param = CapaNegocio.ListarCN.Parametro(Globales.GId_Plantilla, Globales.GId_Pais)
        Dim Param As ObjetosBD.ParametroOBD
        ' The collection is read from index 1 to Count, and each item fills the grid row with the
        ' same index.
        For i = 1 To Col_Param.Count
            Param = Col_Param.Item(i)
            Grilla.Rows = Grilla.Rows + 1
            Grilla.set_TextMatrix(i, 0, Param.Valor)
        Next

    End Sub

    Public Sub Llena_Combo()

        cmbResultadoEjercicio.Items.Clear()

        Dim Cuentas = CapaNegocio.ListarCN.Listar_Cuentas_por_Tipo(2, Globales.GId_Plantilla, Globales.GId_Pais)

        Dim Cuenta As ObjetosBD.CuentaOBD

        ' The prompt sits at index 0, and the save handler treats index 0 as no selection.
        cmbResultadoEjercicio.Items.Add(Idioma.BuscaIdioma(526, "Seleccione una Cuenta"))

        For i = 1 To Cuentas.Count
            Cuenta = CType(Cuentas.Item(i), ObjetosBD.CuentaOBD)
            cmbResultadoEjercicio.Items.Add(Cuenta.Id_Cuenta & " - " & Cuenta.Descripcion)
        Next

        cmbResultadoEjercicio.SelectedIndex = 0

    End Sub

    Private Sub BtSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtSalir.Click
        Me.Close()
    End Sub

    Private Sub BtEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtEliminar.Click


        ' Grilla.Text is the current cell, so a blank cell such as the trailing empty row stops
        ' the delete.
        If Trim(Grilla.Text) = "" Then
            MsgBox(Idioma.BuscaIdioma(532, "Selecione una Cuenta para Eliminar"), MsgBoxStyle.Information, "Alerta Temprana ")
            Exit Sub
        End If

        CapaNegocio.EliminarCN.Parametro(1, "", Trim(Grilla.Text), Globales.GId_Plantilla, Globales.GId_Pais)
        MsgBox(Idioma.BuscaIdioma(270, "Registro Eliminado"), MsgBoxStyle.Information, "Alerta Temprana ")

        Carga_Grilla()

        Llena_Combo()

    End Sub

    Private Sub BtGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtGrabar.Click

        If cmbResultadoEjercicio.SelectedIndex = 0 Then
            MsgBox(Idioma.BuscaIdioma(365, "Debe seleccionar una cuenta"), MsgBoxStyle.Information, "Alerta Temprana ")
            Exit Sub
        End If

        ' For "4101 - Ventas", InStr returns 5, Mid keeps "4101 " and Trim gives "4101".
        CapaNegocio.AgregarCN.Parametro(1, "Resultado del Ejercicio", Trim(Mid(cmbResultadoEjercicio.Text, 1, InStr(1, cmbResultadoEjercicio.Text, " - "))), Globales.GId_Plantilla, Globales.GId_Pais)
        MsgBox(Idioma.BuscaIdioma(271, "Registro Ingresado"), MsgBoxStyle.Information, "Alerta Temprana ")

        Carga_Grilla()

        Llena_Combo()

    End Sub

End Class
