''' <summary>
''' Adds (AuxTipo_Mantencion 1) or edits (2) one Word bookmark of the user in template
''' AuxId_Plantilla: its name, its description, the data whose value fills it, picked in
''' FrmSeleccionDatos (Id_Tipo_Marcador keeps the kind: 1 indicator, 2 account, 3 variable, 4
''' temporary variable) and three messages. The caller sets the Aux members and calls ShowDialog;
''' a save refills the tree of AdmMarcadores.
''' </summary>
Public Class FrmMarcadores
    Public AuxId_Plantilla As Integer
    Public AuxId_Marcador As String
    Public AuxTipo_Mantencion As Integer
    Dim Tipo_Marcador As Integer

    Private Sub FrmMarcadores_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BtGrabar.Image = My.Resources.Resource1.Grabar
        BtSalir.Image = My.Resources.Resource1.Salir
        Me.Text = Idioma.BuscaIdioma(109, Me.Text)
        Label1.Text = Idioma.BuscaIdioma(0, Label1.Text)
        Label2.Text = Idioma.BuscaIdioma(74, Label2.Text)
        Label3.Text = Idioma.BuscaIdioma(0, Label3.Text)
        Label4.Text = Idioma.BuscaIdioma(0, Label4.Text)
        Label5.Text = Idioma.BuscaIdioma(0, Label5.Text)
        Frame2.Text = Idioma.BuscaIdioma(0, Frame2.Text)
        _OptMarcador_1.Text = Idioma.BuscaIdioma(0, _OptMarcador_1.Text)
        _OptMarcador_2.Text = Idioma.BuscaIdioma(0, _OptMarcador_2.Text)
        _OptMarcador_3.Text = Idioma.BuscaIdioma(0, _OptMarcador_3.Text)
        _OptMarcador_4.Text = Idioma.BuscaIdioma(0, _OptMarcador_4.Text)
        ToolTip1.SetToolTip(BtGrabar, Idioma.BuscaIdioma(66, "Grabar"))
        ToolTip1.SetToolTip(BtSalir, Idioma.BuscaIdioma(67, "Salir"))

        txtMarcador.Text = "" : txtDescripcion.Text = "" : txtCodigo.Text = ""
        txtMsg1.Text = "" : txtMsg2.Text = "" : txtMsg3.Text = ""
        Tipo_Marcador = 0
        ' The name is the key of the bookmark, so it is typed only when adding.
        txtMarcador.Enabled = (AuxTipo_Mantencion = 1)
        If AuxTipo_Mantencion = 2 Then
            Dim Lista As Collection = ListarCN.Marcador(AuxId_Marcador, AuxId_Plantilla, GId_Pais, GId_Usuario)
            If Lista.Count > 0 Then
                With CType(Lista.Item(1), ObjetosBD.MarcadorOBD)
                    txtMarcador.Text = .Id_Marcador
                    txtDescripcion.Text = .Descripcion
                    txtCodigo.Text = .Id_Codigo
                    txtMsg1.Text = .Msg1
                    txtMsg2.Text = .Msg2
                    txtMsg3.Text = .Msg3
                    Tipo_Marcador = .Id_Tipo_Marcador
                End With
            End If
        End If
        Muestra_Tipo()
    End Sub

    Private Sub Muestra_Tipo()
        _OptMarcador_1.Checked = (Tipo_Marcador = 1)
        _OptMarcador_2.Checked = (Tipo_Marcador = 2)
        _OptMarcador_3.Checked = (Tipo_Marcador = 3)
        _OptMarcador_4.Checked = (Tipo_Marcador = 4)
    End Sub

    Private Sub _OptMarcador_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _OptMarcador_1.Click, _OptMarcador_2.Click, _OptMarcador_3.Click, _OptMarcador_4.Click
        ' The option's Tag (1 to 4) is the list the picker shows and the kind kept with the code.
        FrmSeleccionDatos.AuxTipoListado = CInt(sender.Tag)
        FrmSeleccionDatos.PId_Plantilla = AuxId_Plantilla
        FrmSeleccionDatos.ShowDialog()
        ' Leaving the picker without a choice keeps the previous kind and code.
        If Trim(gstrCodigo_Seleccionado) <> "" Then
            Tipo_Marcador = CInt(sender.Tag)
            txtCodigo.Text = Trim(gstrCodigo_Seleccionado)
        End If
        Muestra_Tipo()
    End Sub

    Private Sub BtGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtGrabar.Click
        If Trim(txtMarcador.Text) = "" Then
            MsgBox(Idioma.BuscaIdioma(327, "Debe completar el campo Codigo"), MsgBoxStyle.Information, "Alerta Temprana ")
            txtMarcador.Focus()
            Exit Sub
        End If
        If Trim(txtDescripcion.Text) = "" Then
            MsgBox(Idioma.BuscaIdioma(330, "Debe completar el campo Descripción"), MsgBoxStyle.Information, "Alerta Temprana ")
            txtDescripcion.Focus()
            Exit Sub
        End If
        If Trim(txtCodigo.Text) = "" Then
            MsgBox(Idioma.BuscaIdioma(699, "Debe seleccionar un tipo de dato"), MsgBoxStyle.Information, "Alerta Temprana ")
            Exit Sub
        End If

        If AuxTipo_Mantencion = 1 Then
            AgregarCN.Marcador(Trim(txtMarcador.Text), txtDescripcion.Text, txtMsg1.Text, txtMsg2.Text, txtMsg3.Text, txtCodigo.Text, Tipo_Marcador, GId_Usuario, AuxId_Plantilla, GId_Pais)
        Else
            ModificarCN.Marcador(Trim(txtMarcador.Text), txtDescripcion.Text, txtMsg1.Text, txtMsg2.Text, txtMsg3.Text, txtCodigo.Text, Tipo_Marcador, GId_Usuario, AuxId_Plantilla, GId_Pais)
        End If
        MsgBox(Idioma.BuscaIdioma(720, "Se ha grabado el dato"), MsgBoxStyle.Information, "Alerta Temprana ")
        AdmMarcadores.Llena_Arbol()
        Me.Close()
    End Sub

    Private Sub BtSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtSalir.Click
        Me.Close()
    End Sub
End Class
