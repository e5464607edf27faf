' Form that fills the bookmarks of a user-chosen Word document with figures for an institution, a
' template and selected evaluations, then saves the result as a new file. On load it translates
' its captions, fills the template combo and then the two evaluation-date lists; picking an
' institution or changing the template refills both lists. Accepting validates the choices and
' then runs Generar_Informe. That method asks for a source and destination file and takes the
' evaluation ids from both lists. It fetches the bookmark values from the business layer and
' writes them through late-bound Word automation.
Imports System.Type
Imports Microsoft.VisualBasic.Compatibility.VB6


Public Class FrmInforme_Marcadores

    Private Sub FrmInforme_Marcadores_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        BtAceptar.Image = My.Resources.Resource1.aceptar
        BtSalir.Image = My.Resources.Resource1.Salir

        ' Each caption and tooltip is looked up by numeric key, with its current text passed as
        ' the second argument.
        Me.Text = Idioma.BuscaIdioma(255, Me.Text)
        Frame1.Text = Idioma.BuscaIdioma(187, Frame1.Text)
        Label1.Text = Idioma.BuscaIdioma(49, Label1.Text)
        Label2.Text = Idioma.BuscaIdioma(188, Label2.Text)
        Fecha.Text = Idioma.BuscaIdioma(209, Fecha.Text)
        Label3.Text = Idioma.BuscaIdioma(257, Label3.Text)
        ToolTip1.SetToolTip((BtAceptar), Idioma.BuscaIdioma(256, "Generar Informe"))
        ToolTip1.SetToolTip((BtSalir), Idioma.BuscaIdioma(67, "Salir"))

        ' The combo must be filled first, because Llena_Lista returns early while no template is
        ' selected.
        Llena_Combo_Plantilla()

        Llena_Lista()

    End Sub
    Private Sub Llena_Combo_Plantilla()

        cmbPlantilla.Items.Clear()

        Dim mCol As Collection
        mCol = CapaNegocio.ListarCN.Listar_Plantilla_Usuario(Globales.GId_Usuario, Globales.GId_Pais, 0)
        Dim mPlan As ObjetosBD.PlantillaOBD
        For i As Integer = 1 To mCol.Count
            mPlan = mCol(i)

            cmbPlantilla.Items.Add(mPlan.Id_Plantilla & ".- " & mPlan.Descripcion)
            ' The Collection is 1-based but the combo items are 0-based, so the first plan (i = 1)
            ' stores its id on item 0.
            SetItemData(cmbPlantilla, i - 1, mPlan.Id_Plantilla)

        Next

        ' Changing SelectedIndex from -1 after Clear raises SelectedIndexChanged, so Llena_Lista
        ' also runs from that handler.
        If cmbPlantilla.Items.Count > 0 Then cmbPlantilla.SelectedIndex = 0


    End Sub

    Private Sub Llena_Lista()

        If Trim(TxtInstitucion.Text) = "" Then Exit Sub
        If cmbPlantilla.SelectedIndex = -1 Then Exit Sub

        _ListFecha_0.Items.Clear()
        _ListFecha_1.Items.Clear()

        Dim mCol As Collection
        ' The Tag holds the institution code set in CmdInstituciones_Click, while the template id
        ' comes from the combo's item data.
        mCol = CapaNegocio.ListarCN.Fechas_Evaluaciones_Instituciones(TxtInstitucion.Tag, GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex), Globales.GId_Pais, 1, 0)
        Dim mEva As ObjetosBD.EvaluacionOBD
        For i As Integer = 1 To mCol.Count
            mEva = mCol(i)
            ' Both lists receive the same dates, each item tagged with its Id_Evaluacion, so the
            ' two picks can be compared.
            _ListFecha_0.Items.Add(mEva.Fecha_Contable)
            _ListFecha_1.Items.Add(mEva.Fecha_Contable)
            SetItemData(_ListFecha_0, i - 1, mEva.Id_Evaluacion)
            SetItemData(_ListFecha_1, i - 1, mEva.Id_Evaluacion)
        Next


    End Sub

    Private Sub CmdInstituciones_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdInstituciones.Click
        FrmInstituciones.ShowDialog()
        ' Only a non-empty code left in the shared globals after the dialog updates the textbox
        ' and refreshes the dates.
        If gstrCodigo_Seleccionado <> "" Then
            TxtInstitucion.Tag = gstrCodigo_Seleccionado
            TxtInstitucion.Text = gstrTexto_Seleccionado

            Llena_Lista()

        End If
    End Sub


    Private Sub cmbPlantilla_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPlantilla.SelectedIndexChanged
        Llena_Lista()

    End Sub

    Private Sub BtSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtSalir.Click

        Me.Close()

    End Sub


    Private Sub BtAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtAceptar.Click

        If Not Valida_Datos() Then Exit Sub

        Generar_Informe()

    End Sub
    Public Function Valida_Datos() As Boolean
        Dim mCanti As Short
        Dim i As Object
        Valida_Datos = True


        If TxtInstitucion.Text = "" Then
            MsgBox(Idioma.BuscaIdioma(368, "Debe selecionar una institución"), MsgBoxStyle.Information, "Alerta Temprana ")
            Valida_Datos = False
            Exit Function
        End If


        mCanti = 0
        ' Only the first list is checked here; the second list needs no checked item to pass
        ' validation.
        For i = 0 To _ListFecha_0.Items.Count - 1
            If _ListFecha_0.GetItemChecked(i) Then
                mCanti = 1
            End If
        Next i

        If mCanti = 0 Then
            MsgBox(Idioma.BuscaIdioma(374, "Debe selecionar una evaluación"), MsgBoxStyle.Information, "Alerta Temprana ")
            Valida_Datos = False
            Exit Function
        End If


    End Function

    Private Sub Generar_Informe()
        Dim mWApp As Object
        Dim mWDoc As Object

        Dim mRutaAux As Object
        Dim mNuevo As String
        Dim mCol As Collection

        MsgBox("Debe seleccionar el archivo base para el informe automatico", MsgBoxStyle.Information, "Alerta Temprana ")

        Dim VarFileGet As New OpenFileDialog()
        Dim VarFileSave As New SaveFileDialog()
        VarFileGet.InitialDirectory = My.Application.Info.DirectoryPath

        VarFileSave.Title = "Debe seleccionar el archivo base para el informe automatico"

        VarFileGet.FileName = ""
        VarFileGet.Filter = "*.doc, *.docx|*.doc;*.docx"
        VarFileGet.ShowDialog()

        mRutaAux = VarFileGet.FileName
        If Trim(mRutaAux) = "" Then
            Exit Sub
        End If


        ' Dir returns just the file name, and a name without any dot is rejected.
        If InStrRev(Dir(mRutaAux), ".") = 0 Then
            MsgBox("Debe seleccionar un archivo de Word", MsgBoxStyle.Critical, "Alerta Temprana ")
            Exit Sub
        End If

        Dim Extension_Archivo As String

        ' Mid from the last dot keeps the extension with its dot, e.g. "Informe.docx" has its dot
        ' at 8, giving ".docx".
        Extension_Archivo = Mid(Dir(mRutaAux), InStrRev(Dir(mRutaAux), "."))
        If UCase(Extension_Archivo) <> ".DOC" And UCase(Extension_Archivo) <> ".DOCX" Then
            MsgBox("Debe seleccionar un archivo de Word", MsgBoxStyle.Critical, "Alerta Temprana ")
            Exit Sub
        End If

        MsgBox("Debe seleccionar un destino para el nuevo archivo", MsgBoxStyle.Information, "Alerta Temprana ")


        VarFileSave.Title = Idioma.BuscaIdioma(512, "Seleccione Destino") & "..."

        VarFileSave.FileName = ""
        ' The save filter reuses the source extension, so the copy keeps the same Word format.
        VarFileSave.Filter = "*" & Extension_Archivo & "|*" & Extension_Archivo
        VarFileSave.InitialDirectory = My.Application.Info.DirectoryPath

        VarFileSave.ShowDialog()

        mNuevo = VarFileSave.FileName
        If Trim(mNuevo) = "" Then
            Exit Sub
        End If

        ' Names are compared upper-cased, so the source file cannot also be picked as the
        ' destination.
        If UCase(mRutaAux) = UCase(mNuevo) Then
            MsgBox(Idioma.BuscaIdioma(356, "Debe seleccionar distintos archivos"), MsgBoxStyle.Critical, "Alerta Temprana ")
            Exit Sub
        End If

        Dim mEv1 As Double
        Dim mEv2 As Double
        Dim k As Integer
        Dim mMarca As ObjetosBD.MarcadorOBD
        Dim mTexto As String

        ' Every checked item overwrites mEv1, so the last checked one wins; with items 0 and 2
        ' checked, item 2's id is used. If none is checked in the second list, mEv2 stays 0.
        For k = 0 To _ListFecha_0.Items.Count - 1
            If _ListFecha_0.GetItemChecked(k) Then
                mEv1 = GetItemData(_ListFecha_0, k)
            End If
        Next k
        For k = 0 To _ListFecha_1.Items.Count - 1
            If _ListFecha_1.GetItemChecked(k) Then
                mEv2 = GetItemData(_ListFecha_1, k)
            End If
        Next k

        ' The institution passed here comes from Globales.GId_Institucion, not from the textbox
        ' Tag.
        mCol = CapaNegocio.ListarCN.Genera_Marcadores(mEv1, mEv2, _
                                                      Globales.GId_Institucion, Globales.GId_Usuario, _
                                                      GetItemData(cmbPlantilla, cmbPlantilla.SelectedIndex), _
                                                      Globales.GId_Pais)

        mWApp = CreateObject("Word.Application")
        ' On any error Word is closed without saving and the exception is rethrown; on success
        ' Word stays open and is shown.
        Try

        mWDoc = mWApp.Documents.Open(mRutaAux)


        For k = 1 To mCol.Count
            mMarca = mCol(k)

            ' Markers whose bookmark is not in the document are skipped.
            If mWDoc.Bookmarks.Exists(mMarca.Id_Marcador) Then

                mWDoc.Bookmarks(mMarca.Id_Marcador).Select()


                ' A text of "NULL" in any case means the numeric Valor is printed instead.
                If UCase(mMarca.Texto) = "NULL" Then
                    mTexto = Support.Format(mMarca.Valor, "#,###,##0.00")
                    ' A trailing group or decimal separator left by the format is cut off.
                    If Mid(mTexto, Len(mTexto), 1) = "." Or Mid(mTexto, Len(mTexto), 1) = "," Then
                        mTexto = Mid(mTexto, 1, Len(mTexto) - 1)
                    End If
                    mWApp.Selection.TypeText(mTexto)
                Else
                    mWApp.Selection.TypeText(mMarca.Texto)
                End If
            End If

        Next


        ' The opened document is saved under the new path, so the chosen base file is not written.
        mWApp.Documents.Item(1).SaveAs(mNuevo)
        Catch
            mWApp.Quit(False)
            Throw
        End Try
        mWApp.Visible = True


        MsgBox(Idioma.BuscaIdioma(424, "Informe Generado"), MsgBoxStyle.Information, "Alerta Temprana ")


    End Sub

End Class
