' Handles three form events: one shows or hides the fourth comparison row's controls from a
' logical-operator choice, one enables base-indicator editing, and one picks a base indicator
' through a modal dialog and copies its code and text into text boxes and labels.
Option Strict Off
Option Explicit On
Partial Public Class AdmIndicadores_Fondo
	Inherits System.Windows.Forms.Form

    Private Sub _cboOpLogico3_4_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles _cboOpLogico3_4.SelectedIndexChanged
        ' Indexes 0 and 1 show the comparison, value and code controls, and index 2 hides them;
        ' any other index leaves them unchanged.
        Select Case _cboOpLogico3_4.SelectedIndex
            Case 0, 1
                _cboOpComparacion4_4.Visible = True
                _txtValor4_4.Visible = True
                _lblCodigo4_4.Visible = True
            Case 2
                _cboOpComparacion4_4.Visible = False
                _txtValor4_4.Visible = False
                _lblCodigo4_4.Visible = False
        End Select
    End Sub

    Private Sub BtEditar_Click(sender As System.Object, e As System.EventArgs) Handles BtEditar.Click
        CmbOrdenBase.Enabled = True
        ' Editing and saving are enabled only while the base frame is visible.
        If fraIndBase.Visible Then
            fraIndBase.Enabled = True
            BtGrabar.Visible = True
        Else
            fraIndBase.Enabled = False
            BtGrabar.Visible = False
        End If
    End Sub

    Private Sub CmbMenu_Click(sender As System.Object, e As System.EventArgs) Handles CmbMenu.Click
        FrmSeleccionDatos.AuxTipoListado = 1
        FrmSeleccionDatos.PId_Plantilla = GId_Plantilla

        ' ShowDialog blocks until the dialog closes, and the results are then read from
        ' gstrCodigo_Seleccionado and gstrTexto_Seleccionado, even if nothing was chosen.
        FrmSeleccionDatos.ShowDialog()

        _txtIBase_0.Text = gstrCodigo_Seleccionado
        _txtIBase_1.Text = gstrTexto_Seleccionado

        ' Code and description are copied into label pairs 0 through 4.
        _lblCodigo_0.Text = _txtIBase_0.Text
        _lblCodigo2_0.Text = _txtIBase_1.Text
        _lblCodigo_1.Text = _txtIBase_0.Text
        _lblCodigo2_1.Text = _txtIBase_1.Text
        _lblCodigo_2.Text = _txtIBase_0.Text
        _lblCodigo2_2.Text = _txtIBase_1.Text
        _lblCodigo_3.Text = _txtIBase_0.Text
        _lblCodigo2_3.Text = _txtIBase_1.Text
        _lblCodigo_4.Text = _txtIBase_0.Text
        _lblCodigo2_4.Text = _txtIBase_1.Text

    End Sub

End Class
