Partial Class AdmIndicadores
    Inherits System.Windows.Forms.Form
#Region "Código generado por el Diseñador de Windows Forms "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AdmIndicadores))
        Me.fraIndBase = New System.Windows.Forms.GroupBox
        Me.BtFormula = New System.Windows.Forms.Button
        Me.Grafica = New System.Windows.Forms.GroupBox
        Me._chkRango_2 = New System.Windows.Forms.CheckBox
        Me._chkRango_1 = New System.Windows.Forms.CheckBox
        Me._txtRango_1 = New System.Windows.Forms.TextBox
        Me._txtRango_2 = New System.Windows.Forms.TextBox
        Me._lblIBaseID_3 = New System.Windows.Forms.Label
        Me.CmbOrdenBase = New System.Windows.Forms.ComboBox
        Me._txtIBase_0 = New System.Windows.Forms.TextBox
        Me.BtGrabar = New System.Windows.Forms.Button
        Me._txtIBase_1 = New System.Windows.Forms.TextBox
        Me._txtIBase_2 = New System.Windows.Forms.TextBox
        Me.fraIBase = New System.Windows.Forms.GroupBox
        Me._fraUsar_5 = New System.Windows.Forms.Panel
        Me._lblCodigo_5 = New System.Windows.Forms.Label
        Me._cboOpLogico2_5 = New System.Windows.Forms.ComboBox
        Me._cboOpComparacion3_5 = New System.Windows.Forms.ComboBox
        Me._txtValor3_5 = New System.Windows.Forms.TextBox
        Me._cboVariable3_5 = New System.Windows.Forms.ComboBox
        Me._cboRespuesta3_5 = New System.Windows.Forms.ComboBox
        Me._cboOpLogico3_5 = New System.Windows.Forms.ComboBox
        Me._cboOpComparacion4_5 = New System.Windows.Forms.ComboBox
        Me._txtValor4_5 = New System.Windows.Forms.TextBox
        Me._cboVariable4_5 = New System.Windows.Forms.ComboBox
        Me._cboRespuesta4_5 = New System.Windows.Forms.ComboBox
        Me._cboOpComparacion1_5 = New System.Windows.Forms.ComboBox
        Me._cboOpLogico1_5 = New System.Windows.Forms.ComboBox
        Me._cboOpComparacion2_5 = New System.Windows.Forms.ComboBox
        Me._txtValor2_5 = New System.Windows.Forms.TextBox
        Me._cboRespuesta2_5 = New System.Windows.Forms.ComboBox
        Me._cboVariable2_5 = New System.Windows.Forms.ComboBox
        Me._lblCodigo3_5 = New System.Windows.Forms.Label
        Me._lblCodigo4_5 = New System.Windows.Forms.Label
        Me._lblCodigo2_5 = New System.Windows.Forms.Label
        Me._txtValor1_5 = New System.Windows.Forms.TextBox
        Me._cboRespuesta1_5 = New System.Windows.Forms.ComboBox
        Me._cboVariable1_5 = New System.Windows.Forms.ComboBox
        Me._fraUsar_4 = New System.Windows.Forms.Panel
        Me._lblCodigo_4 = New System.Windows.Forms.Label
        Me._cboOpLogico2_4 = New System.Windows.Forms.ComboBox
        Me._cboOpComparacion3_4 = New System.Windows.Forms.ComboBox
        Me._txtValor3_4 = New System.Windows.Forms.TextBox
        Me._cboVariable3_4 = New System.Windows.Forms.ComboBox
        Me._cboRespuesta3_4 = New System.Windows.Forms.ComboBox
        Me._cboOpLogico3_4 = New System.Windows.Forms.ComboBox
        Me._cboOpComparacion4_4 = New System.Windows.Forms.ComboBox
        Me._txtValor4_4 = New System.Windows.Forms.TextBox
        Me._cboVariable4_4 = New System.Windows.Forms.ComboBox
        Me._cboRespuesta4_4 = New System.Windows.Forms.ComboBox
        Me._txtValor2_4 = New System.Windows.Forms.TextBox
        Me._cboVariable2_4 = New System.Windows.Forms.ComboBox
        Me._cboRespuesta2_4 = New System.Windows.Forms.ComboBox
        Me._cboOpComparacion2_4 = New System.Windows.Forms.ComboBox
        Me._cboOpLogico1_4 = New System.Windows.Forms.ComboBox
        Me._cboOpComparacion1_4 = New System.Windows.Forms.ComboBox
        Me._lblCodigo3_4 = New System.Windows.Forms.Label
        Me._lblCodigo4_4 = New System.Windows.Forms.Label
        Me._lblCodigo2_4 = New System.Windows.Forms.Label
        Me._txtValor1_4 = New System.Windows.Forms.TextBox
        Me._cboVariable1_4 = New System.Windows.Forms.ComboBox
        Me._cboRespuesta1_4 = New System.Windows.Forms.ComboBox
        Me._fraUsar_3 = New System.Windows.Forms.Panel
        Me._lblCodigo_3 = New System.Windows.Forms.Label
        Me._cboOpLogico2_3 = New System.Windows.Forms.ComboBox
        Me._cboOpComparacion3_3 = New System.Windows.Forms.ComboBox
        Me._txtValor3_3 = New System.Windows.Forms.TextBox
        Me._cboVariable3_3 = New System.Windows.Forms.ComboBox
        Me._cboRespuesta3_3 = New System.Windows.Forms.ComboBox
        Me._cboOpLogico3_3 = New System.Windows.Forms.ComboBox
        Me._cboOpComparacion4_3 = New System.Windows.Forms.ComboBox
        Me._txtValor4_3 = New System.Windows.Forms.TextBox
        Me._cboVariable4_3 = New System.Windows.Forms.ComboBox
        Me._cboRespuesta4_3 = New System.Windows.Forms.ComboBox
        Me._cboOpComparacion1_3 = New System.Windows.Forms.ComboBox
        Me._cboOpLogico1_3 = New System.Windows.Forms.ComboBox
        Me._cboOpComparacion2_3 = New System.Windows.Forms.ComboBox
        Me._txtValor2_3 = New System.Windows.Forms.TextBox
        Me._cboRespuesta2_3 = New System.Windows.Forms.ComboBox
        Me._cboVariable2_3 = New System.Windows.Forms.ComboBox
        Me._lblCodigo3_3 = New System.Windows.Forms.Label
        Me._lblCodigo4_3 = New System.Windows.Forms.Label
        Me._lblCodigo2_3 = New System.Windows.Forms.Label
        Me._txtValor1_3 = New System.Windows.Forms.TextBox
        Me._cboRespuesta1_3 = New System.Windows.Forms.ComboBox
        Me._cboVariable1_3 = New System.Windows.Forms.ComboBox
        Me.cboTipoRango = New System.Windows.Forms.ComboBox
        Me._fraUsar_0 = New System.Windows.Forms.Panel
        Me._lblCodigo_0 = New System.Windows.Forms.Label
        Me._txtValor4_0 = New System.Windows.Forms.TextBox
        Me._cboOpComparacion4_0 = New System.Windows.Forms.ComboBox
        Me._cboOpLogico3_0 = New System.Windows.Forms.ComboBox
        Me._txtValor3_0 = New System.Windows.Forms.TextBox
        Me._cboOpComparacion3_0 = New System.Windows.Forms.ComboBox
        Me._cboOpLogico2_0 = New System.Windows.Forms.ComboBox
        Me._cboOpComparacion2_0 = New System.Windows.Forms.ComboBox
        Me._cboOpLogico1_0 = New System.Windows.Forms.ComboBox
        Me._cboOpComparacion1_0 = New System.Windows.Forms.ComboBox
        Me._txtValor2_0 = New System.Windows.Forms.TextBox
        Me._cboVariable2_0 = New System.Windows.Forms.ComboBox
        Me._cboRespuesta2_0 = New System.Windows.Forms.ComboBox
        Me._cboRespuesta3_0 = New System.Windows.Forms.ComboBox
        Me._cboVariable3_0 = New System.Windows.Forms.ComboBox
        Me._cboRespuesta4_0 = New System.Windows.Forms.ComboBox
        Me._cboVariable4_0 = New System.Windows.Forms.ComboBox
        Me._lblCodigo4_0 = New System.Windows.Forms.Label
        Me._lblCodigo3_0 = New System.Windows.Forms.Label
        Me._lblCodigo2_0 = New System.Windows.Forms.Label
        Me._txtValor1_0 = New System.Windows.Forms.TextBox
        Me._cboVariable1_0 = New System.Windows.Forms.ComboBox
        Me._cboRespuesta1_0 = New System.Windows.Forms.ComboBox
        Me._fraUsar_1 = New System.Windows.Forms.Panel
        Me._lblCodigo_1 = New System.Windows.Forms.Label
        Me._cboOpLogico2_1 = New System.Windows.Forms.ComboBox
        Me._cboOpComparacion3_1 = New System.Windows.Forms.ComboBox
        Me._txtValor3_1 = New System.Windows.Forms.TextBox
        Me._cboVariable3_1 = New System.Windows.Forms.ComboBox
        Me._cboRespuesta3_1 = New System.Windows.Forms.ComboBox
        Me._cboOpLogico3_1 = New System.Windows.Forms.ComboBox
        Me._cboOpComparacion4_1 = New System.Windows.Forms.ComboBox
        Me._txtValor4_1 = New System.Windows.Forms.TextBox
        Me._cboVariable4_1 = New System.Windows.Forms.ComboBox
        Me._cboRespuesta4_1 = New System.Windows.Forms.ComboBox
        Me._txtValor2_1 = New System.Windows.Forms.TextBox
        Me._cboOpComparacion2_1 = New System.Windows.Forms.ComboBox
        Me._cboOpLogico1_1 = New System.Windows.Forms.ComboBox
        Me._cboOpComparacion1_1 = New System.Windows.Forms.ComboBox
        Me._cboVariable2_1 = New System.Windows.Forms.ComboBox
        Me._cboRespuesta2_1 = New System.Windows.Forms.ComboBox
        Me._lblCodigo3_1 = New System.Windows.Forms.Label
        Me._lblCodigo4_1 = New System.Windows.Forms.Label
        Me._lblCodigo2_1 = New System.Windows.Forms.Label
        Me._txtValor1_1 = New System.Windows.Forms.TextBox
        Me._cboVariable1_1 = New System.Windows.Forms.ComboBox
        Me._cboRespuesta1_1 = New System.Windows.Forms.ComboBox
        Me._fraUsar_2 = New System.Windows.Forms.Panel
        Me._lblCodigo_2 = New System.Windows.Forms.Label
        Me._cboOpLogico2_2 = New System.Windows.Forms.ComboBox
        Me._cboOpComparacion3_2 = New System.Windows.Forms.ComboBox
        Me._txtValor3_2 = New System.Windows.Forms.TextBox
        Me._cboVariable3_2 = New System.Windows.Forms.ComboBox
        Me._cboRespuesta3_2 = New System.Windows.Forms.ComboBox
        Me._cboOpLogico3_2 = New System.Windows.Forms.ComboBox
        Me._cboOpComparacion4_2 = New System.Windows.Forms.ComboBox
        Me._txtValor4_2 = New System.Windows.Forms.TextBox
        Me._cboVariable4_2 = New System.Windows.Forms.ComboBox
        Me._cboRespuesta4_2 = New System.Windows.Forms.ComboBox
        Me._txtValor2_2 = New System.Windows.Forms.TextBox
        Me._cboVariable2_2 = New System.Windows.Forms.ComboBox
        Me._cboRespuesta2_2 = New System.Windows.Forms.ComboBox
        Me._cboOpComparacion2_2 = New System.Windows.Forms.ComboBox
        Me._cboOpLogico1_2 = New System.Windows.Forms.ComboBox
        Me._cboOpComparacion1_2 = New System.Windows.Forms.ComboBox
        Me._lblCodigo3_2 = New System.Windows.Forms.Label
        Me._lblCodigo4_2 = New System.Windows.Forms.Label
        Me._lblCodigo2_2 = New System.Windows.Forms.Label
        Me._txtValor1_2 = New System.Windows.Forms.TextBox
        Me._cboVariable1_2 = New System.Windows.Forms.ComboBox
        Me._cboRespuesta1_2 = New System.Windows.Forms.ComboBox
        Me.CB_Subtipo = New System.Windows.Forms.ComboBox
        Me._lblTitulos_2 = New System.Windows.Forms.Label
        Me._lblTitulos_1 = New System.Windows.Forms.Label
        Me._lblIBase_3 = New System.Windows.Forms.Label
        Me._lblTitulos_4 = New System.Windows.Forms.Label
        Me._lblTitulos_3 = New System.Windows.Forms.Label
        Me._lblTitulos_0 = New System.Windows.Forms.Label
        Me._lblIBase_0 = New System.Windows.Forms.Label
        Me._chkEstadoUsar_2 = New System.Windows.Forms.CheckBox
        Me._chkEstadoUsar_1 = New System.Windows.Forms.CheckBox
        Me._chkEstadoUsar_0 = New System.Windows.Forms.CheckBox
        Me._chkEstadoUsar_5 = New System.Windows.Forms.CheckBox
        Me._chkEstadoUsar_4 = New System.Windows.Forms.CheckBox
        Me._chkEstadoUsar_3 = New System.Windows.Forms.CheckBox
        Me.txtFormula = New System.Windows.Forms.TextBox
        Me.txtPregunta = New System.Windows.Forms.TextBox
        Me._lblIBase_7 = New System.Windows.Forms.Label
        Me.LabelPlantillaBase = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me._lblIBase_1 = New System.Windows.Forms.Label
        Me._lblIBase_2 = New System.Windows.Forms.Label
        Me._lblIBase_8 = New System.Windows.Forms.Label
        Me.Arbol = New System.Windows.Forms.TreeView
        Me.fraIndDerivado = New System.Windows.Forms.GroupBox
        Me.GrillaGenerador = New AxFPSpread.AxvaSpread
        Me.GrillaTotales = New AxMSFlexGridLib.AxMSFlexGrid
        Me.BtGrabarDerivado = New System.Windows.Forms.Button
        Me.GraficaID = New System.Windows.Forms.GroupBox
        Me._txtRangoID_2 = New System.Windows.Forms.TextBox
        Me._txtRangoID_1 = New System.Windows.Forms.TextBox
        Me._chkRangoID_1 = New System.Windows.Forms.CheckBox
        Me._chkRangoID_2 = New System.Windows.Forms.CheckBox
        Me._lblIBaseID_8 = New System.Windows.Forms.Label
        Me.CmbOrdenDerivado = New System.Windows.Forms.ComboBox
        Me.txtNivelID = New System.Windows.Forms.TextBox
        Me.fraIBaseID = New System.Windows.Forms.GroupBox
        Me._fraUsarID_4 = New System.Windows.Forms.Panel
        Me._txtValor2ID_4 = New System.Windows.Forms.TextBox
        Me._cboOpComparacion2ID_4 = New System.Windows.Forms.ComboBox
        Me._cboOpLogico1ID_4 = New System.Windows.Forms.ComboBox
        Me._txtValor1ID_4 = New System.Windows.Forms.TextBox
        Me._cboOpComparacion1ID_4 = New System.Windows.Forms.ComboBox
        Me._lblCodigoID_8 = New System.Windows.Forms.Label
        Me._lblCodigoID_9 = New System.Windows.Forms.Label
        Me._fraUsarID_2 = New System.Windows.Forms.Panel
        Me._cboOpComparacion1ID_2 = New System.Windows.Forms.ComboBox
        Me._txtValor1ID_2 = New System.Windows.Forms.TextBox
        Me._cboOpLogico1ID_2 = New System.Windows.Forms.ComboBox
        Me._cboOpComparacion2ID_2 = New System.Windows.Forms.ComboBox
        Me._txtValor2ID_2 = New System.Windows.Forms.TextBox
        Me._lblCodigoID_4 = New System.Windows.Forms.Label
        Me._lblCodigoID_5 = New System.Windows.Forms.Label
        Me._fraUsarID_0 = New System.Windows.Forms.Panel
        Me._txtValor1ID_0 = New System.Windows.Forms.TextBox
        Me._txtValor2ID_0 = New System.Windows.Forms.TextBox
        Me._cboOpComparacion1ID_0 = New System.Windows.Forms.ComboBox
        Me._cboOpLogico1ID_0 = New System.Windows.Forms.ComboBox
        Me._cboOpComparacion2ID_0 = New System.Windows.Forms.ComboBox
        Me._lblCodigoID_0 = New System.Windows.Forms.Label
        Me._lblCodigoID_1 = New System.Windows.Forms.Label
        Me._chkEstadoUsarID_5 = New System.Windows.Forms.CheckBox
        Me._chkEstadoUsarID_2 = New System.Windows.Forms.CheckBox
        Me._chkEstadoUsarID_0 = New System.Windows.Forms.CheckBox
        Me._fraUsarID_5 = New System.Windows.Forms.Panel
        Me._txtValor2ID_5 = New System.Windows.Forms.TextBox
        Me._cboOpComparacion2ID_5 = New System.Windows.Forms.ComboBox
        Me._cboOpLogico1ID_5 = New System.Windows.Forms.ComboBox
        Me._txtValor1ID_5 = New System.Windows.Forms.TextBox
        Me._cboOpComparacion1ID_5 = New System.Windows.Forms.ComboBox
        Me._lblCodigoID_10 = New System.Windows.Forms.Label
        Me._lblCodigoID_11 = New System.Windows.Forms.Label
        Me._fraUsarID_3 = New System.Windows.Forms.Panel
        Me._txtValor2ID_3 = New System.Windows.Forms.TextBox
        Me._cboOpComparacion2ID_3 = New System.Windows.Forms.ComboBox
        Me._cboOpLogico1ID_3 = New System.Windows.Forms.ComboBox
        Me._txtValor1ID_3 = New System.Windows.Forms.TextBox
        Me._cboOpComparacion1ID_3 = New System.Windows.Forms.ComboBox
        Me._lblCodigoID_6 = New System.Windows.Forms.Label
        Me._lblCodigoID_7 = New System.Windows.Forms.Label
        Me._fraUsarID_1 = New System.Windows.Forms.Panel
        Me._cboOpComparacion1ID_1 = New System.Windows.Forms.ComboBox
        Me._txtValor1ID_1 = New System.Windows.Forms.TextBox
        Me._cboOpLogico1ID_1 = New System.Windows.Forms.ComboBox
        Me._cboOpComparacion2ID_1 = New System.Windows.Forms.ComboBox
        Me._txtValor2ID_1 = New System.Windows.Forms.TextBox
        Me._lblCodigoID_2 = New System.Windows.Forms.Label
        Me._lblCodigoID_3 = New System.Windows.Forms.Label
        Me._chkEstadoUsarID_4 = New System.Windows.Forms.CheckBox
        Me._chkEstadoUsarID_3 = New System.Windows.Forms.CheckBox
        Me._chkEstadoUsarID_1 = New System.Windows.Forms.CheckBox
        Me._lblTitulosID_0 = New System.Windows.Forms.Label
        Me._lblTitulosID_3 = New System.Windows.Forms.Label
        Me._lblTitulosID_4 = New System.Windows.Forms.Label
        Me._txtIBaseID_2 = New System.Windows.Forms.TextBox
        Me._txtIBaseID_1 = New System.Windows.Forms.TextBox
        Me._txtIBaseID_0 = New System.Windows.Forms.TextBox
        Me.LabelPlantillaDerivado = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me._lblIBaseID_7 = New System.Windows.Forms.Label
        Me._lblIBaseID_2 = New System.Windows.Forms.Label
        Me._lblIBaseID_1 = New System.Windows.Forms.Label
        Me._lblIBaseID_0 = New System.Windows.Forms.Label
        Me.PnMenus = New System.Windows.Forms.Panel
        Me.BtAgregarDerivado = New System.Windows.Forms.Button
        Me.BtEliminar = New System.Windows.Forms.Button
        Me.BtEditar = New System.Windows.Forms.Button
        Me.BtSalir = New System.Windows.Forms.Button
        Me.BtAgregarBase = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtNivel = New System.Windows.Forms.TextBox
        Me.txtTipo = New System.Windows.Forms.TextBox
        Me.txtId_Indicador = New System.Windows.Forms.TextBox
        Me.fraIndBase.SuspendLayout()
        Me.Grafica.SuspendLayout()
        Me.fraIBase.SuspendLayout()
        Me._fraUsar_5.SuspendLayout()
        Me._fraUsar_4.SuspendLayout()
        Me._fraUsar_3.SuspendLayout()
        Me._fraUsar_0.SuspendLayout()
        Me._fraUsar_1.SuspendLayout()
        Me._fraUsar_2.SuspendLayout()
        Me.fraIndDerivado.SuspendLayout()
        CType(Me.GrillaGenerador, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrillaTotales, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GraficaID.SuspendLayout()
        Me.fraIBaseID.SuspendLayout()
        Me._fraUsarID_4.SuspendLayout()
        Me._fraUsarID_2.SuspendLayout()
        Me._fraUsarID_0.SuspendLayout()
        Me._fraUsarID_5.SuspendLayout()
        Me._fraUsarID_3.SuspendLayout()
        Me._fraUsarID_1.SuspendLayout()
        Me.PnMenus.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraIndBase
        '
        Me.fraIndBase.BackColor = System.Drawing.Color.White
        Me.fraIndBase.Controls.Add(Me.BtFormula)
        Me.fraIndBase.Controls.Add(Me.Grafica)
        Me.fraIndBase.Controls.Add(Me.CmbOrdenBase)
        Me.fraIndBase.Controls.Add(Me._txtIBase_0)
        Me.fraIndBase.Controls.Add(Me.BtGrabar)
        Me.fraIndBase.Controls.Add(Me._txtIBase_1)
        Me.fraIndBase.Controls.Add(Me._txtIBase_2)
        Me.fraIndBase.Controls.Add(Me.fraIBase)
        Me.fraIndBase.Controls.Add(Me.txtFormula)
        Me.fraIndBase.Controls.Add(Me.txtPregunta)
        Me.fraIndBase.Controls.Add(Me._lblIBase_7)
        Me.fraIndBase.Controls.Add(Me.LabelPlantillaBase)
        Me.fraIndBase.Controls.Add(Me.Label2)
        Me.fraIndBase.Controls.Add(Me._lblIBase_1)
        Me.fraIndBase.Controls.Add(Me._lblIBase_2)
        Me.fraIndBase.Controls.Add(Me._lblIBase_8)
        Me.fraIndBase.Enabled = False
        Me.fraIndBase.ForeColor = System.Drawing.SystemColors.WindowText
        Me.fraIndBase.Location = New System.Drawing.Point(3, 142)
        Me.fraIndBase.Name = "fraIndBase"
        Me.fraIndBase.Padding = New System.Windows.Forms.Padding(0)
        Me.fraIndBase.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraIndBase.Size = New System.Drawing.Size(988, 388)
        Me.fraIndBase.TabIndex = 51
        Me.fraIndBase.TabStop = False
        Me.fraIndBase.Text = "Indicador Base"
        Me.fraIndBase.Visible = False
        '
        'BtFormula
        '
        Me.BtFormula.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtFormula.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtFormula.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtFormula.Image = CType(resources.GetObject("BtFormula.Image"), System.Drawing.Image)
        Me.BtFormula.Location = New System.Drawing.Point(793, 338)
        Me.BtFormula.Name = "BtFormula"
        Me.BtFormula.Size = New System.Drawing.Size(45, 44)
        Me.BtFormula.TabIndex = 236
        Me.BtFormula.UseVisualStyleBackColor = False
        '
        'Grafica
        '
        Me.Grafica.BackColor = System.Drawing.SystemColors.Window
        Me.Grafica.Controls.Add(Me._chkRango_2)
        Me.Grafica.Controls.Add(Me._chkRango_1)
        Me.Grafica.Controls.Add(Me._txtRango_1)
        Me.Grafica.Controls.Add(Me._txtRango_2)
        Me.Grafica.Controls.Add(Me._lblIBaseID_3)
        Me.Grafica.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Grafica.Location = New System.Drawing.Point(738, 37)
        Me.Grafica.Name = "Grafica"
        Me.Grafica.Padding = New System.Windows.Forms.Padding(0)
        Me.Grafica.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Grafica.Size = New System.Drawing.Size(162, 86)
        Me.Grafica.TabIndex = 235
        Me.Grafica.TabStop = False
        Me.Grafica.Text = "Lineas rangos optimos"
        '
        '_chkRango_2
        '
        Me._chkRango_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._chkRango_2.Checked = True
        Me._chkRango_2.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkRango_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkRango_2.ForeColor = System.Drawing.Color.Black
        Me._chkRango_2.Location = New System.Drawing.Point(4, 62)
        Me._chkRango_2.Name = "_chkRango_2"
        Me._chkRango_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkRango_2.Size = New System.Drawing.Size(35, 21)
        Me._chkRango_2.TabIndex = 239
        Me._chkRango_2.Text = "V"
        Me._chkRango_2.UseVisualStyleBackColor = False
        '
        '_chkRango_1
        '
        Me._chkRango_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._chkRango_1.Checked = True
        Me._chkRango_1.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkRango_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkRango_1.ForeColor = System.Drawing.Color.Black
        Me._chkRango_1.Location = New System.Drawing.Point(4, 40)
        Me._chkRango_1.Name = "_chkRango_1"
        Me._chkRango_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkRango_1.Size = New System.Drawing.Size(35, 21)
        Me._chkRango_1.TabIndex = 238
        Me._chkRango_1.Text = "V"
        Me._chkRango_1.UseVisualStyleBackColor = False
        '
        '_txtRango_1
        '
        Me._txtRango_1.AcceptsReturn = True
        Me._txtRango_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtRango_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtRango_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtRango_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtRango_1.Location = New System.Drawing.Point(40, 40)
        Me._txtRango_1.MaxLength = 15
        Me._txtRango_1.Name = "_txtRango_1"
        Me._txtRango_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtRango_1.Size = New System.Drawing.Size(73, 20)
        Me._txtRango_1.TabIndex = 237
        '
        '_txtRango_2
        '
        Me._txtRango_2.AcceptsReturn = True
        Me._txtRango_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtRango_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtRango_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtRango_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtRango_2.Location = New System.Drawing.Point(40, 62)
        Me._txtRango_2.MaxLength = 15
        Me._txtRango_2.Name = "_txtRango_2"
        Me._txtRango_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtRango_2.Size = New System.Drawing.Size(73, 20)
        Me._txtRango_2.TabIndex = 236
        '
        '_lblIBaseID_3
        '
        Me._lblIBaseID_3.AutoSize = True
        Me._lblIBaseID_3.BackColor = System.Drawing.SystemColors.Window
        Me._lblIBaseID_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblIBaseID_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lblIBaseID_3.Location = New System.Drawing.Point(6, 20)
        Me._lblIBaseID_3.Name = "_lblIBaseID_3"
        Me._lblIBaseID_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblIBaseID_3.Size = New System.Drawing.Size(135, 13)
        Me._lblIBaseID_3.TabIndex = 240
        Me._lblIBaseID_3.Text = "Ingrese Rangos a graficar :"
        '
        'CmbOrdenBase
        '
        Me.CmbOrdenBase.BackColor = System.Drawing.Color.White
        Me.CmbOrdenBase.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbOrdenBase.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbOrdenBase.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbOrdenBase.Location = New System.Drawing.Point(502, 38)
        Me.CmbOrdenBase.Name = "CmbOrdenBase"
        Me.CmbOrdenBase.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbOrdenBase.Size = New System.Drawing.Size(57, 21)
        Me.CmbOrdenBase.TabIndex = 3
        '
        '_txtIBase_0
        '
        Me._txtIBase_0.AcceptsReturn = True
        Me._txtIBase_0.BackColor = System.Drawing.Color.White
        Me._txtIBase_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtIBase_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtIBase_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtIBase_0.Location = New System.Drawing.Point(71, 14)
        Me._txtIBase_0.MaxLength = 10
        Me._txtIBase_0.Name = "_txtIBase_0"
        Me._txtIBase_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtIBase_0.Size = New System.Drawing.Size(90, 20)
        Me._txtIBase_0.TabIndex = 1
        '
        'BtGrabar
        '
        Me.BtGrabar.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtGrabar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtGrabar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtGrabar.Image = CType(resources.GetObject("BtGrabar.Image"), System.Drawing.Image)
        Me.BtGrabar.Location = New System.Drawing.Point(928, 340)
        Me.BtGrabar.Name = "BtGrabar"
        Me.BtGrabar.Size = New System.Drawing.Size(45, 44)
        Me.BtGrabar.TabIndex = 53
        Me.BtGrabar.UseVisualStyleBackColor = False
        '
        '_txtIBase_1
        '
        Me._txtIBase_1.AcceptsReturn = True
        Me._txtIBase_1.BackColor = System.Drawing.Color.White
        Me._txtIBase_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtIBase_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtIBase_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtIBase_1.Location = New System.Drawing.Point(71, 38)
        Me._txtIBase_1.MaxLength = 255
        Me._txtIBase_1.Name = "_txtIBase_1"
        Me._txtIBase_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtIBase_1.Size = New System.Drawing.Size(351, 20)
        Me._txtIBase_1.TabIndex = 2
        '
        '_txtIBase_2
        '
        Me._txtIBase_2.AcceptsReturn = True
        Me._txtIBase_2.BackColor = System.Drawing.Color.White
        Me._txtIBase_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtIBase_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtIBase_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtIBase_2.Location = New System.Drawing.Point(71, 63)
        Me._txtIBase_2.MaxLength = 0
        Me._txtIBase_2.Multiline = True
        Me._txtIBase_2.Name = "_txtIBase_2"
        Me._txtIBase_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtIBase_2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._txtIBase_2.Size = New System.Drawing.Size(664, 60)
        Me._txtIBase_2.TabIndex = 4
        '
        'fraIBase
        '
        Me.fraIBase.BackColor = System.Drawing.Color.White
        Me.fraIBase.Controls.Add(Me._fraUsar_5)
        Me.fraIBase.Controls.Add(Me._fraUsar_4)
        Me.fraIBase.Controls.Add(Me._fraUsar_3)
        Me.fraIBase.Controls.Add(Me.cboTipoRango)
        Me.fraIBase.Controls.Add(Me._fraUsar_0)
        Me.fraIBase.Controls.Add(Me._fraUsar_1)
        Me.fraIBase.Controls.Add(Me._fraUsar_2)
        Me.fraIBase.Controls.Add(Me.CB_Subtipo)
        Me.fraIBase.Controls.Add(Me._lblTitulos_2)
        Me.fraIBase.Controls.Add(Me._lblTitulos_1)
        Me.fraIBase.Controls.Add(Me._lblIBase_3)
        Me.fraIBase.Controls.Add(Me._lblTitulos_4)
        Me.fraIBase.Controls.Add(Me._lblTitulos_3)
        Me.fraIBase.Controls.Add(Me._lblTitulos_0)
        Me.fraIBase.Controls.Add(Me._lblIBase_0)
        Me.fraIBase.Controls.Add(Me._chkEstadoUsar_2)
        Me.fraIBase.Controls.Add(Me._chkEstadoUsar_1)
        Me.fraIBase.Controls.Add(Me._chkEstadoUsar_0)
        Me.fraIBase.Controls.Add(Me._chkEstadoUsar_5)
        Me.fraIBase.Controls.Add(Me._chkEstadoUsar_4)
        Me.fraIBase.Controls.Add(Me._chkEstadoUsar_3)
        Me.fraIBase.ForeColor = System.Drawing.SystemColors.WindowText
        Me.fraIBase.Location = New System.Drawing.Point(3, 126)
        Me.fraIBase.Name = "fraIBase"
        Me.fraIBase.Padding = New System.Windows.Forms.Padding(0)
        Me.fraIBase.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraIBase.Size = New System.Drawing.Size(983, 205)
        Me.fraIBase.TabIndex = 51
        Me.fraIBase.TabStop = False
        Me.fraIBase.Text = "Rangos de Clasificación :"
        '
        '_fraUsar_5
        '
        Me._fraUsar_5.BackColor = System.Drawing.SystemColors.Window
        Me._fraUsar_5.Controls.Add(Me._lblCodigo_5)
        Me._fraUsar_5.Controls.Add(Me._cboOpLogico2_5)
        Me._fraUsar_5.Controls.Add(Me._cboOpComparacion3_5)
        Me._fraUsar_5.Controls.Add(Me._txtValor3_5)
        Me._fraUsar_5.Controls.Add(Me._cboVariable3_5)
        Me._fraUsar_5.Controls.Add(Me._cboRespuesta3_5)
        Me._fraUsar_5.Controls.Add(Me._cboOpLogico3_5)
        Me._fraUsar_5.Controls.Add(Me._cboOpComparacion4_5)
        Me._fraUsar_5.Controls.Add(Me._txtValor4_5)
        Me._fraUsar_5.Controls.Add(Me._cboVariable4_5)
        Me._fraUsar_5.Controls.Add(Me._cboRespuesta4_5)
        Me._fraUsar_5.Controls.Add(Me._cboOpComparacion1_5)
        Me._fraUsar_5.Controls.Add(Me._cboOpLogico1_5)
        Me._fraUsar_5.Controls.Add(Me._cboOpComparacion2_5)
        Me._fraUsar_5.Controls.Add(Me._txtValor2_5)
        Me._fraUsar_5.Controls.Add(Me._cboRespuesta2_5)
        Me._fraUsar_5.Controls.Add(Me._cboVariable2_5)
        Me._fraUsar_5.Controls.Add(Me._lblCodigo3_5)
        Me._fraUsar_5.Controls.Add(Me._lblCodigo4_5)
        Me._fraUsar_5.Controls.Add(Me._lblCodigo2_5)
        Me._fraUsar_5.Controls.Add(Me._txtValor1_5)
        Me._fraUsar_5.Controls.Add(Me._cboRespuesta1_5)
        Me._fraUsar_5.Controls.Add(Me._cboVariable1_5)
        Me._fraUsar_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._fraUsar_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._fraUsar_5.Location = New System.Drawing.Point(38, 180)
        Me._fraUsar_5.Name = "_fraUsar_5"
        Me._fraUsar_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraUsar_5.Size = New System.Drawing.Size(939, 23)
        Me._fraUsar_5.TabIndex = 113
        '
        '_lblCodigo_5
        '
        Me._lblCodigo_5.BackColor = System.Drawing.Color.White
        Me._lblCodigo_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblCodigo_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblCodigo_5.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCodigo_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lblCodigo_5.Location = New System.Drawing.Point(0, 0)
        Me._lblCodigo_5.Name = "_lblCodigo_5"
        Me._lblCodigo_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblCodigo_5.Size = New System.Drawing.Size(48, 19)
        Me._lblCodigo_5.TabIndex = 123
        Me._lblCodigo_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_cboOpLogico2_5
        '
        Me._cboOpLogico2_5.BackColor = System.Drawing.Color.White
        Me._cboOpLogico2_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboOpLogico2_5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboOpLogico2_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboOpLogico2_5.Location = New System.Drawing.Point(440, 0)
        Me._cboOpLogico2_5.Name = "_cboOpLogico2_5"
        Me._cboOpLogico2_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboOpLogico2_5.Size = New System.Drawing.Size(53, 21)
        Me._cboOpLogico2_5.TabIndex = 197
        '
        '_cboOpComparacion3_5
        '
        Me._cboOpComparacion3_5.BackColor = System.Drawing.Color.White
        Me._cboOpComparacion3_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboOpComparacion3_5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboOpComparacion3_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboOpComparacion3_5.Location = New System.Drawing.Point(544, 0)
        Me._cboOpComparacion3_5.Name = "_cboOpComparacion3_5"
        Me._cboOpComparacion3_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboOpComparacion3_5.Size = New System.Drawing.Size(37, 21)
        Me._cboOpComparacion3_5.TabIndex = 196
        '
        '_txtValor3_5
        '
        Me._txtValor3_5.AcceptsReturn = True
        Me._txtValor3_5.BackColor = System.Drawing.Color.White
        Me._txtValor3_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtValor3_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtValor3_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtValor3_5.Location = New System.Drawing.Point(582, 0)
        Me._txtValor3_5.MaxLength = 15
        Me._txtValor3_5.Name = "_txtValor3_5"
        Me._txtValor3_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtValor3_5.Size = New System.Drawing.Size(103, 20)
        Me._txtValor3_5.TabIndex = 195
        '
        '_cboVariable3_5
        '
        Me._cboVariable3_5.BackColor = System.Drawing.SystemColors.Window
        Me._cboVariable3_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboVariable3_5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboVariable3_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboVariable3_5.Location = New System.Drawing.Point(582, 0)
        Me._cboVariable3_5.Name = "_cboVariable3_5"
        Me._cboVariable3_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboVariable3_5.Size = New System.Drawing.Size(105, 21)
        Me._cboVariable3_5.TabIndex = 194
        '
        '_cboRespuesta3_5
        '
        Me._cboRespuesta3_5.BackColor = System.Drawing.SystemColors.Window
        Me._cboRespuesta3_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboRespuesta3_5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboRespuesta3_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboRespuesta3_5.Location = New System.Drawing.Point(582, 0)
        Me._cboRespuesta3_5.Name = "_cboRespuesta3_5"
        Me._cboRespuesta3_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboRespuesta3_5.Size = New System.Drawing.Size(105, 21)
        Me._cboRespuesta3_5.TabIndex = 193
        '
        '_cboOpLogico3_5
        '
        Me._cboOpLogico3_5.BackColor = System.Drawing.Color.White
        Me._cboOpLogico3_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboOpLogico3_5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboOpLogico3_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboOpLogico3_5.Location = New System.Drawing.Point(688, 0)
        Me._cboOpLogico3_5.Name = "_cboOpLogico3_5"
        Me._cboOpLogico3_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboOpLogico3_5.Size = New System.Drawing.Size(53, 21)
        Me._cboOpLogico3_5.TabIndex = 192
        '
        '_cboOpComparacion4_5
        '
        Me._cboOpComparacion4_5.BackColor = System.Drawing.Color.White
        Me._cboOpComparacion4_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboOpComparacion4_5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboOpComparacion4_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboOpComparacion4_5.Location = New System.Drawing.Point(792, 0)
        Me._cboOpComparacion4_5.Name = "_cboOpComparacion4_5"
        Me._cboOpComparacion4_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboOpComparacion4_5.Size = New System.Drawing.Size(37, 21)
        Me._cboOpComparacion4_5.TabIndex = 191
        '
        '_txtValor4_5
        '
        Me._txtValor4_5.AcceptsReturn = True
        Me._txtValor4_5.BackColor = System.Drawing.Color.White
        Me._txtValor4_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtValor4_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtValor4_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtValor4_5.Location = New System.Drawing.Point(830, 0)
        Me._txtValor4_5.MaxLength = 15
        Me._txtValor4_5.Name = "_txtValor4_5"
        Me._txtValor4_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtValor4_5.Size = New System.Drawing.Size(103, 20)
        Me._txtValor4_5.TabIndex = 190
        '
        '_cboVariable4_5
        '
        Me._cboVariable4_5.BackColor = System.Drawing.SystemColors.Window
        Me._cboVariable4_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboVariable4_5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboVariable4_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboVariable4_5.Location = New System.Drawing.Point(830, 0)
        Me._cboVariable4_5.Name = "_cboVariable4_5"
        Me._cboVariable4_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboVariable4_5.Size = New System.Drawing.Size(105, 21)
        Me._cboVariable4_5.TabIndex = 189
        '
        '_cboRespuesta4_5
        '
        Me._cboRespuesta4_5.BackColor = System.Drawing.SystemColors.Window
        Me._cboRespuesta4_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboRespuesta4_5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboRespuesta4_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboRespuesta4_5.Location = New System.Drawing.Point(830, 0)
        Me._cboRespuesta4_5.Name = "_cboRespuesta4_5"
        Me._cboRespuesta4_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboRespuesta4_5.Size = New System.Drawing.Size(105, 21)
        Me._cboRespuesta4_5.TabIndex = 188
        '
        '_cboOpComparacion1_5
        '
        Me._cboOpComparacion1_5.BackColor = System.Drawing.Color.White
        Me._cboOpComparacion1_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboOpComparacion1_5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboOpComparacion1_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboOpComparacion1_5.Location = New System.Drawing.Point(49, 0)
        Me._cboOpComparacion1_5.Name = "_cboOpComparacion1_5"
        Me._cboOpComparacion1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboOpComparacion1_5.Size = New System.Drawing.Size(37, 21)
        Me._cboOpComparacion1_5.TabIndex = 120
        '
        '_cboOpLogico1_5
        '
        Me._cboOpLogico1_5.BackColor = System.Drawing.Color.White
        Me._cboOpLogico1_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboOpLogico1_5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboOpLogico1_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboOpLogico1_5.Location = New System.Drawing.Point(194, 0)
        Me._cboOpLogico1_5.Name = "_cboOpLogico1_5"
        Me._cboOpLogico1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboOpLogico1_5.Size = New System.Drawing.Size(53, 21)
        Me._cboOpLogico1_5.TabIndex = 118
        '
        '_cboOpComparacion2_5
        '
        Me._cboOpComparacion2_5.BackColor = System.Drawing.Color.White
        Me._cboOpComparacion2_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboOpComparacion2_5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboOpComparacion2_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboOpComparacion2_5.Location = New System.Drawing.Point(298, 0)
        Me._cboOpComparacion2_5.Name = "_cboOpComparacion2_5"
        Me._cboOpComparacion2_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboOpComparacion2_5.Size = New System.Drawing.Size(37, 21)
        Me._cboOpComparacion2_5.TabIndex = 117
        '
        '_txtValor2_5
        '
        Me._txtValor2_5.AcceptsReturn = True
        Me._txtValor2_5.BackColor = System.Drawing.Color.White
        Me._txtValor2_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtValor2_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtValor2_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtValor2_5.Location = New System.Drawing.Point(335, 0)
        Me._txtValor2_5.MaxLength = 15
        Me._txtValor2_5.Name = "_txtValor2_5"
        Me._txtValor2_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtValor2_5.Size = New System.Drawing.Size(103, 20)
        Me._txtValor2_5.TabIndex = 114
        '
        '_cboRespuesta2_5
        '
        Me._cboRespuesta2_5.BackColor = System.Drawing.SystemColors.Window
        Me._cboRespuesta2_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboRespuesta2_5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboRespuesta2_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboRespuesta2_5.Location = New System.Drawing.Point(335, 0)
        Me._cboRespuesta2_5.Name = "_cboRespuesta2_5"
        Me._cboRespuesta2_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboRespuesta2_5.Size = New System.Drawing.Size(105, 21)
        Me._cboRespuesta2_5.TabIndex = 116
        '
        '_cboVariable2_5
        '
        Me._cboVariable2_5.BackColor = System.Drawing.SystemColors.Window
        Me._cboVariable2_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboVariable2_5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboVariable2_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboVariable2_5.Location = New System.Drawing.Point(335, 0)
        Me._cboVariable2_5.Name = "_cboVariable2_5"
        Me._cboVariable2_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboVariable2_5.Size = New System.Drawing.Size(105, 21)
        Me._cboVariable2_5.TabIndex = 115
        '
        '_lblCodigo3_5
        '
        Me._lblCodigo3_5.BackColor = System.Drawing.Color.White
        Me._lblCodigo3_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblCodigo3_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblCodigo3_5.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCodigo3_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lblCodigo3_5.Location = New System.Drawing.Point(494, 0)
        Me._lblCodigo3_5.Name = "_lblCodigo3_5"
        Me._lblCodigo3_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblCodigo3_5.Size = New System.Drawing.Size(48, 19)
        Me._lblCodigo3_5.TabIndex = 199
        Me._lblCodigo3_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblCodigo4_5
        '
        Me._lblCodigo4_5.BackColor = System.Drawing.Color.White
        Me._lblCodigo4_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblCodigo4_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblCodigo4_5.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCodigo4_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lblCodigo4_5.Location = New System.Drawing.Point(742, 0)
        Me._lblCodigo4_5.Name = "_lblCodigo4_5"
        Me._lblCodigo4_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblCodigo4_5.Size = New System.Drawing.Size(48, 19)
        Me._lblCodigo4_5.TabIndex = 198
        Me._lblCodigo4_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblCodigo2_5
        '
        Me._lblCodigo2_5.BackColor = System.Drawing.Color.White
        Me._lblCodigo2_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblCodigo2_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblCodigo2_5.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCodigo2_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lblCodigo2_5.Location = New System.Drawing.Point(248, 0)
        Me._lblCodigo2_5.Name = "_lblCodigo2_5"
        Me._lblCodigo2_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblCodigo2_5.Size = New System.Drawing.Size(48, 19)
        Me._lblCodigo2_5.TabIndex = 124
        Me._lblCodigo2_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_txtValor1_5
        '
        Me._txtValor1_5.AcceptsReturn = True
        Me._txtValor1_5.BackColor = System.Drawing.Color.White
        Me._txtValor1_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtValor1_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtValor1_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtValor1_5.Location = New System.Drawing.Point(87, 0)
        Me._txtValor1_5.MaxLength = 15
        Me._txtValor1_5.Name = "_txtValor1_5"
        Me._txtValor1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtValor1_5.Size = New System.Drawing.Size(105, 20)
        Me._txtValor1_5.TabIndex = 119
        '
        '_cboRespuesta1_5
        '
        Me._cboRespuesta1_5.BackColor = System.Drawing.SystemColors.Window
        Me._cboRespuesta1_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboRespuesta1_5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboRespuesta1_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboRespuesta1_5.Location = New System.Drawing.Point(87, 0)
        Me._cboRespuesta1_5.Name = "_cboRespuesta1_5"
        Me._cboRespuesta1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboRespuesta1_5.Size = New System.Drawing.Size(105, 21)
        Me._cboRespuesta1_5.TabIndex = 122
        '
        '_cboVariable1_5
        '
        Me._cboVariable1_5.BackColor = System.Drawing.SystemColors.Window
        Me._cboVariable1_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboVariable1_5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboVariable1_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboVariable1_5.Location = New System.Drawing.Point(87, 0)
        Me._cboVariable1_5.Name = "_cboVariable1_5"
        Me._cboVariable1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboVariable1_5.Size = New System.Drawing.Size(105, 21)
        Me._cboVariable1_5.TabIndex = 121
        '
        '_fraUsar_4
        '
        Me._fraUsar_4.BackColor = System.Drawing.Color.White
        Me._fraUsar_4.Controls.Add(Me._lblCodigo_4)
        Me._fraUsar_4.Controls.Add(Me._cboOpLogico2_4)
        Me._fraUsar_4.Controls.Add(Me._cboOpComparacion3_4)
        Me._fraUsar_4.Controls.Add(Me._txtValor3_4)
        Me._fraUsar_4.Controls.Add(Me._cboVariable3_4)
        Me._fraUsar_4.Controls.Add(Me._cboRespuesta3_4)
        Me._fraUsar_4.Controls.Add(Me._cboOpLogico3_4)
        Me._fraUsar_4.Controls.Add(Me._cboOpComparacion4_4)
        Me._fraUsar_4.Controls.Add(Me._txtValor4_4)
        Me._fraUsar_4.Controls.Add(Me._cboVariable4_4)
        Me._fraUsar_4.Controls.Add(Me._cboRespuesta4_4)
        Me._fraUsar_4.Controls.Add(Me._txtValor2_4)
        Me._fraUsar_4.Controls.Add(Me._cboVariable2_4)
        Me._fraUsar_4.Controls.Add(Me._cboRespuesta2_4)
        Me._fraUsar_4.Controls.Add(Me._cboOpComparacion2_4)
        Me._fraUsar_4.Controls.Add(Me._cboOpLogico1_4)
        Me._fraUsar_4.Controls.Add(Me._cboOpComparacion1_4)
        Me._fraUsar_4.Controls.Add(Me._lblCodigo3_4)
        Me._fraUsar_4.Controls.Add(Me._lblCodigo4_4)
        Me._fraUsar_4.Controls.Add(Me._lblCodigo2_4)
        Me._fraUsar_4.Controls.Add(Me._txtValor1_4)
        Me._fraUsar_4.Controls.Add(Me._cboVariable1_4)
        Me._fraUsar_4.Controls.Add(Me._cboRespuesta1_4)
        Me._fraUsar_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._fraUsar_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._fraUsar_4.Location = New System.Drawing.Point(38, 156)
        Me._fraUsar_4.Name = "_fraUsar_4"
        Me._fraUsar_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraUsar_4.Size = New System.Drawing.Size(939, 23)
        Me._fraUsar_4.TabIndex = 101
        '
        '_lblCodigo_4
        '
        Me._lblCodigo_4.BackColor = System.Drawing.Color.White
        Me._lblCodigo_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblCodigo_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblCodigo_4.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCodigo_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lblCodigo_4.Location = New System.Drawing.Point(0, 0)
        Me._lblCodigo_4.Name = "_lblCodigo_4"
        Me._lblCodigo_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblCodigo_4.Size = New System.Drawing.Size(48, 19)
        Me._lblCodigo_4.TabIndex = 112
        Me._lblCodigo_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_cboOpLogico2_4
        '
        Me._cboOpLogico2_4.BackColor = System.Drawing.Color.White
        Me._cboOpLogico2_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboOpLogico2_4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboOpLogico2_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboOpLogico2_4.Location = New System.Drawing.Point(440, 0)
        Me._cboOpLogico2_4.Name = "_cboOpLogico2_4"
        Me._cboOpLogico2_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboOpLogico2_4.Size = New System.Drawing.Size(53, 21)
        Me._cboOpLogico2_4.TabIndex = 185
        '
        '_cboOpComparacion3_4
        '
        Me._cboOpComparacion3_4.BackColor = System.Drawing.Color.White
        Me._cboOpComparacion3_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboOpComparacion3_4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboOpComparacion3_4.ForeColor = System.Drawing.SystemColors.WindowText
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
End Sub
#End Region
End Class
