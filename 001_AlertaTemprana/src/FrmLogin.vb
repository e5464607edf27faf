''' <summary>
''' Login asked at the start: closes with OK once Ingreso_Usuario lets the user in; Salir cancels.
''' </summary>
Public Class FrmLogin

    Private Sub FrmLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = BuscaIdioma(157, Label1.Text)
        BtAceptar.Text = BuscaIdioma(185, BtAceptar.Text)
        BtSalir.Text = BuscaIdioma(67, BtSalir.Text)
    End Sub

    Private Sub BtAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtAceptar.Click
        Dim Mensaje As String = Ingreso_Usuario(Trim(txtLogin.Text), txtPassword.Text)
        If Mensaje <> "" Then
            MsgBox(Mensaje, MsgBoxStyle.Exclamation, "Alerta Temprana ")
            txtPassword.Text = ""
            txtPassword.Focus()
            Exit Sub
        End If
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
