Partial Class AdmIndicadores_Fondo
	Inherits System.Windows.Forms.Form
#Region "Código generado por el Diseñador de Windows Forms "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AdmIndicadores_Fondo))
		Me.fraIndBase = New System.Windows.Forms.GroupBox
		Me.CmbMenu = New System.Windows.Forms.Button
		Me.CmbOrdenBase = New System.Windows.Forms.ComboBox
		Me._txtIBase_0 = New System.Windows.Forms.TextBox
		Me._txtIBase_1 = New System.Windows.Forms.TextBox
		Me.fraIBase = New System.Windows.Forms.GroupBox
		Me._chkEstadoUsar_4 = New System.Windows.Forms.CheckBox
		Me._chkEstadoUsar_3 = New System.Windows.Forms.CheckBox
		Me._fraUsar_4 = New System.Windows.Forms.Panel
		Me._cboOpLogico3_4 = New System.Windows.Forms.ComboBox
		Me._cboOpComparacion4_4 = New System.Windows.Forms.ComboBox
		Me._txtValor4_4 = New System.Windows.Forms.TextBox
		Me._cboOpLogico2_4 = New System.Windows.Forms.ComboBox
		Me._cboOpComparacion3_4 = New System.Windows.Forms.ComboBox
		Me._txtValor3_4 = New System.Windows.Forms.TextBox
		Me._txtDescripcion_4 = New System.Windows.Forms.TextBox
		Me._cboOpComparacion1_4 = New System.Windows.Forms.ComboBox
		Me._cboOpLogico1_4 = New System.Windows.Forms.ComboBox
		Me._cboOpComparacion2_4 = New System.Windows.Forms.ComboBox
		Me._txtValor1_4 = New System.Windows.Forms.TextBox
		Me._txtValor2_4 = New System.Windows.Forms.TextBox
		Me._lblCodigo4_4 = New System.Windows.Forms.Label
		Me._lblCodigo3_4 = New System.Windows.Forms.Label
		Me._lblCodigo2_4 = New System.Windows.Forms.Label
		Me._lblCodigo_4 = New System.Windows.Forms.Label
		Me._fraUsar_3 = New System.Windows.Forms.Panel
		Me._cboOpLogico3_3 = New System.Windows.Forms.ComboBox
		Me._cboOpComparacion4_3 = New System.Windows.Forms.ComboBox
		Me._txtValor4_3 = New System.Windows.Forms.TextBox
		Me._cboOpLogico2_3 = New System.Windows.Forms.ComboBox
		Me._cboOpComparacion3_3 = New System.Windows.Forms.ComboBox
		Me._txtValor3_3 = New System.Windows.Forms.TextBox
		Me._txtDescripcion_3 = New System.Windows.Forms.TextBox
		Me._cboOpComparacion1_3 = New System.Windows.Forms.ComboBox
		Me._cboOpLogico1_3 = New System.Windows.Forms.ComboBox
		Me._cboOpComparacion2_3 = New System.Windows.Forms.ComboBox
		Me._txtValor1_3 = New System.Windows.Forms.TextBox
		Me._txtValor2_3 = New System.Windows.Forms.TextBox
		Me._lblCodigo4_3 = New System.Windows.Forms.Label
		Me._lblCodigo3_3 = New System.Windows.Forms.Label
		Me._lblCodigo2_3 = New System.Windows.Forms.Label
		Me._lblCodigo_3 = New System.Windows.Forms.Label
		Me.cboTipoRango = New System.Windows.Forms.ComboBox
		Me._chkEstadoUsar_1 = New System.Windows.Forms.CheckBox
		Me._chkEstadoUsar_2 = New System.Windows.Forms.CheckBox
		Me._chkEstadoUsar_0 = New System.Windows.Forms.CheckBox
		Me._fraUsar_0 = New System.Windows.Forms.Panel
		Me._cboOpLogico3_0 = New System.Windows.Forms.ComboBox
		Me._cboOpComparacion4_0 = New System.Windows.Forms.ComboBox
		Me._txtValor4_0 = New System.Windows.Forms.TextBox
		Me._txtValor3_0 = New System.Windows.Forms.TextBox
		Me._cboOpComparacion3_0 = New System.Windows.Forms.ComboBox
		Me._cboOpLogico2_0 = New System.Windows.Forms.ComboBox
		Me._txtDescripcion_0 = New System.Windows.Forms.TextBox
		Me._cboOpLogico1_0 = New System.Windows.Forms.ComboBox
		Me._cboOpComparacion2_0 = New System.Windows.Forms.ComboBox
		Me._cboOpComparacion1_0 = New System.Windows.Forms.ComboBox
		Me._txtValor1_0 = New System.Windows.Forms.TextBox
		Me._txtValor2_0 = New System.Windows.Forms.TextBox
		Me._lblCodigo4_0 = New System.Windows.Forms.Label
		Me._lblCodigo3_0 = New System.Windows.Forms.Label
		Me._lblCodigo_0 = New System.Windows.Forms.Label
		Me._lblCodigo2_0 = New System.Windows.Forms.Label
		Me._fraUsar_1 = New System.Windows.Forms.Panel
		Me._cboOpLogico3_1 = New System.Windows.Forms.ComboBox
		Me._cboOpComparacion4_1 = New System.Windows.Forms.ComboBox
		Me._txtValor4_1 = New System.Windows.Forms.TextBox
		Me._cboOpLogico2_1 = New System.Windows.Forms.ComboBox
		Me._cboOpComparacion3_1 = New System.Windows.Forms.ComboBox
		Me._txtValor3_1 = New System.Windows.Forms.TextBox
		Me._txtDescripcion_1 = New System.Windows.Forms.TextBox
		Me._cboOpComparacion2_1 = New System.Windows.Forms.ComboBox
		Me._cboOpLogico1_1 = New System.Windows.Forms.ComboBox
		Me._cboOpComparacion1_1 = New System.Windows.Forms.ComboBox
		Me._txtValor1_1 = New System.Windows.Forms.TextBox
		Me._txtValor2_1 = New System.Windows.Forms.TextBox
		Me._lblCodigo4_1 = New System.Windows.Forms.Label
		Me._lblCodigo3_1 = New System.Windows.Forms.Label
		Me._lblCodigo_1 = New System.Windows.Forms.Label
		Me._lblCodigo2_1 = New System.Windows.Forms.Label
		Me._fraUsar_2 = New System.Windows.Forms.Panel
		Me._cboOpLogico3_2 = New System.Windows.Forms.ComboBox
		Me._cboOpComparacion4_2 = New System.Windows.Forms.ComboBox
		Me._txtValor4_2 = New System.Windows.Forms.TextBox
		Me._cboOpLogico2_2 = New System.Windows.Forms.ComboBox
		Me._cboOpComparacion3_2 = New System.Windows.Forms.ComboBox
		Me._txtValor3_2 = New System.Windows.Forms.TextBox
		Me._txtDescripcion_2 = New System.Windows.Forms.TextBox
		Me._cboOpComparacion2_2 = New System.Windows.Forms.ComboBox
		Me._cboOpLogico1_2 = New System.Windows.Forms.ComboBox
		Me._cboOpComparacion1_2 = New System.Windows.Forms.ComboBox
		Me._txtValor1_2 = New System.Windows.Forms.TextBox
		Me._txtValor2_2 = New System.Windows.Forms.TextBox
		Me._lblCodigo4_2 = New System.Windows.Forms.Label
		Me._lblCodigo3_2 = New System.Windows.Forms.Label
		Me._lblCodigo_2 = New System.Windows.Forms.Label
		Me._lblCodigo2_2 = New System.Windows.Forms.Label
		Me._lblTitulos_2 = New System.Windows.Forms.Label
		Me._lblTitulos_1 = New System.Windows.Forms.Label
		Me._lblIBase_3 = New System.Windows.Forms.Label
		Me._lblTitulos_4 = New System.Windows.Forms.Label
		Me._lblTitulos_3 = New System.Windows.Forms.Label
		Me._lblTitulos_0 = New System.Windows.Forms.Label
		Me.LabelPlantillaBase = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me._lblIBase_1 = New System.Windows.Forms.Label
		Me._lblIBase_8 = New System.Windows.Forms.Label
		Me.Arbol = New System.Windows.Forms.TreeView
		Me.PnMenus = New System.Windows.Forms.Panel
		Me.BtGrabar = New System.Windows.Forms.Button
		Me.BtAgregarDerivado = New System.Windows.Forms.Button
		Me.BtEliminar = New System.Windows.Forms.Button
		Me.BtEditar = New System.Windows.Forms.Button
		Me.BtSalir = New System.Windows.Forms.Button
		Me.BtAgregarBase = New System.Windows.Forms.Button
		Me.Grilla = New AxMSFlexGridLib.AxMSFlexGrid
		Me.cboTipo = New System.Windows.Forms.ComboBox
		Me.fraIndBase.SuspendLayout()
		Me.fraIBase.SuspendLayout()
		Me._fraUsar_4.SuspendLayout()
		Me._fraUsar_3.SuspendLayout()
		Me._fraUsar_0.SuspendLayout()
		Me._fraUsar_1.SuspendLayout()
		Me._fraUsar_2.SuspendLayout()
		Me.PnMenus.SuspendLayout()
		CType(Me.Grilla, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'fraIndBase
		'
		Me.fraIndBase.BackColor = System.Drawing.Color.White
		Me.fraIndBase.Controls.Add(Me.CmbMenu)
		Me.fraIndBase.Controls.Add(Me.CmbOrdenBase)
		Me.fraIndBase.Controls.Add(Me._txtIBase_0)
		Me.fraIndBase.Controls.Add(Me._txtIBase_1)
		Me.fraIndBase.Controls.Add(Me.fraIBase)
		Me.fraIndBase.Controls.Add(Me.LabelPlantillaBase)
		Me.fraIndBase.Controls.Add(Me.Label2)
		Me.fraIndBase.Controls.Add(Me._lblIBase_1)
		Me.fraIndBase.Controls.Add(Me._lblIBase_8)
		Me.fraIndBase.Enabled = False
		Me.fraIndBase.ForeColor = System.Drawing.SystemColors.WindowText
		Me.fraIndBase.Location = New System.Drawing.Point(6, 146)
		Me.fraIndBase.Name = "fraIndBase"
		Me.fraIndBase.Padding = New System.Windows.Forms.Padding(0)
		Me.fraIndBase.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraIndBase.Size = New System.Drawing.Size(941, 331)
		Me.fraIndBase.TabIndex = 30
		Me.fraIndBase.TabStop = False
		Me.fraIndBase.Visible = False
		'
		'CmbMenu
		'
		Me.CmbMenu.BackColor = System.Drawing.SystemColors.Control
		Me.CmbMenu.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbMenu.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmbMenu.Location = New System.Drawing.Point(169, 13)
		Me.CmbMenu.Name = "CmbMenu"
		Me.CmbMenu.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbMenu.Size = New System.Drawing.Size(24, 20)
		Me.CmbMenu.TabIndex = 75
		Me.CmbMenu.Text = "..."
		Me.CmbMenu.UseVisualStyleBackColor = False
		Me.CmbMenu.Visible = False
		'
		'CmbOrdenBase
		'
		Me.CmbOrdenBase.BackColor = System.Drawing.Color.White
		Me.CmbOrdenBase.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbOrdenBase.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CmbOrdenBase.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbOrdenBase.Location = New System.Drawing.Point(502, 34)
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
		Me._txtIBase_0.Location = New System.Drawing.Point(75, 12)
		Me._txtIBase_0.MaxLength = 10
		Me._txtIBase_0.Name = "_txtIBase_0"
		Me._txtIBase_0.ReadOnly = True
		Me._txtIBase_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtIBase_0.Size = New System.Drawing.Size(90, 20)
		Me._txtIBase_0.TabIndex = 1
		'
		'_txtIBase_1
		'
		Me._txtIBase_1.AcceptsReturn = True
		Me._txtIBase_1.BackColor = System.Drawing.Color.White
		Me._txtIBase_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._txtIBase_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtIBase_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtIBase_1.Location = New System.Drawing.Point(74, 36)
		Me._txtIBase_1.MaxLength = 255
		Me._txtIBase_1.Name = "_txtIBase_1"
		Me._txtIBase_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtIBase_1.Size = New System.Drawing.Size(351, 20)
		Me._txtIBase_1.TabIndex = 2
		'
		'fraIBase
		'
		Me.fraIBase.BackColor = System.Drawing.Color.White
		Me.fraIBase.Controls.Add(Me._chkEstadoUsar_4)
		Me.fraIBase.Controls.Add(Me._chkEstadoUsar_3)
		Me.fraIBase.Controls.Add(Me._fraUsar_4)
		Me.fraIBase.Controls.Add(Me._fraUsar_3)
		Me.fraIBase.Controls.Add(Me.cboTipoRango)
		Me.fraIBase.Controls.Add(Me._chkEstadoUsar_1)
		Me.fraIBase.Controls.Add(Me._chkEstadoUsar_2)
		Me.fraIBase.Controls.Add(Me._chkEstadoUsar_0)
		Me.fraIBase.Controls.Add(Me._fraUsar_0)
		Me.fraIBase.Controls.Add(Me._fraUsar_1)
		Me.fraIBase.Controls.Add(Me._fraUsar_2)
		Me.fraIBase.Controls.Add(Me._lblTitulos_2)
		Me.fraIBase.Controls.Add(Me._lblTitulos_1)
		Me.fraIBase.Controls.Add(Me._lblIBase_3)
		Me.fraIBase.Controls.Add(Me._lblTitulos_4)
		Me.fraIBase.Controls.Add(Me._lblTitulos_3)
		Me.fraIBase.Controls.Add(Me._lblTitulos_0)
		Me.fraIBase.ForeColor = System.Drawing.SystemColors.WindowText
		Me.fraIBase.Location = New System.Drawing.Point(4, 62)
		Me.fraIBase.Name = "fraIBase"
		Me.fraIBase.Padding = New System.Windows.Forms.Padding(0)
		Me.fraIBase.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraIBase.Size = New System.Drawing.Size(932, 257)
		Me.fraIBase.TabIndex = 30
		Me.fraIBase.TabStop = False
		Me.fraIBase.Text = "Rangos de Clasificación :"
		'
		'_chkEstadoUsar_4
		'
		Me._chkEstadoUsar_4.BackColor = System.Drawing.Color.White
		Me._chkEstadoUsar_4.Checked = True
		Me._chkEstadoUsar_4.CheckState = System.Windows.Forms.CheckState.Checked
		Me._chkEstadoUsar_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkEstadoUsar_4.ForeColor = System.Drawing.Color.Black
		Me._chkEstadoUsar_4.Location = New System.Drawing.Point(4, 210)
		Me._chkEstadoUsar_4.Name = "_chkEstadoUsar_4"
		Me._chkEstadoUsar_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkEstadoUsar_4.Size = New System.Drawing.Size(15, 21)
		Me._chkEstadoUsar_4.TabIndex = 68
		Me._chkEstadoUsar_4.UseVisualStyleBackColor = False
		'
		'_chkEstadoUsar_3
		'
		Me._chkEstadoUsar_3.BackColor = System.Drawing.Color.White
		Me._chkEstadoUsar_3.Checked = True
		Me._chkEstadoUsar_3.CheckState = System.Windows.Forms.CheckState.Checked
		Me._chkEstadoUsar_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkEstadoUsar_3.ForeColor = System.Drawing.Color.Black
		Me._chkEstadoUsar_3.Location = New System.Drawing.Point(4, 178)
		Me._chkEstadoUsar_3.Name = "_chkEstadoUsar_3"
		Me._chkEstadoUsar_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkEstadoUsar_3.Size = New System.Drawing.Size(15, 21)
		Me._chkEstadoUsar_3.TabIndex = 67
		Me._chkEstadoUsar_3.UseVisualStyleBackColor = False
		'
		'_fraUsar_4
		'
		Me._fraUsar_4.BackColor = System.Drawing.Color.White
		Me._fraUsar_4.Controls.Add(Me._cboOpLogico3_4)
		Me._fraUsar_4.Controls.Add(Me._cboOpComparacion4_4)
		Me._fraUsar_4.Controls.Add(Me._txtValor4_4)
		Me._fraUsar_4.Controls.Add(Me._cboOpLogico2_4)
		Me._fraUsar_4.Controls.Add(Me._cboOpComparacion3_4)
		Me._fraUsar_4.Controls.Add(Me._txtValor3_4)
		Me._fraUsar_4.Controls.Add(Me._txtDescripcion_4)
		Me._fraUsar_4.Controls.Add(Me._cboOpComparacion1_4)
		Me._fraUsar_4.Controls.Add(Me._cboOpLogico1_4)
		Me._fraUsar_4.Controls.Add(Me._cboOpComparacion2_4)
		Me._fraUsar_4.Controls.Add(Me._txtValor1_4)
		Me._fraUsar_4.Controls.Add(Me._txtValor2_4)
		Me._fraUsar_4.Controls.Add(Me._lblCodigo4_4)
		Me._fraUsar_4.Controls.Add(Me._lblCodigo3_4)
		Me._fraUsar_4.Controls.Add(Me._lblCodigo2_4)
		Me._fraUsar_4.Controls.Add(Me._lblCodigo_4)
		Me._fraUsar_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._fraUsar_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._fraUsar_4.Location = New System.Drawing.Point(22, 208)
		Me._fraUsar_4.Name = "_fraUsar_4"
		Me._fraUsar_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraUsar_4.Size = New System.Drawing.Size(903, 27)
		Me._fraUsar_4.TabIndex = 59
		'
		'_cboOpLogico3_4
		'
		Me._cboOpLogico3_4.BackColor = System.Drawing.Color.White
		Me._cboOpLogico3_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboOpLogico3_4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboOpLogico3_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboOpLogico3_4.Location = New System.Drawing.Point(680, 2)
		Me._cboOpLogico3_4.Name = "_cboOpLogico3_4"
		Me._cboOpLogico3_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboOpLogico3_4.Size = New System.Drawing.Size(65, 21)
		Me._cboOpLogico3_4.TabIndex = 115
		'
		'_cboOpComparacion4_4
		'
		Me._cboOpComparacion4_4.BackColor = System.Drawing.Color.White
		Me._cboOpComparacion4_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboOpComparacion4_4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboOpComparacion4_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboOpComparacion4_4.Location = New System.Drawing.Point(812, 2)
		Me._cboOpComparacion4_4.Name = "_cboOpComparacion4_4"
		Me._cboOpComparacion4_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboOpComparacion4_4.Size = New System.Drawing.Size(47, 21)
		Me._cboOpComparacion4_4.TabIndex = 114
		'
		'_txtValor4_4
		'
		Me._txtValor4_4.AcceptsReturn = True
		Me._txtValor4_4.BackColor = System.Drawing.Color.White
		Me._txtValor4_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._txtValor4_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtValor4_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtValor4_4.Location = New System.Drawing.Point(860, 2)
		Me._txtValor4_4.MaxLength = 15
		Me._txtValor4_4.Name = "_txtValor4_4"
		Me._txtValor4_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtValor4_4.Size = New System.Drawing.Size(37, 20)
		Me._txtValor4_4.TabIndex = 113
		'
		'_cboOpLogico2_4
		'
		Me._cboOpLogico2_4.BackColor = System.Drawing.Color.White
		Me._cboOpLogico2_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboOpLogico2_4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboOpLogico2_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboOpLogico2_4.Location = New System.Drawing.Point(460, 2)
		Me._cboOpLogico2_4.Name = "_cboOpLogico2_4"
		Me._cboOpLogico2_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboOpLogico2_4.Size = New System.Drawing.Size(65, 21)
		Me._cboOpLogico2_4.TabIndex = 94
		'
		'_cboOpComparacion3_4
		'
		Me._cboOpComparacion3_4.BackColor = System.Drawing.Color.White
		Me._cboOpComparacion3_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboOpComparacion3_4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboOpComparacion3_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboOpComparacion3_4.Location = New System.Drawing.Point(592, 2)
		Me._cboOpComparacion3_4.Name = "_cboOpComparacion3_4"
		Me._cboOpComparacion3_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboOpComparacion3_4.Size = New System.Drawing.Size(47, 21)
		Me._cboOpComparacion3_4.TabIndex = 93
		'
		'_txtValor3_4
		'
		Me._txtValor3_4.AcceptsReturn = True
		Me._txtValor3_4.BackColor = System.Drawing.Color.White
		Me._txtValor3_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._txtValor3_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtValor3_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtValor3_4.Location = New System.Drawing.Point(640, 2)
		Me._txtValor3_4.MaxLength = 15
		Me._txtValor3_4.Name = "_txtValor3_4"
		Me._txtValor3_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtValor3_4.Size = New System.Drawing.Size(37, 20)
		Me._txtValor3_4.TabIndex = 92
		'
		'_txtDescripcion_4
		'
		Me._txtDescripcion_4.AcceptsReturn = True
		Me._txtDescripcion_4.BackColor = System.Drawing.SystemColors.Window
		Me._txtDescripcion_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._txtDescripcion_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtDescripcion_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtDescripcion_4.Location = New System.Drawing.Point(2, 2)
		Me._txtDescripcion_4.MaxLength = 0
		Me._txtDescripcion_4.Name = "_txtDescripcion_4"
		Me._txtDescripcion_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtDescripcion_4.Size = New System.Drawing.Size(85, 20)
		Me._txtDescripcion_4.TabIndex = 74
		'
		'_cboOpComparacion1_4
		'
		Me._cboOpComparacion1_4.BackColor = System.Drawing.Color.White
		Me._cboOpComparacion1_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboOpComparacion1_4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboOpComparacion1_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboOpComparacion1_4.Location = New System.Drawing.Point(156, 2)
		Me._cboOpComparacion1_4.Name = "_cboOpComparacion1_4"
		Me._cboOpComparacion1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboOpComparacion1_4.Size = New System.Drawing.Size(47, 21)
		Me._cboOpComparacion1_4.TabIndex = 64
		'
		'_cboOpLogico1_4
		'
		Me._cboOpLogico1_4.BackColor = System.Drawing.Color.White
		Me._cboOpLogico1_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboOpLogico1_4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboOpLogico1_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboOpLogico1_4.Location = New System.Drawing.Point(242, 2)
		Me._cboOpLogico1_4.Name = "_cboOpLogico1_4"
		Me._cboOpLogico1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboOpLogico1_4.Size = New System.Drawing.Size(65, 21)
		Me._cboOpLogico1_4.TabIndex = 62
		'
		'_cboOpComparacion2_4
		'
		Me._cboOpComparacion2_4.BackColor = System.Drawing.Color.White
		Me._cboOpComparacion2_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboOpComparacion2_4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboOpComparacion2_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboOpComparacion2_4.Location = New System.Drawing.Point(374, 2)
		Me._cboOpComparacion2_4.Name = "_cboOpComparacion2_4"
		Me._cboOpComparacion2_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboOpComparacion2_4.Size = New System.Drawing.Size(47, 21)
		Me._cboOpComparacion2_4.TabIndex = 61
		'
		'_txtValor1_4
		'
		Me._txtValor1_4.AcceptsReturn = True
		Me._txtValor1_4.BackColor = System.Drawing.Color.White
		Me._txtValor1_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._txtValor1_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtValor1_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtValor1_4.Location = New System.Drawing.Point(203, 2)
		Me._txtValor1_4.MaxLength = 15
		Me._txtValor1_4.Name = "_txtValor1_4"
		Me._txtValor1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtValor1_4.Size = New System.Drawing.Size(37, 20)
		Me._txtValor1_4.TabIndex = 63
		'
		'_txtValor2_4
		'
		Me._txtValor2_4.AcceptsReturn = True
		Me._txtValor2_4.BackColor = System.Drawing.Color.White
		Me._txtValor2_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._txtValor2_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtValor2_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtValor2_4.Location = New System.Drawing.Point(421, 2)
		Me._txtValor2_4.MaxLength = 15
		Me._txtValor2_4.Name = "_txtValor2_4"
		Me._txtValor2_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtValor2_4.Size = New System.Drawing.Size(37, 20)
		Me._txtValor2_4.TabIndex = 60
		'
		'_lblCodigo4_4
		'
		Me._lblCodigo4_4.BackColor = System.Drawing.Color.White
		Me._lblCodigo4_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._lblCodigo4_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCodigo4_4.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblCodigo4_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._lblCodigo4_4.Location = New System.Drawing.Point(746, 2)
		Me._lblCodigo4_4.Name = "_lblCodigo4_4"
		Me._lblCodigo4_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCodigo4_4.Size = New System.Drawing.Size(64, 19)
		Me._lblCodigo4_4.TabIndex = 116
		Me._lblCodigo4_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblCodigo3_4
		'
		Me._lblCodigo3_4.BackColor = System.Drawing.Color.White
		Me._lblCodigo3_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._lblCodigo3_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCodigo3_4.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblCodigo3_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._lblCodigo3_4.Location = New System.Drawing.Point(526, 2)
		Me._lblCodigo3_4.Name = "_lblCodigo3_4"
		Me._lblCodigo3_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCodigo3_4.Size = New System.Drawing.Size(64, 19)
		Me._lblCodigo3_4.TabIndex = 95
		Me._lblCodigo3_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblCodigo2_4
		'
		Me._lblCodigo2_4.BackColor = System.Drawing.Color.White
		Me._lblCodigo2_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._lblCodigo2_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCodigo2_4.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblCodigo2_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._lblCodigo2_4.Location = New System.Drawing.Point(308, 2)
		Me._lblCodigo2_4.Name = "_lblCodigo2_4"
		Me._lblCodigo2_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCodigo2_4.Size = New System.Drawing.Size(64, 19)
		Me._lblCodigo2_4.TabIndex = 66
		Me._lblCodigo2_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblCodigo_4
		'
		Me._lblCodigo_4.BackColor = System.Drawing.Color.White
		Me._lblCodigo_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._lblCodigo_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCodigo_4.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblCodigo_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._lblCodigo_4.Location = New System.Drawing.Point(90, 2)
		Me._lblCodigo_4.Name = "_lblCodigo_4"
		Me._lblCodigo_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCodigo_4.Size = New System.Drawing.Size(64, 19)
		Me._lblCodigo_4.TabIndex = 65
		Me._lblCodigo_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_fraUsar_3
		'
		Me._fraUsar_3.BackColor = System.Drawing.Color.White
		Me._fraUsar_3.Controls.Add(Me._cboOpLogico3_3)
		Me._fraUsar_3.Controls.Add(Me._cboOpComparacion4_3)
		Me._fraUsar_3.Controls.Add(Me._txtValor4_3)
		Me._fraUsar_3.Controls.Add(Me._cboOpLogico2_3)
		Me._fraUsar_3.Controls.Add(Me._cboOpComparacion3_3)
		Me._fraUsar_3.Controls.Add(Me._txtValor3_3)
		Me._fraUsar_3.Controls.Add(Me._txtDescripcion_3)
		Me._fraUsar_3.Controls.Add(Me._cboOpComparacion1_3)
		Me._fraUsar_3.Controls.Add(Me._cboOpLogico1_3)
		Me._fraUsar_3.Controls.Add(Me._cboOpComparacion2_3)
		Me._fraUsar_3.Controls.Add(Me._txtValor1_3)
		Me._fraUsar_3.Controls.Add(Me._txtValor2_3)
		Me._fraUsar_3.Controls.Add(Me._lblCodigo4_3)
		Me._fraUsar_3.Controls.Add(Me._lblCodigo3_3)
		Me._fraUsar_3.Controls.Add(Me._lblCodigo2_3)
		Me._fraUsar_3.Controls.Add(Me._lblCodigo_3)
		Me._fraUsar_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._fraUsar_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._fraUsar_3.Location = New System.Drawing.Point(22, 176)
		Me._fraUsar_3.Name = "_fraUsar_3"
		Me._fraUsar_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraUsar_3.Size = New System.Drawing.Size(903, 27)
		Me._fraUsar_3.TabIndex = 51
		'
		'_cboOpLogico3_3
		'
		Me._cboOpLogico3_3.BackColor = System.Drawing.Color.White
		Me._cboOpLogico3_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboOpLogico3_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboOpLogico3_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboOpLogico3_3.Location = New System.Drawing.Point(680, 2)
		Me._cboOpLogico3_3.Name = "_cboOpLogico3_3"
		Me._cboOpLogico3_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboOpLogico3_3.Size = New System.Drawing.Size(65, 21)
		Me._cboOpLogico3_3.TabIndex = 111
		'
		'_cboOpComparacion4_3
		'
		Me._cboOpComparacion4_3.BackColor = System.Drawing.Color.White
		Me._cboOpComparacion4_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboOpComparacion4_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboOpComparacion4_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboOpComparacion4_3.Location = New System.Drawing.Point(812, 2)
		Me._cboOpComparacion4_3.Name = "_cboOpComparacion4_3"
		Me._cboOpComparacion4_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboOpComparacion4_3.Size = New System.Drawing.Size(47, 21)
		Me._cboOpComparacion4_3.TabIndex = 110
		'
		'_txtValor4_3
		'
		Me._txtValor4_3.AcceptsReturn = True
		Me._txtValor4_3.BackColor = System.Drawing.Color.White
		Me._txtValor4_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._txtValor4_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtValor4_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtValor4_3.Location = New System.Drawing.Point(860, 2)
		Me._txtValor4_3.MaxLength = 15
		Me._txtValor4_3.Name = "_txtValor4_3"
		Me._txtValor4_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtValor4_3.Size = New System.Drawing.Size(37, 20)
		Me._txtValor4_3.TabIndex = 109
		'
		'_cboOpLogico2_3
		'
		Me._cboOpLogico2_3.BackColor = System.Drawing.Color.White
		Me._cboOpLogico2_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboOpLogico2_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboOpLogico2_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboOpLogico2_3.Location = New System.Drawing.Point(460, 2)
		Me._cboOpLogico2_3.Name = "_cboOpLogico2_3"
		Me._cboOpLogico2_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboOpLogico2_3.Size = New System.Drawing.Size(65, 21)
		Me._cboOpLogico2_3.TabIndex = 90
		'
		'_cboOpComparacion3_3
		'
		Me._cboOpComparacion3_3.BackColor = System.Drawing.Color.White
		Me._cboOpComparacion3_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboOpComparacion3_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboOpComparacion3_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboOpComparacion3_3.Location = New System.Drawing.Point(592, 2)
		Me._cboOpComparacion3_3.Name = "_cboOpComparacion3_3"
		Me._cboOpComparacion3_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboOpComparacion3_3.Size = New System.Drawing.Size(47, 21)
		Me._cboOpComparacion3_3.TabIndex = 89
		'
		'_txtValor3_3
		'
		Me._txtValor3_3.AcceptsReturn = True
		Me._txtValor3_3.BackColor = System.Drawing.Color.White
		Me._txtValor3_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._txtValor3_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtValor3_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtValor3_3.Location = New System.Drawing.Point(640, 2)
		Me._txtValor3_3.MaxLength = 15
		Me._txtValor3_3.Name = "_txtValor3_3"
		Me._txtValor3_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtValor3_3.Size = New System.Drawing.Size(37, 20)
		Me._txtValor3_3.TabIndex = 88
		'
		'_txtDescripcion_3
		'
		Me._txtDescripcion_3.AcceptsReturn = True
		Me._txtDescripcion_3.BackColor = System.Drawing.SystemColors.Window
		Me._txtDescripcion_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._txtDescripcion_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtDescripcion_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtDescripcion_3.Location = New System.Drawing.Point(2, 2)
		Me._txtDescripcion_3.MaxLength = 0
		Me._txtDescripcion_3.Name = "_txtDescripcion_3"
		Me._txtDescripcion_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtDescripcion_3.Size = New System.Drawing.Size(85, 20)
		Me._txtDescripcion_3.TabIndex = 73
		'
		'_cboOpComparacion1_3
		'
		Me._cboOpComparacion1_3.BackColor = System.Drawing.Color.White
		Me._cboOpComparacion1_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboOpComparacion1_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboOpComparacion1_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboOpComparacion1_3.Location = New System.Drawing.Point(156, 2)
		Me._cboOpComparacion1_3.Name = "_cboOpComparacion1_3"
		Me._cboOpComparacion1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboOpComparacion1_3.Size = New System.Drawing.Size(47, 21)
		Me._cboOpComparacion1_3.TabIndex = 56
		'
		'_cboOpLogico1_3
		'
		Me._cboOpLogico1_3.BackColor = System.Drawing.Color.White
		Me._cboOpLogico1_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboOpLogico1_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboOpLogico1_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboOpLogico1_3.Location = New System.Drawing.Point(242, 2)
		Me._cboOpLogico1_3.Name = "_cboOpLogico1_3"
		Me._cboOpLogico1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboOpLogico1_3.Size = New System.Drawing.Size(65, 21)
		Me._cboOpLogico1_3.TabIndex = 54
		'
		'_cboOpComparacion2_3
		'
		Me._cboOpComparacion2_3.BackColor = System.Drawing.Color.White
		Me._cboOpComparacion2_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboOpComparacion2_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboOpComparacion2_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboOpComparacion2_3.Location = New System.Drawing.Point(374, 2)
		Me._cboOpComparacion2_3.Name = "_cboOpComparacion2_3"
		Me._cboOpComparacion2_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboOpComparacion2_3.Size = New System.Drawing.Size(47, 21)
		Me._cboOpComparacion2_3.TabIndex = 53
		'
		'_txtValor1_3
		'
		Me._txtValor1_3.AcceptsReturn = True
		Me._txtValor1_3.BackColor = System.Drawing.Color.White
		Me._txtValor1_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._txtValor1_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtValor1_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtValor1_3.Location = New System.Drawing.Point(203, 2)
		Me._txtValor1_3.MaxLength = 15
		Me._txtValor1_3.Name = "_txtValor1_3"
		Me._txtValor1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtValor1_3.Size = New System.Drawing.Size(37, 20)
		Me._txtValor1_3.TabIndex = 55
		'
		'_txtValor2_3
		'
		Me._txtValor2_3.AcceptsReturn = True
		Me._txtValor2_3.BackColor = System.Drawing.Color.White
		Me._txtValor2_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._txtValor2_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtValor2_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtValor2_3.Location = New System.Drawing.Point(421, 2)
		Me._txtValor2_3.MaxLength = 15
		Me._txtValor2_3.Name = "_txtValor2_3"
		Me._txtValor2_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtValor2_3.Size = New System.Drawing.Size(37, 20)
		Me._txtValor2_3.TabIndex = 52
		'
		'_lblCodigo4_3
		'
		Me._lblCodigo4_3.BackColor = System.Drawing.Color.White
		Me._lblCodigo4_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._lblCodigo4_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCodigo4_3.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblCodigo4_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._lblCodigo4_3.Location = New System.Drawing.Point(746, 2)
		Me._lblCodigo4_3.Name = "_lblCodigo4_3"
		Me._lblCodigo4_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCodigo4_3.Size = New System.Drawing.Size(64, 19)
		Me._lblCodigo4_3.TabIndex = 112
		Me._lblCodigo4_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblCodigo3_3
		'
		Me._lblCodigo3_3.BackColor = System.Drawing.Color.White
		Me._lblCodigo3_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._lblCodigo3_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCodigo3_3.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblCodigo3_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._lblCodigo3_3.Location = New System.Drawing.Point(526, 2)
		Me._lblCodigo3_3.Name = "_lblCodigo3_3"
		Me._lblCodigo3_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCodigo3_3.Size = New System.Drawing.Size(64, 19)
		Me._lblCodigo3_3.TabIndex = 91
		Me._lblCodigo3_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblCodigo2_3
		'
		Me._lblCodigo2_3.BackColor = System.Drawing.Color.White
		Me._lblCodigo2_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._lblCodigo2_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCodigo2_3.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblCodigo2_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._lblCodigo2_3.Location = New System.Drawing.Point(308, 2)
		Me._lblCodigo2_3.Name = "_lblCodigo2_3"
		Me._lblCodigo2_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCodigo2_3.Size = New System.Drawing.Size(64, 19)
		Me._lblCodigo2_3.TabIndex = 58
		Me._lblCodigo2_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblCodigo_3
		'
		Me._lblCodigo_3.BackColor = System.Drawing.Color.White
		Me._lblCodigo_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._lblCodigo_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCodigo_3.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblCodigo_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._lblCodigo_3.Location = New System.Drawing.Point(90, 2)
		Me._lblCodigo_3.Name = "_lblCodigo_3"
		Me._lblCodigo_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCodigo_3.Size = New System.Drawing.Size(64, 19)
		Me._lblCodigo_3.TabIndex = 57
		Me._lblCodigo_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'cboTipoRango
		'
		Me.cboTipoRango.BackColor = System.Drawing.Color.White
		Me.cboTipoRango.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboTipoRango.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboTipoRango.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboTipoRango.Location = New System.Drawing.Point(56, 16)
		Me.cboTipoRango.Name = "cboTipoRango"
		Me.cboTipoRango.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboTipoRango.Size = New System.Drawing.Size(233, 21)
		Me.cboTipoRango.TabIndex = 4
		'
		'_chkEstadoUsar_1
		'
		Me._chkEstadoUsar_1.BackColor = System.Drawing.Color.White
		Me._chkEstadoUsar_1.Checked = True
		Me._chkEstadoUsar_1.CheckState = System.Windows.Forms.CheckState.Checked
		Me._chkEstadoUsar_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkEstadoUsar_1.ForeColor = System.Drawing.Color.Black
		Me._chkEstadoUsar_1.Location = New System.Drawing.Point(4, 114)
		Me._chkEstadoUsar_1.Name = "_chkEstadoUsar_1"
		Me._chkEstadoUsar_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkEstadoUsar_1.Size = New System.Drawing.Size(15, 21)
		Me._chkEstadoUsar_1.TabIndex = 36
		Me._chkEstadoUsar_1.UseVisualStyleBackColor = False
		'
		'_chkEstadoUsar_2
		'
		Me._chkEstadoUsar_2.BackColor = System.Drawing.Color.White
		Me._chkEstadoUsar_2.Checked = True
		Me._chkEstadoUsar_2.CheckState = System.Windows.Forms.CheckState.Checked
		Me._chkEstadoUsar_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkEstadoUsar_2.ForeColor = System.Drawing.Color.Black
		Me._chkEstadoUsar_2.Location = New System.Drawing.Point(4, 146)
		Me._chkEstadoUsar_2.Name = "_chkEstadoUsar_2"
		Me._chkEstadoUsar_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkEstadoUsar_2.Size = New System.Drawing.Size(15, 21)
		Me._chkEstadoUsar_2.TabIndex = 35
		Me._chkEstadoUsar_2.UseVisualStyleBackColor = False
		'
		'_chkEstadoUsar_0
		'
		Me._chkEstadoUsar_0.BackColor = System.Drawing.Color.White
		Me._chkEstadoUsar_0.Checked = True
		Me._chkEstadoUsar_0.CheckState = System.Windows.Forms.CheckState.Checked
		Me._chkEstadoUsar_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkEstadoUsar_0.ForeColor = System.Drawing.Color.Black
		Me._chkEstadoUsar_0.Location = New System.Drawing.Point(4, 82)
		Me._chkEstadoUsar_0.Name = "_chkEstadoUsar_0"
		Me._chkEstadoUsar_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkEstadoUsar_0.Size = New System.Drawing.Size(15, 21)
		Me._chkEstadoUsar_0.TabIndex = 34
		Me._chkEstadoUsar_0.UseVisualStyleBackColor = False
		'
		'_fraUsar_0
		'
		Me._fraUsar_0.BackColor = System.Drawing.Color.White
		Me._fraUsar_0.Controls.Add(Me._cboOpLogico3_0)
		Me._fraUsar_0.Controls.Add(Me._cboOpComparacion4_0)
		Me._fraUsar_0.Controls.Add(Me._txtValor4_0)
		Me._fraUsar_0.Controls.Add(Me._txtValor3_0)
		Me._fraUsar_0.Controls.Add(Me._cboOpComparacion3_0)
		Me._fraUsar_0.Controls.Add(Me._cboOpLogico2_0)
		Me._fraUsar_0.Controls.Add(Me._txtDescripcion_0)
		Me._fraUsar_0.Controls.Add(Me._cboOpLogico1_0)
		Me._fraUsar_0.Controls.Add(Me._cboOpComparacion2_0)
		Me._fraUsar_0.Controls.Add(Me._cboOpComparacion1_0)
		Me._fraUsar_0.Controls.Add(Me._txtValor1_0)
		Me._fraUsar_0.Controls.Add(Me._txtValor2_0)
		Me._fraUsar_0.Controls.Add(Me._lblCodigo4_0)
		Me._fraUsar_0.Controls.Add(Me._lblCodigo3_0)
		Me._fraUsar_0.Controls.Add(Me._lblCodigo_0)
		Me._fraUsar_0.Controls.Add(Me._lblCodigo2_0)
		Me._fraUsar_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._fraUsar_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._fraUsar_0.Location = New System.Drawing.Point(22, 80)
		Me._fraUsar_0.Name = "_fraUsar_0"
		Me._fraUsar_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraUsar_0.Size = New System.Drawing.Size(903, 27)
		Me._fraUsar_0.TabIndex = 33
		'
		'_cboOpLogico3_0
		'
		Me._cboOpLogico3_0.BackColor = System.Drawing.Color.White
		Me._cboOpLogico3_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboOpLogico3_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboOpLogico3_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboOpLogico3_0.Location = New System.Drawing.Point(680, 4)
		Me._cboOpLogico3_0.Name = "_cboOpLogico3_0"
		Me._cboOpLogico3_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboOpLogico3_0.Size = New System.Drawing.Size(65, 21)
		Me._cboOpLogico3_0.TabIndex = 99
		'
		'_cboOpComparacion4_0
		'
		Me._cboOpComparacion4_0.BackColor = System.Drawing.Color.White
		Me._cboOpComparacion4_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboOpComparacion4_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboOpComparacion4_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboOpComparacion4_0.Location = New System.Drawing.Point(812, 4)
		Me._cboOpComparacion4_0.Name = "_cboOpComparacion4_0"
		Me._cboOpComparacion4_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboOpComparacion4_0.Size = New System.Drawing.Size(47, 21)
		Me._cboOpComparacion4_0.TabIndex = 98
		'
		'_txtValor4_0
		'
		Me._txtValor4_0.AcceptsReturn = True
		Me._txtValor4_0.BackColor = System.Drawing.Color.White
		Me._txtValor4_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._txtValor4_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtValor4_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtValor4_0.Location = New System.Drawing.Point(860, 4)
		Me._txtValor4_0.MaxLength = 15
		Me._txtValor4_0.Name = "_txtValor4_0"
		Me._txtValor4_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtValor4_0.Size = New System.Drawing.Size(37, 20)
		Me._txtValor4_0.TabIndex = 97
		'
		'_txtValor3_0
		'
		Me._txtValor3_0.AcceptsReturn = True
		Me._txtValor3_0.BackColor = System.Drawing.Color.White
		Me._txtValor3_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._txtValor3_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtValor3_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtValor3_0.Location = New System.Drawing.Point(640, 4)
		Me._txtValor3_0.MaxLength = 15
		Me._txtValor3_0.Name = "_txtValor3_0"
		Me._txtValor3_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtValor3_0.Size = New System.Drawing.Size(37, 20)
		Me._txtValor3_0.TabIndex = 79
		'
		'_cboOpComparacion3_0
		'
		Me._cboOpComparacion3_0.BackColor = System.Drawing.Color.White
		Me._cboOpComparacion3_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboOpComparacion3_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboOpComparacion3_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboOpComparacion3_0.Location = New System.Drawing.Point(592, 4)
		Me._cboOpComparacion3_0.Name = "_cboOpComparacion3_0"
		Me._cboOpComparacion3_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboOpComparacion3_0.Size = New System.Drawing.Size(47, 21)
		Me._cboOpComparacion3_0.TabIndex = 78
		'
		'_cboOpLogico2_0
		'
		Me._cboOpLogico2_0.BackColor = System.Drawing.Color.White
		Me._cboOpLogico2_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboOpLogico2_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboOpLogico2_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboOpLogico2_0.Location = New System.Drawing.Point(460, 4)
		Me._cboOpLogico2_0.Name = "_cboOpLogico2_0"
		Me._cboOpLogico2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboOpLogico2_0.Size = New System.Drawing.Size(65, 21)
		Me._cboOpLogico2_0.TabIndex = 76
		'
		'_txtDescripcion_0
		'
		Me._txtDescripcion_0.AcceptsReturn = True
		Me._txtDescripcion_0.BackColor = System.Drawing.SystemColors.Window
		Me._txtDescripcion_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._txtDescripcion_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtDescripcion_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtDescripcion_0.Location = New System.Drawing.Point(2, 4)
		Me._txtDescripcion_0.MaxLength = 0
		Me._txtDescripcion_0.Name = "_txtDescripcion_0"
		Me._txtDescripcion_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtDescripcion_0.Size = New System.Drawing.Size(85, 20)
		Me._txtDescripcion_0.TabIndex = 70
		Me._txtDescripcion_0.Text = "Riesgo Muy Alto"
		'
		'_cboOpLogico1_0
		'
		Me._cboOpLogico1_0.BackColor = System.Drawing.Color.White
		Me._cboOpLogico1_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboOpLogico1_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboOpLogico1_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboOpLogico1_0.Location = New System.Drawing.Point(242, 4)
		Me._cboOpLogico1_0.Name = "_cboOpLogico1_0"
		Me._cboOpLogico1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboOpLogico1_0.Size = New System.Drawing.Size(65, 21)
		Me._cboOpLogico1_0.TabIndex = 7
		'
		'_cboOpComparacion2_0
		'
		Me._cboOpComparacion2_0.BackColor = System.Drawing.Color.White
		Me._cboOpComparacion2_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboOpComparacion2_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboOpComparacion2_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboOpComparacion2_0.Location = New System.Drawing.Point(374, 4)
		Me._cboOpComparacion2_0.Name = "_cboOpComparacion2_0"
		Me._cboOpComparacion2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboOpComparacion2_0.Size = New System.Drawing.Size(47, 21)
		Me._cboOpComparacion2_0.TabIndex = 8
		'
		'_cboOpComparacion1_0
		'
		Me._cboOpComparacion1_0.BackColor = System.Drawing.Color.White
		Me._cboOpComparacion1_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboOpComparacion1_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboOpComparacion1_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboOpComparacion1_0.Location = New System.Drawing.Point(156, 4)
		Me._cboOpComparacion1_0.Name = "_cboOpComparacion1_0"
		Me._cboOpComparacion1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboOpComparacion1_0.Size = New System.Drawing.Size(47, 21)
		Me._cboOpComparacion1_0.TabIndex = 5
		'
		'_txtValor1_0
		'
		Me._txtValor1_0.AcceptsReturn = True
		Me._txtValor1_0.BackColor = System.Drawing.Color.White
		Me._txtValor1_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._txtValor1_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtValor1_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtValor1_0.Location = New System.Drawing.Point(203, 4)
		Me._txtValor1_0.MaxLength = 15
		Me._txtValor1_0.Name = "_txtValor1_0"
		Me._txtValor1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtValor1_0.Size = New System.Drawing.Size(37, 20)
		Me._txtValor1_0.TabIndex = 6
		'
		'_txtValor2_0
		'
		Me._txtValor2_0.AcceptsReturn = True
		Me._txtValor2_0.BackColor = System.Drawing.Color.White
		Me._txtValor2_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._txtValor2_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtValor2_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtValor2_0.Location = New System.Drawing.Point(421, 4)
		Me._txtValor2_0.MaxLength = 15
		Me._txtValor2_0.Name = "_txtValor2_0"
		Me._txtValor2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtValor2_0.Size = New System.Drawing.Size(37, 20)
		Me._txtValor2_0.TabIndex = 9
		'
		'_lblCodigo4_0
		'
		Me._lblCodigo4_0.BackColor = System.Drawing.Color.White
		Me._lblCodigo4_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._lblCodigo4_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCodigo4_0.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblCodigo4_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._lblCodigo4_0.Location = New System.Drawing.Point(746, 4)
		Me._lblCodigo4_0.Name = "_lblCodigo4_0"
		Me._lblCodigo4_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCodigo4_0.Size = New System.Drawing.Size(64, 19)
		Me._lblCodigo4_0.TabIndex = 100
		Me._lblCodigo4_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblCodigo3_0
		'
		Me._lblCodigo3_0.BackColor = System.Drawing.Color.White
		Me._lblCodigo3_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._lblCodigo3_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCodigo3_0.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblCodigo3_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._lblCodigo3_0.Location = New System.Drawing.Point(526, 4)
		Me._lblCodigo3_0.Name = "_lblCodigo3_0"
		Me._lblCodigo3_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCodigo3_0.Size = New System.Drawing.Size(64, 19)
		Me._lblCodigo3_0.TabIndex = 77
		Me._lblCodigo3_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblCodigo_0
		'
		Me._lblCodigo_0.BackColor = System.Drawing.Color.White
		Me._lblCodigo_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._lblCodigo_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCodigo_0.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblCodigo_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._lblCodigo_0.Location = New System.Drawing.Point(90, 4)
		Me._lblCodigo_0.Name = "_lblCodigo_0"
		Me._lblCodigo_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCodigo_0.Size = New System.Drawing.Size(64, 19)
		Me._lblCodigo_0.TabIndex = 48
		Me._lblCodigo_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblCodigo2_0
		'
		Me._lblCodigo2_0.BackColor = System.Drawing.Color.White
		Me._lblCodigo2_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._lblCodigo2_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCodigo2_0.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblCodigo2_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._lblCodigo2_0.Location = New System.Drawing.Point(308, 4)
		Me._lblCodigo2_0.Name = "_lblCodigo2_0"
		Me._lblCodigo2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCodigo2_0.Size = New System.Drawing.Size(64, 19)
		Me._lblCodigo2_0.TabIndex = 46
		Me._lblCodigo2_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_fraUsar_1
		'
		Me._fraUsar_1.BackColor = System.Drawing.Color.White
		Me._fraUsar_1.Controls.Add(Me._cboOpLogico3_1)
		Me._fraUsar_1.Controls.Add(Me._cboOpComparacion4_1)
		Me._fraUsar_1.Controls.Add(Me._txtValor4_1)
		Me._fraUsar_1.Controls.Add(Me._cboOpLogico2_1)
		Me._fraUsar_1.Controls.Add(Me._cboOpComparacion3_1)
		Me._fraUsar_1.Controls.Add(Me._txtValor3_1)
		Me._fraUsar_1.Controls.Add(Me._txtDescripcion_1)
		Me._fraUsar_1.Controls.Add(Me._cboOpComparacion2_1)
		Me._fraUsar_1.Controls.Add(Me._cboOpLogico1_1)
		Me._fraUsar_1.Controls.Add(Me._cboOpComparacion1_1)
		Me._fraUsar_1.Controls.Add(Me._txtValor1_1)
		Me._fraUsar_1.Controls.Add(Me._txtValor2_1)
		Me._fraUsar_1.Controls.Add(Me._lblCodigo4_1)
		Me._fraUsar_1.Controls.Add(Me._lblCodigo3_1)
		Me._fraUsar_1.Controls.Add(Me._lblCodigo_1)
		Me._fraUsar_1.Controls.Add(Me._lblCodigo2_1)
		Me._fraUsar_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._fraUsar_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._fraUsar_1.Location = New System.Drawing.Point(22, 112)
		Me._fraUsar_1.Name = "_fraUsar_1"
		Me._fraUsar_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraUsar_1.Size = New System.Drawing.Size(903, 27)
		Me._fraUsar_1.TabIndex = 32
		'
		'_cboOpLogico3_1
		'
		Me._cboOpLogico3_1.BackColor = System.Drawing.Color.White
		Me._cboOpLogico3_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboOpLogico3_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboOpLogico3_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboOpLogico3_1.Location = New System.Drawing.Point(680, 2)
		Me._cboOpLogico3_1.Name = "_cboOpLogico3_1"
		Me._cboOpLogico3_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboOpLogico3_1.Size = New System.Drawing.Size(65, 21)
		Me._cboOpLogico3_1.TabIndex = 103
		'
		'_cboOpComparacion4_1
		'
		Me._cboOpComparacion4_1.BackColor = System.Drawing.Color.White
		Me._cboOpComparacion4_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboOpComparacion4_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboOpComparacion4_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboOpComparacion4_1.Location = New System.Drawing.Point(812, 2)
		Me._cboOpComparacion4_1.Name = "_cboOpComparacion4_1"
		Me._cboOpComparacion4_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboOpComparacion4_1.Size = New System.Drawing.Size(47, 21)
		Me._cboOpComparacion4_1.TabIndex = 102
		'
		'_txtValor4_1
		'
		Me._txtValor4_1.AcceptsReturn = True
		Me._txtValor4_1.BackColor = System.Drawing.Color.White
		Me._txtValor4_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._txtValor4_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtValor4_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtValor4_1.Location = New System.Drawing.Point(860, 2)
		Me._txtValor4_1.MaxLength = 15
		Me._txtValor4_1.Name = "_txtValor4_1"
		Me._txtValor4_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtValor4_1.Size = New System.Drawing.Size(37, 20)
		Me._txtValor4_1.TabIndex = 101
		'
		'_cboOpLogico2_1
		'
		Me._cboOpLogico2_1.BackColor = System.Drawing.Color.White
		Me._cboOpLogico2_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboOpLogico2_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboOpLogico2_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboOpLogico2_1.Location = New System.Drawing.Point(460, 2)
		Me._cboOpLogico2_1.Name = "_cboOpLogico2_1"
		Me._cboOpLogico2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboOpLogico2_1.Size = New System.Drawing.Size(65, 21)
		Me._cboOpLogico2_1.TabIndex = 82
		'
		'_cboOpComparacion3_1
		'
		Me._cboOpComparacion3_1.BackColor = System.Drawing.Color.White
		Me._cboOpComparacion3_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboOpComparacion3_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboOpComparacion3_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboOpComparacion3_1.Location = New System.Drawing.Point(592, 2)
		Me._cboOpComparacion3_1.Name = "_cboOpComparacion3_1"
		Me._cboOpComparacion3_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboOpComparacion3_1.Size = New System.Drawing.Size(47, 21)
		Me._cboOpComparacion3_1.TabIndex = 81
		'
		'_txtValor3_1
		'
		Me._txtValor3_1.AcceptsReturn = True
		Me._txtValor3_1.BackColor = System.Drawing.Color.White
		Me._txtValor3_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._txtValor3_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtValor3_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtValor3_1.Location = New System.Drawing.Point(640, 2)
		Me._txtValor3_1.MaxLength = 15
		Me._txtValor3_1.Name = "_txtValor3_1"
		Me._txtValor3_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtValor3_1.Size = New System.Drawing.Size(37, 20)
		Me._txtValor3_1.TabIndex = 80
		'
		'_txtDescripcion_1
		'
		Me._txtDescripcion_1.AcceptsReturn = True
		Me._txtDescripcion_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtDescripcion_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._txtDescripcion_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtDescripcion_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtDescripcion_1.Location = New System.Drawing.Point(2, 2)
		Me._txtDescripcion_1.MaxLength = 0
		Me._txtDescripcion_1.Name = "_txtDescripcion_1"
		Me._txtDescripcion_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtDescripcion_1.Size = New System.Drawing.Size(85, 20)
		Me._txtDescripcion_1.TabIndex = 71
		'
		'_cboOpComparacion2_1
		'
		Me._cboOpComparacion2_1.BackColor = System.Drawing.Color.White
		Me._cboOpComparacion2_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboOpComparacion2_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboOpComparacion2_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboOpComparacion2_1.Location = New System.Drawing.Point(374, 2)
		Me._cboOpComparacion2_1.Name = "_cboOpComparacion2_1"
		Me._cboOpComparacion2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboOpComparacion2_1.Size = New System.Drawing.Size(47, 21)
		Me._cboOpComparacion2_1.TabIndex = 13
		'
		'_cboOpLogico1_1
		'
		Me._cboOpLogico1_1.BackColor = System.Drawing.Color.White
		Me._cboOpLogico1_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboOpLogico1_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboOpLogico1_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboOpLogico1_1.Location = New System.Drawing.Point(242, 2)
		Me._cboOpLogico1_1.Name = "_cboOpLogico1_1"
		Me._cboOpLogico1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboOpLogico1_1.Size = New System.Drawing.Size(65, 21)
		Me._cboOpLogico1_1.TabIndex = 12
		'
		'_cboOpComparacion1_1
		'
		Me._cboOpComparacion1_1.BackColor = System.Drawing.Color.White
		Me._cboOpComparacion1_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboOpComparacion1_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboOpComparacion1_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboOpComparacion1_1.Location = New System.Drawing.Point(156, 2)
		Me._cboOpComparacion1_1.Name = "_cboOpComparacion1_1"
		Me._cboOpComparacion1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboOpComparacion1_1.Size = New System.Drawing.Size(47, 21)
		Me._cboOpComparacion1_1.TabIndex = 10
		'
		'_txtValor1_1
		'
		Me._txtValor1_1.AcceptsReturn = True
		Me._txtValor1_1.BackColor = System.Drawing.Color.White
		Me._txtValor1_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._txtValor1_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtValor1_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtValor1_1.Location = New System.Drawing.Point(203, 2)
		Me._txtValor1_1.MaxLength = 15
		Me._txtValor1_1.Name = "_txtValor1_1"
		Me._txtValor1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtValor1_1.Size = New System.Drawing.Size(37, 20)
		Me._txtValor1_1.TabIndex = 11
		'
		'_txtValor2_1
		'
		Me._txtValor2_1.AcceptsReturn = True
		Me._txtValor2_1.BackColor = System.Drawing.Color.White
		Me._txtValor2_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._txtValor2_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtValor2_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtValor2_1.Location = New System.Drawing.Point(421, 2)
		Me._txtValor2_1.MaxLength = 15
		Me._txtValor2_1.Name = "_txtValor2_1"
		Me._txtValor2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtValor2_1.Size = New System.Drawing.Size(37, 20)
		Me._txtValor2_1.TabIndex = 14
		'
		'_lblCodigo4_1
		'
		Me._lblCodigo4_1.BackColor = System.Drawing.Color.White
		Me._lblCodigo4_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._lblCodigo4_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCodigo4_1.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblCodigo4_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._lblCodigo4_1.Location = New System.Drawing.Point(746, 2)
		Me._lblCodigo4_1.Name = "_lblCodigo4_1"
		Me._lblCodigo4_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCodigo4_1.Size = New System.Drawing.Size(64, 19)
		Me._lblCodigo4_1.TabIndex = 104
		Me._lblCodigo4_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblCodigo3_1
		'
		Me._lblCodigo3_1.BackColor = System.Drawing.Color.White
		Me._lblCodigo3_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._lblCodigo3_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCodigo3_1.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblCodigo3_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._lblCodigo3_1.Location = New System.Drawing.Point(526, 2)
		Me._lblCodigo3_1.Name = "_lblCodigo3_1"
		Me._lblCodigo3_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCodigo3_1.Size = New System.Drawing.Size(64, 19)
		Me._lblCodigo3_1.TabIndex = 83
		Me._lblCodigo3_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblCodigo_1
		'
		Me._lblCodigo_1.BackColor = System.Drawing.Color.White
		Me._lblCodigo_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._lblCodigo_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCodigo_1.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblCodigo_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._lblCodigo_1.Location = New System.Drawing.Point(90, 2)
		Me._lblCodigo_1.Name = "_lblCodigo_1"
		Me._lblCodigo_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCodigo_1.Size = New System.Drawing.Size(64, 19)
		Me._lblCodigo_1.TabIndex = 49
		Me._lblCodigo_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblCodigo2_1
		'
		Me._lblCodigo2_1.BackColor = System.Drawing.Color.White
		Me._lblCodigo2_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._lblCodigo2_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCodigo2_1.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblCodigo2_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._lblCodigo2_1.Location = New System.Drawing.Point(308, 2)
		Me._lblCodigo2_1.Name = "_lblCodigo2_1"
		Me._lblCodigo2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCodigo2_1.Size = New System.Drawing.Size(64, 19)
		Me._lblCodigo2_1.TabIndex = 45
		Me._lblCodigo2_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_fraUsar_2
		'
		Me._fraUsar_2.BackColor = System.Drawing.Color.White
		Me._fraUsar_2.Controls.Add(Me._cboOpLogico3_2)
		Me._fraUsar_2.Controls.Add(Me._cboOpComparacion4_2)
		Me._fraUsar_2.Controls.Add(Me._txtValor4_2)
		Me._fraUsar_2.Controls.Add(Me._cboOpLogico2_2)
		Me._fraUsar_2.Controls.Add(Me._cboOpComparacion3_2)
		Me._fraUsar_2.Controls.Add(Me._txtValor3_2)
		Me._fraUsar_2.Controls.Add(Me._txtDescripcion_2)
		Me._fraUsar_2.Controls.Add(Me._cboOpComparacion2_2)
		Me._fraUsar_2.Controls.Add(Me._cboOpLogico1_2)
		Me._fraUsar_2.Controls.Add(Me._cboOpComparacion1_2)
		Me._fraUsar_2.Controls.Add(Me._txtValor1_2)
		Me._fraUsar_2.Controls.Add(Me._txtValor2_2)
		Me._fraUsar_2.Controls.Add(Me._lblCodigo4_2)
		Me._fraUsar_2.Controls.Add(Me._lblCodigo3_2)
		Me._fraUsar_2.Controls.Add(Me._lblCodigo_2)
		Me._fraUsar_2.Controls.Add(Me._lblCodigo2_2)
		Me._fraUsar_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._fraUsar_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._fraUsar_2.Location = New System.Drawing.Point(22, 144)
		Me._fraUsar_2.Name = "_fraUsar_2"
		Me._fraUsar_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraUsar_2.Size = New System.Drawing.Size(903, 27)
		Me._fraUsar_2.TabIndex = 31
		'
		'_cboOpLogico3_2
		'
		Me._cboOpLogico3_2.BackColor = System.Drawing.Color.White
		Me._cboOpLogico3_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboOpLogico3_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboOpLogico3_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboOpLogico3_2.Location = New System.Drawing.Point(680, 2)
		Me._cboOpLogico3_2.Name = "_cboOpLogico3_2"
		Me._cboOpLogico3_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboOpLogico3_2.Size = New System.Drawing.Size(65, 21)
		Me._cboOpLogico3_2.TabIndex = 107
		'
		'_cboOpComparacion4_2
		'
		Me._cboOpComparacion4_2.BackColor = System.Drawing.Color.White
		Me._cboOpComparacion4_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboOpComparacion4_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboOpComparacion4_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboOpComparacion4_2.Location = New System.Drawing.Point(812, 2)
		Me._cboOpComparacion4_2.Name = "_cboOpComparacion4_2"
		Me._cboOpComparacion4_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboOpComparacion4_2.Size = New System.Drawing.Size(47, 21)
		Me._cboOpComparacion4_2.TabIndex = 106
		'
		'_txtValor4_2
		'
		Me._txtValor4_2.AcceptsReturn = True
		Me._txtValor4_2.BackColor = System.Drawing.Color.White
		Me._txtValor4_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._txtValor4_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtValor4_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtValor4_2.Location = New System.Drawing.Point(860, 2)
		Me._txtValor4_2.MaxLength = 15
		Me._txtValor4_2.Name = "_txtValor4_2"
		Me._txtValor4_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtValor4_2.Size = New System.Drawing.Size(37, 20)
		Me._txtValor4_2.TabIndex = 105
		'
		'_cboOpLogico2_2
		'
		Me._cboOpLogico2_2.BackColor = System.Drawing.Color.White
		Me._cboOpLogico2_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboOpLogico2_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboOpLogico2_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboOpLogico2_2.Location = New System.Drawing.Point(460, 2)
		Me._cboOpLogico2_2.Name = "_cboOpLogico2_2"
		Me._cboOpLogico2_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboOpLogico2_2.Size = New System.Drawing.Size(65, 21)
		Me._cboOpLogico2_2.TabIndex = 86
		'
		'_cboOpComparacion3_2
		'
		Me._cboOpComparacion3_2.BackColor = System.Drawing.Color.White
		Me._cboOpComparacion3_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboOpComparacion3_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboOpComparacion3_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboOpComparacion3_2.Location = New System.Drawing.Point(592, 2)
		Me._cboOpComparacion3_2.Name = "_cboOpComparacion3_2"
		Me._cboOpComparacion3_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboOpComparacion3_2.Size = New System.Drawing.Size(47, 21)
		Me._cboOpComparacion3_2.TabIndex = 85
		'
		'_txtValor3_2
		'
		Me._txtValor3_2.AcceptsReturn = True
		Me._txtValor3_2.BackColor = System.Drawing.Color.White
		Me._txtValor3_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._txtValor3_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtValor3_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtValor3_2.Location = New System.Drawing.Point(640, 2)
		Me._txtValor3_2.MaxLength = 15
		Me._txtValor3_2.Name = "_txtValor3_2"
		Me._txtValor3_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtValor3_2.Size = New System.Drawing.Size(37, 20)
		Me._txtValor3_2.TabIndex = 84
		'
		'_txtDescripcion_2
		'
		Me._txtDescripcion_2.AcceptsReturn = True
		Me._txtDescripcion_2.BackColor = System.Drawing.SystemColors.Window
		Me._txtDescripcion_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._txtDescripcion_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtDescripcion_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtDescripcion_2.Location = New System.Drawing.Point(2, 2)
		Me._txtDescripcion_2.MaxLength = 0
		Me._txtDescripcion_2.Name = "_txtDescripcion_2"
		Me._txtDescripcion_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtDescripcion_2.Size = New System.Drawing.Size(85, 20)
		Me._txtDescripcion_2.TabIndex = 72
		'
		'_cboOpComparacion2_2
		'
		Me._cboOpComparacion2_2.BackColor = System.Drawing.Color.White
		Me._cboOpComparacion2_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboOpComparacion2_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboOpComparacion2_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboOpComparacion2_2.Location = New System.Drawing.Point(374, 2)
		Me._cboOpComparacion2_2.Name = "_cboOpComparacion2_2"
		Me._cboOpComparacion2_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboOpComparacion2_2.Size = New System.Drawing.Size(47, 21)
		Me._cboOpComparacion2_2.TabIndex = 18
		'
		'_cboOpLogico1_2
		'
		Me._cboOpLogico1_2.BackColor = System.Drawing.Color.White
		Me._cboOpLogico1_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboOpLogico1_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboOpLogico1_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboOpLogico1_2.Location = New System.Drawing.Point(242, 2)
		Me._cboOpLogico1_2.Name = "_cboOpLogico1_2"
		Me._cboOpLogico1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboOpLogico1_2.Size = New System.Drawing.Size(65, 21)
		Me._cboOpLogico1_2.TabIndex = 17
		'
		'_cboOpComparacion1_2
		'
		Me._cboOpComparacion1_2.BackColor = System.Drawing.Color.White
		Me._cboOpComparacion1_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboOpComparacion1_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboOpComparacion1_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboOpComparacion1_2.Location = New System.Drawing.Point(156, 2)
		Me._cboOpComparacion1_2.Name = "_cboOpComparacion1_2"
		Me._cboOpComparacion1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboOpComparacion1_2.Size = New System.Drawing.Size(47, 21)
		Me._cboOpComparacion1_2.TabIndex = 15
		'
		'_txtValor1_2
		'
		Me._txtValor1_2.AcceptsReturn = True
		Me._txtValor1_2.BackColor = System.Drawing.Color.White
		Me._txtValor1_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._txtValor1_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtValor1_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtValor1_2.Location = New System.Drawing.Point(203, 2)
		Me._txtValor1_2.MaxLength = 15
		Me._txtValor1_2.Name = "_txtValor1_2"
		Me._txtValor1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtValor1_2.Size = New System.Drawing.Size(37, 20)
		Me._txtValor1_2.TabIndex = 16
		'
		'_txtValor2_2
		'
		Me._txtValor2_2.AcceptsReturn = True
		Me._txtValor2_2.BackColor = System.Drawing.Color.White
		Me._txtValor2_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._txtValor2_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtValor2_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtValor2_2.Location = New System.Drawing.Point(421, 2)
		Me._txtValor2_2.MaxLength = 15
		Me._txtValor2_2.Name = "_txtValor2_2"
		Me._txtValor2_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtValor2_2.Size = New System.Drawing.Size(37, 20)
		Me._txtValor2_2.TabIndex = 19
		'
		'_lblCodigo4_2
		'
		Me._lblCodigo4_2.BackColor = System.Drawing.Color.White
		Me._lblCodigo4_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._lblCodigo4_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCodigo4_2.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblCodigo4_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._lblCodigo4_2.Location = New System.Drawing.Point(746, 2)
		Me._lblCodigo4_2.Name = "_lblCodigo4_2"
		Me._lblCodigo4_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCodigo4_2.Size = New System.Drawing.Size(64, 19)
		Me._lblCodigo4_2.TabIndex = 108
		Me._lblCodigo4_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblCodigo3_2
		'
		Me._lblCodigo3_2.BackColor = System.Drawing.Color.White
		Me._lblCodigo3_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._lblCodigo3_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCodigo3_2.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblCodigo3_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._lblCodigo3_2.Location = New System.Drawing.Point(526, 2)
		Me._lblCodigo3_2.Name = "_lblCodigo3_2"
		Me._lblCodigo3_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCodigo3_2.Size = New System.Drawing.Size(64, 19)
		Me._lblCodigo3_2.TabIndex = 87
		Me._lblCodigo3_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblCodigo_2
		'
		Me._lblCodigo_2.BackColor = System.Drawing.Color.White
		Me._lblCodigo_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._lblCodigo_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCodigo_2.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblCodigo_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._lblCodigo_2.Location = New System.Drawing.Point(90, 2)
		Me._lblCodigo_2.Name = "_lblCodigo_2"
		Me._lblCodigo_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCodigo_2.Size = New System.Drawing.Size(64, 19)
		Me._lblCodigo_2.TabIndex = 47
		Me._lblCodigo_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblCodigo2_2
		'
		Me._lblCodigo2_2.BackColor = System.Drawing.Color.White
		Me._lblCodigo2_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._lblCodigo2_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCodigo2_2.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblCodigo2_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._lblCodigo2_2.Location = New System.Drawing.Point(308, 2)
		Me._lblCodigo2_2.Name = "_lblCodigo2_2"
		Me._lblCodigo2_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCodigo2_2.Size = New System.Drawing.Size(64, 19)
		Me._lblCodigo2_2.TabIndex = 44
		Me._lblCodigo2_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblTitulos_2
		'
		Me._lblTitulos_2.BackColor = System.Drawing.Color.White
		Me._lblTitulos_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._lblTitulos_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblTitulos_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._lblTitulos_2.Location = New System.Drawing.Point(768, 52)
		Me._lblTitulos_2.Name = "_lblTitulos_2"
		Me._lblTitulos_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblTitulos_2.Size = New System.Drawing.Size(151, 17)
		Me._lblTitulos_2.TabIndex = 117
		Me._lblTitulos_2.Text = "Cuarta condición"
		Me._lblTitulos_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblTitulos_1
		'
		Me._lblTitulos_1.BackColor = System.Drawing.Color.White
		Me._lblTitulos_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._lblTitulos_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblTitulos_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._lblTitulos_1.Location = New System.Drawing.Point(548, 52)
		Me._lblTitulos_1.Name = "_lblTitulos_1"
		Me._lblTitulos_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblTitulos_1.Size = New System.Drawing.Size(151, 17)
		Me._lblTitulos_1.TabIndex = 96
		Me._lblTitulos_1.Text = "Tercera condición"
		Me._lblTitulos_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblIBase_3
		'
		Me._lblIBase_3.BackColor = System.Drawing.Color.White
		Me._lblIBase_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblIBase_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._lblIBase_3.Location = New System.Drawing.Point(8, 18)
		Me._lblIBase_3.Name = "_lblIBase_3"
		Me._lblIBase_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblIBase_3.Size = New System.Drawing.Size(61, 19)
		Me._lblIBase_3.TabIndex = 40
		Me._lblIBase_3.Text = "Tipo :"
		'
		'_lblTitulos_4
		'
		Me._lblTitulos_4.BackColor = System.Drawing.Color.White
		Me._lblTitulos_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._lblTitulos_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblTitulos_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._lblTitulos_4.Location = New System.Drawing.Point(330, 52)
		Me._lblTitulos_4.Name = "_lblTitulos_4"
		Me._lblTitulos_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblTitulos_4.Size = New System.Drawing.Size(151, 17)
		Me._lblTitulos_4.TabIndex = 39
		Me._lblTitulos_4.Text = "Segunda condición"
		Me._lblTitulos_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblTitulos_3
		'
		Me._lblTitulos_3.BackColor = System.Drawing.Color.White
		Me._lblTitulos_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._lblTitulos_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblTitulos_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._lblTitulos_3.Location = New System.Drawing.Point(112, 52)
		Me._lblTitulos_3.Name = "_lblTitulos_3"
		Me._lblTitulos_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblTitulos_3.Size = New System.Drawing.Size(151, 17)
		Me._lblTitulos_3.TabIndex = 38
		Me._lblTitulos_3.Text = "Primera condición "
		Me._lblTitulos_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblTitulos_0
		'
		Me._lblTitulos_0.BackColor = System.Drawing.Color.White
		Me._lblTitulos_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._lblTitulos_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblTitulos_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._lblTitulos_0.Location = New System.Drawing.Point(24, 52)
		Me._lblTitulos_0.Name = "_lblTitulos_0"
		Me._lblTitulos_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblTitulos_0.Size = New System.Drawing.Size(83, 17)
		Me._lblTitulos_0.TabIndex = 37
		Me._lblTitulos_0.Text = "Estado"
		Me._lblTitulos_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'LabelPlantillaBase
		'
		Me.LabelPlantillaBase.BackColor = System.Drawing.Color.White
		Me.LabelPlantillaBase.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelPlantillaBase.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LabelPlantillaBase.Location = New System.Drawing.Point(212, 16)
		Me.LabelPlantillaBase.Name = "LabelPlantillaBase"
		Me.LabelPlantillaBase.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelPlantillaBase.Size = New System.Drawing.Size(350, 23)
		Me.LabelPlantillaBase.TabIndex = 50
		Me.LabelPlantillaBase.Text = "Plantilla:"
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.Color.White
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(462, 38)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(51, 15)
		Me.Label2.TabIndex = 43
		Me.Label2.Text = "Orden :"
		'
		'_lblIBase_1
		'
		Me._lblIBase_1.BackColor = System.Drawing.Color.White
		Me._lblIBase_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblIBase_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._lblIBase_1.Location = New System.Drawing.Point(4, 38)
		Me._lblIBase_1.Name = "_lblIBase_1"
		Me._lblIBase_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblIBase_1.Size = New System.Drawing.Size(63, 19)
		Me._lblIBase_1.TabIndex = 42
		Me._lblIBase_1.Text = "Descripción :"
		'
		'_lblIBase_8
		'
		Me._lblIBase_8.BackColor = System.Drawing.Color.White
		Me._lblIBase_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblIBase_8.ForeColor = System.Drawing.SystemColors.WindowText
		Me._lblIBase_8.Location = New System.Drawing.Point(4, 14)
		Me._lblIBase_8.Name = "_lblIBase_8"
		Me._lblIBase_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblIBase_8.Size = New System.Drawing.Size(63, 19)
		Me._lblIBase_8.TabIndex = 41
		Me._lblIBase_8.Text = "Código     :"
		'
		'Arbol
		'
		Me.Arbol.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Arbol.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Arbol.HideSelection = False
		Me.Arbol.Indent = 0
		Me.Arbol.Location = New System.Drawing.Point(5, 3)
		Me.Arbol.Name = "Arbol"
		Me.Arbol.Size = New System.Drawing.Size(409, 137)
		Me.Arbol.TabIndex = 31
		'
		'PnMenus
		'
		Me.PnMenus.BackColor = System.Drawing.SystemColors.AppWorkspace
		Me.PnMenus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.PnMenus.Controls.Add(Me.BtGrabar)
		Me.PnMenus.Controls.Add(Me.BtAgregarDerivado)
		Me.PnMenus.Controls.Add(Me.BtEliminar)
		Me.PnMenus.Controls.Add(Me.BtEditar)
		Me.PnMenus.Controls.Add(Me.BtSalir)
		Me.PnMenus.Controls.Add(Me.BtAgregarBase)
		Me.PnMenus.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.PnMenus.Location = New System.Drawing.Point(0, 478)
		Me.PnMenus.Name = "PnMenus"
		Me.PnMenus.Size = New System.Drawing.Size(951, 52)
		Me.PnMenus.TabIndex = 61
		'
		'BtGrabar
		'
		Me.BtGrabar.BackColor = System.Drawing.SystemColors.ButtonFace
		Me.BtGrabar.Cursor = System.Windows.Forms.Cursors.Hand
		Me.BtGrabar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.BtGrabar.Image = CType(resources.GetObject("BtGrabar.Image"), System.Drawing.Image)
		Me.BtGrabar.Location = New System.Drawing.Point(794, 1)
		Me.BtGrabar.Name = "BtGrabar"
		Me.BtGrabar.Size = New System.Drawing.Size(45, 44)
		Me.BtGrabar.TabIndex = 231
		Me.BtGrabar.UseVisualStyleBackColor = False
		'
		'BtAgregarDerivado
		'
		Me.BtAgregarDerivado.BackColor = System.Drawing.SystemColors.ButtonFace
		Me.BtAgregarDerivado.Cursor = System.Windows.Forms.Cursors.Hand
		Me.BtAgregarDerivado.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.BtAgregarDerivado.Image = CType(resources.GetObject("BtAgregarDerivado.Image"), System.Drawing.Image)
		Me.BtAgregarDerivado.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.BtAgregarDerivado.Location = New System.Drawing.Point(457, 1)
		Me.BtAgregarDerivado.Name = "BtAgregarDerivado"
		Me.BtAgregarDerivado.Size = New System.Drawing.Size(101, 44)
		Me.BtAgregarDerivado.TabIndex = 56
		Me.BtAgregarDerivado.Text = "Derivado"
		Me.BtAgregarDerivado.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.BtAgregarDerivado.UseVisualStyleBackColor = False
		'
		'BtEliminar
		'
		Me.BtEliminar.BackColor = System.Drawing.SystemColors.ButtonFace
		Me.BtEliminar.Cursor = System.Windows.Forms.Cursors.Hand
		Me.BtEliminar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.BtEliminar.Image = CType(resources.GetObject("BtEliminar.Image"), System.Drawing.Image)
		Me.BtEliminar.Location = New System.Drawing.Point(846, 1)
		Me.BtEliminar.Name = "BtEliminar"
		Me.BtEliminar.Size = New System.Drawing.Size(45, 44)
		Me.BtEliminar.TabIndex = 54
		Me.BtEliminar.UseVisualStyleBackColor = False
		'
		'BtEditar
		'
		Me.BtEditar.BackColor = System.Drawing.SystemColors.ButtonFace
		Me.BtEditar.Cursor = System.Windows.Forms.Cursors.Hand
		Me.BtEditar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.BtEditar.Image = CType(resources.GetObject("BtEditar.Image"), System.Drawing.Image)
		Me.BtEditar.Location = New System.Drawing.Point(743, 1)
		Me.BtEditar.Name = "BtEditar"
		Me.BtEditar.Size = New System.Drawing.Size(45, 44)
		Me.BtEditar.TabIndex = 52
		Me.BtEditar.UseVisualStyleBackColor = False
		'
		'BtSalir
		'
		Me.BtSalir.BackColor = System.Drawing.SystemColors.ButtonFace
		Me.BtSalir.Cursor = System.Windows.Forms.Cursors.Hand
		Me.BtSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.BtSalir.Image = CType(resources.GetObject("BtSalir.Image"), System.Drawing.Image)
		Me.BtSalir.Location = New System.Drawing.Point(898, 2)
		Me.BtSalir.Name = "BtSalir"
		Me.BtSalir.Size = New System.Drawing.Size(45, 44)
		Me.BtSalir.TabIndex = 55
		Me.BtSalir.UseVisualStyleBackColor = False
		'
		'BtAgregarBase
		'
		Me.BtAgregarBase.BackColor = System.Drawing.SystemColors.ButtonFace
		Me.BtAgregarBase.Cursor = System.Windows.Forms.Cursors.Hand
		Me.BtAgregarBase.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.BtAgregarBase.Image = CType(resources.GetObject("BtAgregarBase.Image"), System.Drawing.Image)
		Me.BtAgregarBase.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.BtAgregarBase.Location = New System.Drawing.Point(341, 1)
		Me.BtAgregarBase.Name = "BtAgregarBase"
		Me.BtAgregarBase.Size = New System.Drawing.Size(101, 44)
		Me.BtAgregarBase.TabIndex = 51
		Me.BtAgregarBase.Text = "Base"
		Me.BtAgregarBase.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.BtAgregarBase.UseVisualStyleBackColor = False
		'
		'Grilla
		'
		Me.Grilla.Location = New System.Drawing.Point(532, -100)
		Me.Grilla.Name = "Grilla"
		Me.Grilla.OcxState = CType(resources.GetObject("Grilla.OcxState"), System.Windows.Forms.AxHost.State)
		Me.Grilla.Size = New System.Drawing.Size(226, 69)
		Me.Grilla.TabIndex = 62
		Me.Grilla.Visible = False
		'
		'cboTipo
		'
		Me.cboTipo.BackColor = System.Drawing.Color.White
		Me.cboTipo.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboTipo.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboTipo.Location = New System.Drawing.Point(550, -100)
		Me.cboTipo.Name = "cboTipo"
		Me.cboTipo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboTipo.Size = New System.Drawing.Size(233, 21)
		Me.cboTipo.TabIndex = 63
		Me.cboTipo.Visible = False
		'
		'AdmIndicadores_Fondo
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.White
		Me.ClientSize = New System.Drawing.Size(951, 530)
		Me.Controls.Add(Me.cboTipo)
		Me.Controls.Add(Me.Grilla)
		Me.Controls.Add(Me.PnMenus)
		Me.Controls.Add(Me.Arbol)
		Me.Controls.Add(Me.fraIndBase)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "AdmIndicadores_Fondo"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "AdmIndicadores_Fondo"
		Me.fraIndBase.ResumeLayout(False)
		Me.fraIndBase.PerformLayout()
		Me.fraIBase.ResumeLayout(False)
		Me._fraUsar_4.ResumeLayout(False)
		Me._fraUsar_4.PerformLayout()
		Me._fraUsar_3.ResumeLayout(False)
		Me._fraUsar_3.PerformLayout()
		Me._fraUsar_0.ResumeLayout(False)
		Me._fraUsar_0.PerformLayout()
		Me._fraUsar_1.ResumeLayout(False)
		Me._fraUsar_1.PerformLayout()
		Me._fraUsar_2.ResumeLayout(False)
		Me._fraUsar_2.PerformLayout()
		Me.PnMenus.ResumeLayout(False)
		CType(Me.Grilla, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
#End Region
End Class
