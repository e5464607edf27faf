<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Menu_Principal
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.MnuEvaluacion = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuInformes = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuAdministracion = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuAyuda = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuSalir = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuNuevaEvaluacion = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuAbrirEvaluacion = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuMetasMonitoreo = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuIngresoMetasMonitoreo = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuIngresoMetasIndicador = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuExpectativas = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuInformeDinamico = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuInformeDinamicoInstituciones = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuInformeGraficos = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuInformeVolatilidad = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuInformePlantilla = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuInformeMarcadores = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuAnalisisBitacora = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuGeneracionCubo = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuTipoCooperativa = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuFederacion = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuCuentas = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuRespuestas = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuResultadoEjercicio = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuIndicadores = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuIndicadoresFondo = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuInformeCalificacion = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuInformesDinamicos = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuMarcadores = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuCubo = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuEsquemaEstadosFinancieros = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuEsquemaIndicadores = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuMensajes = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuAyudas = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuSesiones = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuAcercaDe = New System.Windows.Forms.ToolStripMenuItem
        Me.ProgressBar = New System.Windows.Forms.ProgressBar
        Me.BarraAyuda = New System.Windows.Forms.ToolStrip
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuEvaluacion, Me.MnuInformes, Me.MnuAdministracion, Me.MnuAyuda, Me.MnuSalir})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1016, 24)
        Me.MenuStrip1.TabIndex = 0
        '
        'MnuEvaluacion
        '
        Me.MnuEvaluacion.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuNuevaEvaluacion, Me.MnuAbrirEvaluacion, Me.MnuMetasMonitoreo, Me.MnuIngresoMetasMonitoreo, Me.MnuIngresoMetasIndicador, Me.MnuExpectativas})
        Me.MnuEvaluacion.Name = "MnuEvaluacion"
        Me.MnuEvaluacion.Text = "Evaluación"
        '
        'MnuNuevaEvaluacion
        '
        Me.MnuNuevaEvaluacion.Name = "MnuNuevaEvaluacion"
        Me.MnuNuevaEvaluacion.Text = "Nueva Evaluación"
        '
        'MnuAbrirEvaluacion
        '
        Me.MnuAbrirEvaluacion.Name = "MnuAbrirEvaluacion"
        Me.MnuAbrirEvaluacion.Text = "Abrir Evaluación"
        '
        'MnuMetasMonitoreo
        '
        Me.MnuMetasMonitoreo.Name = "MnuMetasMonitoreo"
        Me.MnuMetasMonitoreo.Text = "Metas para Monitoreo"
        '
        'MnuIngresoMetasMonitoreo
        '
        Me.MnuIngresoMetasMonitoreo.Name = "MnuIngresoMetasMonitoreo"
        Me.MnuIngresoMetasMonitoreo.Text = "Ingreso Metas para Monitoreo"
        '
        'MnuIngresoMetasIndicador
        '
        Me.MnuIngresoMetasIndicador.Name = "MnuIngresoMetasIndicador"
        Me.MnuIngresoMetasIndicador.Text = "Ingreso Metas de Indicadores"
        '
        'MnuExpectativas
        '
        Me.MnuExpectativas.Name = "MnuExpectativas"
        Me.MnuExpectativas.Text = "Expectativas Financieras"
        '
        'MnuInformes
        '
        Me.MnuInformes.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuInformeDinamico, Me.MnuInformeDinamicoInstituciones, Me.MnuInformeGraficos, Me.MnuInformeVolatilidad, Me.MnuInformePlantilla, Me.MnuInformeMarcadores, Me.MnuAnalisisBitacora, Me.MnuGeneracionCubo})
        Me.MnuInformes.Name = "MnuInformes"
        Me.MnuInformes.Text = "Informes"
        '
        'MnuInformeDinamico
        '
        Me.MnuInformeDinamico.Name = "MnuInformeDinamico"
        Me.MnuInformeDinamico.Text = "Informe Dinámico"
        '
        'MnuInformeDinamicoInstituciones
        '
        Me.MnuInformeDinamicoInstituciones.Name = "MnuInformeDinamicoInstituciones"
        Me.MnuInformeDinamicoInstituciones.Text = "Informe Dinámico por Instituciones"
        '
        'MnuInformeGraficos
        '
        Me.MnuInformeGraficos.Name = "MnuInformeGraficos"
        Me.MnuInformeGraficos.Text = "Evaluación Gráficos"
        '
        'MnuInformeVolatilidad
        '
        Me.MnuInformeVolatilidad.Name = "MnuInformeVolatilidad"
        Me.MnuInformeVolatilidad.Text = "Informe de Volatilidad"
        '
        'MnuInformePlantilla
        '
        Me.MnuInformePlantilla.Name = "MnuInformePlantilla"
        Me.MnuInformePlantilla.Text = "Informes de la Plantilla"
        '
        'MnuInformeMarcadores
        '
        Me.MnuInformeMarcadores.Name = "MnuInformeMarcadores"
        Me.MnuInformeMarcadores.Text = "Informe Automático"
        '
        'MnuAnalisisBitacora
        '
        Me.MnuAnalisisBitacora.Name = "MnuAnalisisBitacora"
        Me.MnuAnalisisBitacora.Text = "Informe de Análisis de Bitacora"
        '
        'MnuGeneracionCubo
        '
        Me.MnuGeneracionCubo.Name = "MnuGeneracionCubo"
        Me.MnuGeneracionCubo.Text = "Generación Cubo"
        '
        'MnuAdministracion
        '
        Me.MnuAdministracion.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuTipoCooperativa, Me.MnuFederacion, Me.MnuCuentas, Me.MnuRespuestas, Me.MnuResultadoEjercicio, Me.MnuIndicadores, Me.MnuIndicadoresFondo, Me.MnuInformeCalificacion, Me.MnuInformesDinamicos, Me.MnuMarcadores, Me.MnuCubo, Me.MnuEsquemaEstadosFinancieros, Me.MnuEsquemaIndicadores, Me.MnuMensajes, Me.MnuAyudas, Me.MnuSesiones})
        Me.MnuAdministracion.Name = "MnuAdministracion"
        Me.MnuAdministracion.Text = "Administración"
        '
        'MnuTipoCooperativa
        '
        Me.MnuTipoCooperativa.Name = "MnuTipoCooperativa"
        Me.MnuTipoCooperativa.Text = "Tipos de Institución"
        '
        'MnuFederacion
        '
        Me.MnuFederacion.Name = "MnuFederacion"
        Me.MnuFederacion.Text = "Federaciones"
        '
        'MnuCuentas
        '
        Me.MnuCuentas.Name = "MnuCuentas"
        Me.MnuCuentas.Text = "Cuentas"
        '
        'MnuRespuestas
        '
        Me.MnuRespuestas.Name = "MnuRespuestas"
        Me.MnuRespuestas.Text = "Respuestas"
        '
        'MnuResultadoEjercicio
        '
        Me.MnuResultadoEjercicio.Name = "MnuResultadoEjercicio"
        Me.MnuResultadoEjercicio.Text = "Resultado del Ejercicio"
        '
        'MnuIndicadores
        '
        Me.MnuIndicadores.Name = "MnuIndicadores"
        Me.MnuIndicadores.Text = "Indicadores"
        '
        'MnuIndicadoresFondo
        '
        Me.MnuIndicadoresFondo.Name = "MnuIndicadoresFondo"
        Me.MnuIndicadoresFondo.Text = "Indicadores Fondo"
        '
        'MnuInformeCalificacion
        '
        Me.MnuInformeCalificacion.Name = "MnuInformeCalificacion"
        Me.MnuInformeCalificacion.Text = "Informe de Calificación"
        '
        'MnuInformesDinamicos
        '
        Me.MnuInformesDinamicos.Name = "MnuInformesDinamicos"
        Me.MnuInformesDinamicos.Text = "Informes Dinámicos"
        '
        'MnuMarcadores
        '
        Me.MnuMarcadores.Name = "MnuMarcadores"
        Me.MnuMarcadores.Text = "Marcadores"
        '
        'MnuCubo
        '
        Me.MnuCubo.Name = "MnuCubo"
        Me.MnuCubo.Text = "Cubo"
        '
        'MnuEsquemaEstadosFinancieros
        '
        Me.MnuEsquemaEstadosFinancieros.Name = "MnuEsquemaEstadosFinancieros"
        Me.MnuEsquemaEstadosFinancieros.Text = "Esquema Monitoreo Estados Financieros"
        '
        'MnuEsquemaIndicadores
        '
        Me.MnuEsquemaIndicadores.Name = "MnuEsquemaIndicadores"
        Me.MnuEsquemaIndicadores.Text = "Esquema Monitoreo Indicadores"
        '
        'MnuMensajes
        '
        Me.MnuMensajes.Name = "MnuMensajes"
        Me.MnuMensajes.Text = "Mensajes"
        '
        'MnuAyudas
        '
        Me.MnuAyudas.Name = "MnuAyudas"
        Me.MnuAyudas.Text = "Botones de Ayuda"
        '
        'MnuSesiones
        '
        Me.MnuSesiones.Name = "MnuSesiones"
        Me.MnuSesiones.Text = "Usuarios Conectados"
        '
        'MnuAyuda
        '
        Me.MnuAyuda.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuAcercaDe})
        Me.MnuAyuda.Name = "MnuAyuda"
        Me.MnuAyuda.Text = "Ayuda"
        '
        'MnuAcercaDe
        '
        Me.MnuAcercaDe.Name = "MnuAcercaDe"
        Me.MnuAcercaDe.Text = "Acerca de Alerta Temprana"
        '
        'MnuSalir
        '
        Me.MnuSalir.Name = "MnuSalir"
        Me.MnuSalir.Text = "Salir"
        '
        'ProgressBar
        '
        Me.ProgressBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ProgressBar.Location = New System.Drawing.Point(0, 717)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(1016, 17)
        Me.ProgressBar.TabIndex = 1
        Me.ProgressBar.Visible = False
        '
        'BarraAyuda
        '
        Me.BarraAyuda.Location = New System.Drawing.Point(0, 24)
        Me.BarraAyuda.Name = "BarraAyuda"
        Me.BarraAyuda.Size = New System.Drawing.Size(1016, 25)
        Me.BarraAyuda.TabIndex = 2
        '
        'Menu_Principal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1016, 734)
        Me.Controls.Add(Me.ProgressBar)
        Me.Controls.Add(Me.BarraAyuda)
        Me.Controls.Add(Me.MenuStrip1)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Menu_Principal"
        Me.Text = "Alerta Temprana"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents MnuEvaluacion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuInformes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuAdministracion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuAyuda As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuSalir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuNuevaEvaluacion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuAbrirEvaluacion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMetasMonitoreo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuIngresoMetasMonitoreo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuIngresoMetasIndicador As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuExpectativas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuInformeDinamico As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuInformeDinamicoInstituciones As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuInformeGraficos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuInformeVolatilidad As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuInformePlantilla As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuInformeMarcadores As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuAnalisisBitacora As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuGeneracionCubo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuTipoCooperativa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuFederacion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuCuentas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuRespuestas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuResultadoEjercicio As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuIndicadores As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuIndicadoresFondo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuInformeCalificacion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuInformesDinamicos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMarcadores As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuCubo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuEsquemaEstadosFinancieros As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuEsquemaIndicadores As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMensajes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuAyudas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuSesiones As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuAcercaDe As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents BarraAyuda As System.Windows.Forms.ToolStrip
End Class
