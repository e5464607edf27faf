<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmVerEvaluacion
#Region "Código generado por el Diseñador de Windows Forms "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()

        'Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not components Is Nothing Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer
    Public WithEvents txtEstado2 As System.Windows.Forms.TextBox
    Public WithEvents Arbol As System.Windows.Forms.TreeView
    Public WithEvents txtEstado As System.Windows.Forms.TextBox
    Public WithEvents txtValorRta As System.Windows.Forms.TextBox
    Public WithEvents txtModulo As System.Windows.Forms.TextBox
    Public WithEvents labelcooperativa As System.Windows.Forms.Label
    Public WithEvents _lblValorRta_0 As System.Windows.Forms.Label
    Public WithEvents _lblEstado_1 As System.Windows.Forms.Label
    Public WithEvents imgEstadoInd As System.Windows.Forms.PictureBox
    Public WithEvents txtParametros As System.Windows.Forms.RichTextBox
    Public WithEvents lblParametros As System.Windows.Forms.Label
    Public WithEvents CmbTipoGrafico As System.Windows.Forms.ComboBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents ChartParametros As AxMSChart20Lib.AxMSChart
    Friend WithEvents grdRiesgo As AxFPSpread.AxvaSpread
    Friend WithEvents SpIndicadores As AxFPSpread.AxvaSpread
    Friend WithEvents ilsEstadosInd As System.Windows.Forms.ImageList
    Friend WithEvents ilsEstados As System.Windows.Forms.ImageList
    Friend WithEvents BtImprimir1 As System.Windows.Forms.Button
    Friend WithEvents BtImprimir0 As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents lblGrafico As System.Windows.Forms.Label
    Friend WithEvents PnMenus As System.Windows.Forms.Panel
    Friend WithEvents BtVolver As System.Windows.Forms.Button
    Protected WithEvents chartPromedio As AxMSChart20Lib.AxMSChart
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmVerEvaluacion))
        Me.txtEstado2 = New System.Windows.Forms.TextBox()
        Me.Arbol = New System.Windows.Forms.TreeView()
        Me.txtEstado = New System.Windows.Forms.TextBox()
        Me.txtValorRta = New System.Windows.Forms.TextBox()
        Me.txtModulo = New System.Windows.Forms.TextBox()
        Me.labelcooperativa = New System.Windows.Forms.Label()
        Me._lblValorRta_0 = New System.Windows.Forms.Label()
        Me._lblEstado_1 = New System.Windows.Forms.Label()
        Me.imgEstadoInd = New System.Windows.Forms.PictureBox()
        Me.txtParametros = New System.Windows.Forms.RichTextBox()
        Me.lblParametros = New System.Windows.Forms.Label()
        Me.CmbTipoGrafico = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SpIndicadores = New AxFPSpread.AxvaSpread()
        Me.grdRiesgo = New AxFPSpread.AxvaSpread()
        Me.ChartParametros = New AxMSChart20Lib.AxMSChart()
        Me.chartPromedio = New AxMSChart20Lib.AxMSChart()
        Me.ilsEstadosInd = New System.Windows.Forms.ImageList(Me.components)
        Me.ilsEstados = New System.Windows.Forms.ImageList(Me.components)
        Me.BtImprimir1 = New System.Windows.Forms.Button()
        Me.BtImprimir0 = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblGrafico = New System.Windows.Forms.Label()
        Me.PnMenus = New System.Windows.Forms.Panel()
        Me.BtVolver = New System.Windows.Forms.Button()
        CType(Me.imgEstadoInd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpIndicadores, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdRiesgo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChartParametros, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chartPromedio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnMenus.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtEstado2
        '
        Me.txtEstado2.AcceptsReturn = True
        Me.txtEstado2.BackColor = System.Drawing.SystemColors.Window
        Me.txtEstado2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEstado2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEstado2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstado2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEstado2.Location = New System.Drawing.Point(760, 134)
        Me.txtEstado2.MaxLength = 0
        Me.txtEstado2.Name = "txtEstado2"
        Me.txtEstado2.ReadOnly = True
        Me.txtEstado2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEstado2.Size = New System.Drawing.Size(23, 20)
        Me.txtEstado2.TabIndex = 29
        Me.txtEstado2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Arbol
        '
        Me.Arbol.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Arbol.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Arbol.HideSelection = False
        Me.Arbol.Indent = 2
        Me.Arbol.Location = New System.Drawing.Point(212, 36)
        Me.Arbol.Name = "Arbol"
        Me.Arbol.Size = New System.Drawing.Size(389, 135)
        Me.Arbol.TabIndex = 25
        '
        'txtEstado
        '
        Me.txtEstado.AcceptsReturn = True
        Me.txtEstado.BackColor = System.Drawing.SystemColors.Window
        Me.txtEstado.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEstado.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEstado.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstado.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEstado.Location = New System.Drawing.Point(666, 134)
        Me.txtEstado.MaxLength = 0
        Me.txtEstado.Name = "txtEstado"
        Me.txtEstado.ReadOnly = True
        Me.txtEstado.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEstado.Size = New System.Drawing.Size(95, 20)
        Me.txtEstado.TabIndex = 24
        Me.txtEstado.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtValorRta
        '
        Me.txtValorRta.AcceptsReturn = True
        Me.txtValorRta.BackColor = System.Drawing.SystemColors.Window
        Me.txtValorRta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtValorRta.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtValorRta.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorRta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtValorRta.Location = New System.Drawing.Point(666, 154)
        Me.txtValorRta.MaxLength = 0
        Me.txtValorRta.Name = "txtValorRta"
        Me.txtValorRta.ReadOnly = True
        Me.txtValorRta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtValorRta.Size = New System.Drawing.Size(117, 20)
        Me.txtValorRta.TabIndex = 23
        Me.txtValorRta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtModulo
        '
        Me.txtModulo.AcceptsReturn = True
        Me.txtModulo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtModulo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtModulo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtModulo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtModulo.ForeColor = System.Drawing.Color.White
        Me.txtModulo.Location = New System.Drawing.Point(2, 10)
        Me.txtModulo.MaxLength = 0
        Me.txtModulo.Name = "txtModulo"
        Me.txtModulo.ReadOnly = True
        Me.txtModulo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtModulo.Size = New System.Drawing.Size(207, 15)
        Me.txtModulo.TabIndex = 22
        Me.txtModulo.Text = "COOPERATIVA"
        Me.txtModulo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'labelcooperativa
        '
        Me.labelcooperativa.BackColor = System.Drawing.Color.White
        Me.labelcooperativa.Cursor = System.Windows.Forms.Cursors.Default
        Me.labelcooperativa.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelcooperativa.ForeColor = System.Drawing.SystemColors.ControlText
        Me.labelcooperativa.Location = New System.Drawing.Point(212, 2)
        Me.labelcooperativa.Name = "labelcooperativa"
        Me.labelcooperativa.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labelcooperativa.Size = New System.Drawing.Size(427, 37)
        Me.labelcooperativa.TabIndex = 28
        Me.labelcooperativa.Text = "almevex IOHOIWHFIEWHIHEWRHIUEWRHIEWRUHEUWHRIEWHIUREWIRHUIEHRUIWEIHRIWERHIEW"
        '
        '_lblValorRta_0
        '
        Me._lblValorRta_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._lblValorRta_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblValorRta_0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblValorRta_0.ForeColor = System.Drawing.Color.White
        Me._lblValorRta_0.Location = New System.Drawing.Point(604, 154)
        Me._lblValorRta_0.Name = "_lblValorRta_0"
        Me._lblValorRta_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblValorRta_0.Size = New System.Drawing.Size(61, 19)
        Me._lblValorRta_0.TabIndex = 27
        Me._lblValorRta_0.Text = " VALOR INDICADOR"
        '
        '_lblEstado_1
        '
        Me._lblEstado_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._lblEstado_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblEstado_1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblEstado_1.ForeColor = System.Drawing.Color.White
        Me._lblEstado_1.Location = New System.Drawing.Point(604, 134)
        Me._lblEstado_1.Name = "_lblEstado_1"
        Me._lblEstado_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblEstado_1.Size = New System.Drawing.Size(61, 19)
        Me._lblEstado_1.TabIndex = 26
        Me._lblEstado_1.Text = " ESTADO"
        '
        'imgEstadoInd
        '
        Me.imgEstadoInd.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgEstadoInd.Image = CType(resources.GetObject("imgEstadoInd.Image"), System.Drawing.Image)
        Me.imgEstadoInd.Location = New System.Drawing.Point(648, 2)
        Me.imgEstadoInd.Name = "imgEstadoInd"
        Me.imgEstadoInd.Size = New System.Drawing.Size(135, 129)
        Me.imgEstadoInd.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgEstadoInd.TabIndex = 30
        Me.imgEstadoInd.TabStop = False
        '
        'txtParametros
        '
        Me.txtParametros.BackColor = System.Drawing.Color.White
        Me.txtParametros.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtParametros.Location = New System.Drawing.Point(1, 192)
        Me.txtParametros.Name = "txtParametros"
        Me.txtParametros.ReadOnly = True
        Me.txtParametros.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtParametros.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.txtParametros.Size = New System.Drawing.Size(477, 69)
        Me.txtParametros.TabIndex = 31
        Me.txtParametros.Text = ""
        '
        'lblParametros
        '
        Me.lblParametros.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblParametros.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblParametros.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblParametros.ForeColor = System.Drawing.Color.White
        Me.lblParametros.Location = New System.Drawing.Point(-1, 178)
        Me.lblParametros.Name = "lblParametros"
        Me.lblParametros.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblParametros.Size = New System.Drawing.Size(477, 17)
        Me.lblParametros.TabIndex = 32
        Me.lblParametros.Text = " PARAMETROS DE EVALUACION"
        '
        'CmbTipoGrafico
        '
        Me.CmbTipoGrafico.BackColor = System.Drawing.SystemColors.Window
        Me.CmbTipoGrafico.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbTipoGrafico.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbTipoGrafico.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbTipoGrafico.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbTipoGrafico.Location = New System.Drawing.Point(640, 489)
        Me.CmbTipoGrafico.Name = "CmbTipoGrafico"
        Me.CmbTipoGrafico.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbTipoGrafico.Size = New System.Drawing.Size(151, 22)
        Me.CmbTipoGrafico.TabIndex = 34
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(488, 496)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(146, 17)
        Me.Label1.TabIndex = 35
        Me.Label1.Text = "Tipo de Grafico"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'SpIndicadores
        '
        Me.SpIndicadores.Location = New System.Drawing.Point(3, 29)
        Me.SpIndicadores.Name = "SpIndicadores"
        Me.SpIndicadores.OcxState = CType(resources.GetObject("SpIndicadores.OcxState"), System.Windows.Forms.AxHost.State)
        Me.SpIndicadores.Size = New System.Drawing.Size(205, 143)
        Me.SpIndicadores.TabIndex = 40
        '
        'grdRiesgo
        '
        Me.grdRiesgo.Location = New System.Drawing.Point(3, 286)
        Me.grdRiesgo.Name = "grdRiesgo"
        Me.grdRiesgo.OcxState = CType(resources.GetObject("grdRiesgo.OcxState"), System.Windows.Forms.AxHost.State)
        Me.grdRiesgo.Size = New System.Drawing.Size(474, 225)
        Me.grdRiesgo.TabIndex = 39
        '
        'ChartParametros
        '
        Me.ChartParametros.DataSource = Nothing
        Me.ChartParametros.Location = New System.Drawing.Point(482, 176)
        Me.ChartParametros.Name = "ChartParametros"
        Me.ChartParametros.OcxState = CType(resources.GetObject("ChartParametros.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ChartParametros.Size = New System.Drawing.Size(309, 160)
        Me.ChartParametros.TabIndex = 38
        '
        'chartPromedio
        '
        Me.chartPromedio.DataSource = Nothing
        Me.chartPromedio.Location = New System.Drawing.Point(482, 342)
        Me.chartPromedio.Name = "chartPromedio"
        Me.chartPromedio.OcxState = CType(resources.GetObject("chartPromedio.OcxState"), System.Windows.Forms.AxHost.State)
        Me.chartPromedio.Size = New System.Drawing.Size(309, 160)
        Me.chartPromedio.TabIndex = 37
        '
        'ilsEstadosInd
        '
        Me.ilsEstadosInd.ImageStream = CType(resources.GetObject("ilsEstadosInd.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilsEstadosInd.TransparentColor = System.Drawing.Color.Transparent
        Me.ilsEstadosInd.Images.SetKeyName(0, "EstadoBueno")
        Me.ilsEstadosInd.Images.SetKeyName(1, "EstadoAlerta")
        Me.ilsEstadosInd.Images.SetKeyName(2, "EstadoDeficiente")
        Me.ilsEstadosInd.Images.SetKeyName(3, "EstadoError")
        '
        'ilsEstados
        '
        Me.ilsEstados.ImageStream = CType(resources.GetObject("ilsEstados.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilsEstados.TransparentColor = System.Drawing.Color.Transparent
        Me.ilsEstados.Images.SetKeyName(0, "imgEstadoBueno")
        Me.ilsEstados.Images.SetKeyName(1, "imgEstadoAlerta")
        Me.ilsEstados.Images.SetKeyName(2, "imgEstadoDeficiente")
        Me.ilsEstados.Images.SetKeyName(3, "imgEstadoError")
        '
        'BtImprimir1
        '
        Me.BtImprimir1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtImprimir1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtImprimir1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtImprimir1.Image = CType(resources.GetObject("BtImprimir1.Image"), System.Drawing.Image)
        Me.BtImprimir1.Location = New System.Drawing.Point(797, 176)
        Me.BtImprimir1.Name = "BtImprimir1"
        Me.BtImprimir1.Size = New System.Drawing.Size(45, 44)
        Me.BtImprimir1.TabIndex = 53
        Me.BtImprimir1.UseVisualStyleBackColor = False
        Me.BtImprimir1.Visible = False
        '
        'BtImprimir0
        '
        Me.BtImprimir0.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtImprimir0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtImprimir0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtImprimir0.Image = CType(resources.GetObject("BtImprimir0.Image"), System.Drawing.Image)
        Me.BtImprimir0.Location = New System.Drawing.Point(797, 448)
        Me.BtImprimir0.Name = "BtImprimir0"
        Me.BtImprimir0.Size = New System.Drawing.Size(45, 44)
        Me.BtImprimir0.TabIndex = 54
        Me.BtImprimir0.UseVisualStyleBackColor = False
        Me.BtImprimir0.Visible = False
        '
        'lblGrafico
        '
        Me.lblGrafico.BackColor = System.Drawing.Color.Gray
        Me.lblGrafico.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGrafico.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGrafico.ForeColor = System.Drawing.Color.White
        Me.lblGrafico.Location = New System.Drawing.Point(0, 264)
        Me.lblGrafico.Name = "lblGrafico"
        Me.lblGrafico.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGrafico.Size = New System.Drawing.Size(477, 17)
        Me.lblGrafico.TabIndex = 55
        Me.lblGrafico.Text = " COOPERATIVA / PROMEDIO"
        '
        'PnMenus
        '
        Me.PnMenus.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.PnMenus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PnMenus.Controls.Add(Me.BtVolver)
        Me.PnMenus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PnMenus.Location = New System.Drawing.Point(0, 514)
        Me.PnMenus.Name = "PnMenus"
        Me.PnMenus.Size = New System.Drawing.Size(845, 52)
        Me.PnMenus.TabIndex = 61
        '
        'BtVolver
        '
        Me.BtVolver.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtVolver.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtVolver.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtVolver.Image = CType(resources.GetObject("BtVolver.Image"), System.Drawing.Image)
        Me.BtVolver.Location = New System.Drawing.Point(793, 1)
        Me.BtVolver.Name = "BtVolver"
        Me.BtVolver.Size = New System.Drawing.Size(45, 44)
        Me.BtVolver.TabIndex = 55
        Me.BtVolver.UseVisualStyleBackColor = False
        '
        'FrmVerEvaluacion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(845, 566)
        Me.Controls.Add(Me.chartPromedio)
        Me.Controls.Add(Me.ChartParametros)
        Me.Controls.Add(Me.PnMenus)
        Me.Controls.Add(Me.BtImprimir0)
        Me.Controls.Add(Me.BtImprimir1)
        Me.Controls.Add(Me.SpIndicadores)
        Me.Controls.Add(Me.CmbTipoGrafico)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtParametros)
        Me.Controls.Add(Me.lblParametros)
        Me.Controls.Add(Me.txtEstado2)
        Me.Controls.Add(Me.Arbol)
        Me.Controls.Add(Me.txtEstado)
        Me.Controls.Add(Me.txtValorRta)
        Me.Controls.Add(Me.txtModulo)
        Me.Controls.Add(Me.labelcooperativa)
        Me.Controls.Add(Me._lblValorRta_0)
        Me.Controls.Add(Me._lblEstado_1)
        Me.Controls.Add(Me.imgEstadoInd)
        Me.Controls.Add(Me.lblGrafico)
        Me.Controls.Add(Me.grdRiesgo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FrmVerEvaluacion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.imgEstadoInd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpIndicadores, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdRiesgo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChartParametros, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chartPromedio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnMenus.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
