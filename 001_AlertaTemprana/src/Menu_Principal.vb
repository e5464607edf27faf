''' <summary>
''' Main window: the forms of the program open inside it from its menu; ProgressBar shows the
''' progress of the long tasks the forms run.
''' </summary>
Public Class Menu_Principal

    ''' <summary>
    ''' Translates each menu caption by its code, and keeps the designer text when the loaded
    ''' language has no entry for that code. So Carga_Idioma has to run before this window loads.
    ''' GId_Pais, GId_Usuario and GId_Institucion must also be filled by then, because the help bar
    ''' and the messages below are queried with them.
    ''' </summary>
    Private Sub Menu_Principal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MnuEvaluacion.Text = BuscaIdioma(1, MnuEvaluacion.Text)
        MnuMetasMonitoreo.Text = BuscaIdioma(797, MnuMetasMonitoreo.Text)
        MnuExpectativas.Text = BuscaIdioma(723, MnuExpectativas.Text)
        MnuInformeGraficos.Text = BuscaIdioma(396, MnuInformeGraficos.Text)
        MnuInformeVolatilidad.Text = BuscaIdioma(787, MnuInformeVolatilidad.Text)
        MnuInformeMarcadores.Text = BuscaIdioma(255, MnuInformeMarcadores.Text)
        MnuAnalisisBitacora.Text = BuscaIdioma(411, MnuAnalisisBitacora.Text)
        MnuTipoCooperativa.Text = BuscaIdioma(32, MnuTipoCooperativa.Text)
        MnuCuentas.Text = BuscaIdioma(72, MnuCuentas.Text)
        MnuRespuestas.Text = BuscaIdioma(125, MnuRespuestas.Text)
        MnuResultadoEjercicio.Text = BuscaIdioma(150, MnuResultadoEjercicio.Text)
        MnuInformeCalificacion.Text = BuscaIdioma(36, MnuInformeCalificacion.Text)
        MnuMarcadores.Text = BuscaIdioma(109, MnuMarcadores.Text)
        MnuEsquemaEstadosFinancieros.Text = BuscaIdioma(793, MnuEsquemaEstadosFinancieros.Text)
        MnuEsquemaIndicadores.Text = BuscaIdioma(790, MnuEsquemaIndicadores.Text)
        MnuMensajes.Text = BuscaIdioma(42, MnuMensajes.Text)
        MnuSesiones.Text = BuscaIdioma(38, MnuSesiones.Text)
        MnuSalir.Text = BuscaIdioma(67, MnuSalir.Text)

        ' The help buttons ticked in AdmAyuda, each opening its address.
        For Each Ayuda As ObjetosBD.AyudaOBD In CapaNegocio.ListarCN.Listar_Ayuda_Visibles(GId_Pais)
            ' The address is copied into a local declared inside the loop, so the handler built
            ' for this item keeps this item's address and not the one from a later pass.
            Dim Url As String = Ayuda.Url
            ' Adds a text-only item (image Nothing) whose click runs Process.Start on the address,
            ' which opens it with whatever the system associates with it. When the procedure
            ' returns no rows, the bar gets no items.
            BarraAyuda.Items.Add(Ayuda.Descripcion, Nothing, Sub() Process.Start(Url))
        Next
        ' The messages sent to this user or to the user's institution (AdmMensaje).
        For Each Mensaje As ObjetosBD.MensajeOBD In CapaNegocio.ListarCN.Busca_Mensaje(GId_Usuario, GId_Institucion, GId_Pais)
            ' Each message is a separate modal box, shown one after another before the window
            ' finishes loading. With no messages, nothing is shown.
            MsgBox(Mensaje.Descripcion & vbCrLf & vbCrLf & Mensaje.Texto, MsgBoxStyle.Information, "Alerta Temprana ")
        Next
    End Sub

    ' Opens a form inside this window, or brings it to the front when it is open already.
    Private Sub Abrir(ByVal Formulario As Form)
        ' The forms passed in are default instances, so while a form is open the same object comes
        ' back and Show only makes it visible. Activate then brings it to the front. After the
        ' user closes a form, the next use of its name builds a fresh instance, which runs Load
        ' again.
        Formulario.MdiParent = Me
        Formulario.Show()
        Formulario.Activate()
    End Sub

    Private Sub MnuNuevaEvaluacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuNuevaEvaluacion.Click
        ' Abrir runs first so that the form's Load has finished before Nueva_Evaluacion resets it
        ' for a new evaluation.
        Abrir(FrmAntecedentes)
        FrmAntecedentes.Nueva_Evaluacion()
    End Sub

    Private Sub MnuAbrirEvaluacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuAbrirEvaluacion.Click
        Abrir(FrmAbrirEvaluacion)
    End Sub

    Private Sub MnuMetasMonitoreo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuMetasMonitoreo.Click
        Abrir(FrmAbrirMetasMonitoreo)
    End Sub

    Private Sub MnuIngresoMetasMonitoreo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuIngresoMetasMonitoreo.Click
        Abrir(Datos_IngresoMetasMonitoreo)
    End Sub

    Private Sub MnuIngresoMetasIndicador_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuIngresoMetasIndicador.Click
        Abrir(Datos_IngresoMetasIndicador)
    End Sub

    Private Sub MnuExpectativas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuExpectativas.Click
        Abrir(Datos_Expectativas)
    End Sub

    Private Sub MnuInformeDinamico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuInformeDinamico.Click
        ' The number is set before Abrir because the report form reads GNumReporte when it loads.
        ' Set afterwards, the Load of a new window would see the value left by the previous menu
        ' choice.
        GNumReporte = 17
        Abrir(Datos_Reporte_Dinamico)
    End Sub

    ''' <summary>
    ''' Same pattern as the dynamic report: 18 is stored before the institutions report opens.
    ''' </summary>
    Private Sub MnuInformeDinamicoInstituciones_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuInformeDinamicoInstituciones.Click
        GNumReporte = 18
        Abrir(Datos_Reporte_Dinamico_Instituciones)
    End Sub

    ' One window serves both reports and reads GNumReporte when it loads and when it prints, so
    ' a window left open for the other report is closed first.
    Private Sub MnuInformeGraficos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuInformeGraficos.Click, MnuInformeVolatilidad.Click
        If Datos_Reporte_Graficos.Visible Then Datos_Reporte_Graficos.Close()
        ' IIf picks by the clicked item. Example: the Graficos window is open with 8 and
        ' Volatilidad is clicked. The window is closed, 24 is stored, and Abrir shows a new
        ' instance that loads with 24.
        GNumReporte = IIf(sender Is MnuInformeGraficos, 8, 24)
        Abrir(Datos_Reporte_Graficos)
    End Sub

    Private Sub MnuInformePlantilla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuInformePlantilla.Click
        Abrir(Reporte_Plantilla)
    End Sub

    Private Sub MnuInformeMarcadores_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuInformeMarcadores.Click
        Abrir(FrmInforme_Marcadores)
    End Sub

    Private Sub MnuAnalisisBitacora_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuAnalisisBitacora.Click
        ' Every plain menu entry from here down just passes its form to Abrir, so each one opens
        ' inside this window or comes forward when it is open already.
        Abrir(AdmAnalisisLog_Eventos)
    End Sub

    Private Sub MnuGeneracionCubo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuGeneracionCubo.Click
        Abrir(AdmGeneracionCubo)
    End Sub

    Private Sub MnuTipoCooperativa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuTipoCooperativa.Click
        Abrir(AdmTipoCooperativa)
    End Sub

    Private Sub MnuFederacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuFederacion.Click
        Abrir(AdmFederacion)
    End Sub

    Private Sub MnuCuentas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuCuentas.Click
        Abrir(AdmCuentas)
    End Sub

    Private Sub MnuRespuestas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuRespuestas.Click
        Abrir(AdmRespuestas)
    End Sub

    Private Sub MnuResultadoEjercicio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuResultadoEjercicio.Click
        Abrir(AdmResultadoEjercicio)
    End Sub

    Private Sub MnuIndicadores_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuIndicadores.Click
        Abrir(AdmIndicadores)
    End Sub

    Private Sub MnuIndicadoresFondo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuIndicadoresFondo.Click
        Abrir(AdmIndicadores_Fondo)
    End Sub

    Private Sub MnuInformeCalificacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuInformeCalificacion.Click
        Abrir(AdmInformeCalificacion)
    End Sub

    Private Sub MnuInformesDinamicos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuInformesDinamicos.Click
        Abrir(AdmInforme_Dinamico)
    End Sub

    Private Sub MnuMarcadores_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuMarcadores.Click
        Abrir(AdmMarcadores)
    End Sub

    Private Sub MnuCubo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuCubo.Click
        Abrir(AdmCubo)
    End Sub

    Private Sub MnuEsquemaEstadosFinancieros_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuEsquemaEstadosFinancieros.Click
        Abrir(AdmEsquema_Monitoreo_EstadosFinancieros)
    End Sub

    Private Sub MnuEsquemaIndicadores_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuEsquemaIndicadores.Click
        Abrir(AdmEsquema_MonitoreoIndicador)
    End Sub

    Private Sub MnuMensajes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuMensajes.Click
        Abrir(AdmMensaje)
    End Sub

    Private Sub MnuAyudas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuAyudas.Click
        Abrir(AdmAyuda)
    End Sub

    Private Sub MnuSesiones_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuSesiones.Click
        Abrir(AdmSesionUsuario)
    End Sub

    Private Sub MnuAcercaDe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuAcercaDe.Click
        ' A form shown with ShowDialog is not disposed when it closes. Disposing it here means the
        ' next About opens a new default instance.
        Inicio.ShowDialog()
        Inicio.Dispose()
    End Sub

    Private Sub MnuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuSalir.Click
        ' Closing this MDI parent closes its open child forms as well.
        Close()
    End Sub
End Class
