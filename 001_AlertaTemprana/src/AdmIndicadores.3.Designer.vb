Partial Class AdmIndicadores
	Inherits System.Windows.Forms.Form
#Region "Código generado por el Diseñador de Windows Forms "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart4()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AdmIndicadores))
		Me.LabelPlantillaBase.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LabelPlantillaBase.Location = New System.Drawing.Point(163, 17)
		Me.LabelPlantillaBase.Name = "LabelPlantillaBase"
		Me.LabelPlantillaBase.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelPlantillaBase.Size = New System.Drawing.Size(46, 13)
		Me.LabelPlantillaBase.TabIndex = 87
		Me.LabelPlantillaBase.Text = "Plantilla:"
		Me.Label2.BackColor = System.Drawing.Color.White
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(462, 42)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(51, 15)
		Me.Label2.TabIndex = 80
		Me.Label2.Text = "Orden :"
		Me._lblIBase_1.AutoSize = True
		Me._lblIBase_1.BackColor = System.Drawing.Color.White
		Me._lblIBase_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblIBase_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._lblIBase_1.Location = New System.Drawing.Point(4, 38)
		Me._lblIBase_1.Name = "_lblIBase_1"
		Me._lblIBase_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblIBase_1.Size = New System.Drawing.Size(69, 13)
		Me._lblIBase_1.TabIndex = 78
		Me._lblIBase_1.Text = "Descripción :"
		Me._lblIBase_2.AutoSize = True
		Me._lblIBase_2.BackColor = System.Drawing.Color.White
		Me._lblIBase_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblIBase_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._lblIBase_2.Location = New System.Drawing.Point(4, 63)
		Me._lblIBase_2.Name = "_lblIBase_2"
		Me._lblIBase_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblIBase_2.Size = New System.Drawing.Size(66, 13)
		Me._lblIBase_2.TabIndex = 77
		Me._lblIBase_2.Text = "Comentario :"
		Me._lblIBase_8.AutoSize = True
		Me._lblIBase_8.BackColor = System.Drawing.Color.White
		Me._lblIBase_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblIBase_8.ForeColor = System.Drawing.SystemColors.WindowText
		Me._lblIBase_8.Location = New System.Drawing.Point(4, 16)
		Me._lblIBase_8.Name = "_lblIBase_8"
		Me._lblIBase_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblIBase_8.Size = New System.Drawing.Size(58, 13)
		Me._lblIBase_8.TabIndex = 75
		Me._lblIBase_8.Text = "Código     :"
		Me.Arbol.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Arbol.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Arbol.HideSelection = False
		Me.Arbol.Indent = 0
		Me.Arbol.Location = New System.Drawing.Point(3, 2)
		Me.Arbol.Name = "Arbol"
		Me.Arbol.Size = New System.Drawing.Size(315, 137)
		Me.Arbol.TabIndex = 52
		Me.fraIndDerivado.BackColor = System.Drawing.SystemColors.Window
		Me.fraIndDerivado.Controls.Add(Me.GrillaGenerador)
		Me.fraIndDerivado.Controls.Add(Me.GrillaTotales)
		Me.fraIndDerivado.Controls.Add(Me.BtGrabarDerivado)
		Me.fraIndDerivado.Controls.Add(Me.GraficaID)
		Me.fraIndDerivado.Controls.Add(Me.CmbOrdenDerivado)
		Me.fraIndDerivado.Controls.Add(Me.txtNivelID)
		Me.fraIndDerivado.Controls.Add(Me.fraIBaseID)
		Me.fraIndDerivado.Controls.Add(Me._txtIBaseID_2)
		Me.fraIndDerivado.Controls.Add(Me._txtIBaseID_1)
		Me.fraIndDerivado.Controls.Add(Me._txtIBaseID_0)
		Me.fraIndDerivado.Controls.Add(Me.LabelPlantillaDerivado)
		Me.fraIndDerivado.Controls.Add(Me.Label1)
		Me.fraIndDerivado.Controls.Add(Me._lblIBaseID_7)
		Me.fraIndDerivado.Controls.Add(Me._lblIBaseID_2)
		Me.fraIndDerivado.Controls.Add(Me._lblIBaseID_1)
		Me.fraIndDerivado.Controls.Add(Me._lblIBaseID_0)
		Me.fraIndDerivado.Enabled = False
		Me.fraIndDerivado.ForeColor = System.Drawing.SystemColors.WindowText
		Me.fraIndDerivado.Location = New System.Drawing.Point(320, 2)
		Me.fraIndDerivado.Name = "fraIndDerivado"
		Me.fraIndDerivado.Padding = New System.Windows.Forms.Padding(0)
		Me.fraIndDerivado.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraIndDerivado.Size = New System.Drawing.Size(669, 528)
		Me.fraIndDerivado.TabIndex = 53
		Me.fraIndDerivado.TabStop = False
		Me.fraIndDerivado.Text = "Indicador Derivado"
		Me.fraIndDerivado.Visible = False
		Me.GrillaGenerador.Location = New System.Drawing.Point(10, 358)
		Me.GrillaGenerador.Name = "GrillaGenerador"
		Me.GrillaGenerador.OcxState = CType(resources.GetObject("GrillaGenerador.OcxState"), System.Windows.Forms.AxHost.State)
		Me.GrillaGenerador.Size = New System.Drawing.Size(646, 155)
		Me.GrillaGenerador.TabIndex = 233
		Me.GrillaTotales.Location = New System.Drawing.Point(9, 513)
		Me.GrillaTotales.Name = "GrillaTotales"
		Me.GrillaTotales.OcxState = CType(resources.GetObject("GrillaTotales.OcxState"), System.Windows.Forms.AxHost.State)
		Me.GrillaTotales.Size = New System.Drawing.Size(647, 17)
		Me.GrillaTotales.TabIndex = 232
		Me.BtGrabarDerivado.BackColor = System.Drawing.SystemColors.ButtonFace
		Me.BtGrabarDerivado.Cursor = System.Windows.Forms.Cursors.Hand
		Me.BtGrabarDerivado.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.BtGrabarDerivado.Image = CType(resources.GetObject("BtGrabarDerivado.Image"), System.Drawing.Image)
		Me.BtGrabarDerivado.Location = New System.Drawing.Point(594, 267)
		Me.BtGrabarDerivado.Name = "BtGrabarDerivado"
		Me.BtGrabarDerivado.Size = New System.Drawing.Size(45, 44)
		Me.BtGrabarDerivado.TabIndex = 230
		Me.BtGrabarDerivado.UseVisualStyleBackColor = False
		Me.GraficaID.BackColor = System.Drawing.SystemColors.Window
		Me.GraficaID.Controls.Add(Me._txtRangoID_2)
		Me.GraficaID.Controls.Add(Me._txtRangoID_1)
		Me.GraficaID.Controls.Add(Me._chkRangoID_1)
		Me.GraficaID.Controls.Add(Me._chkRangoID_2)
		Me.GraficaID.Controls.Add(Me._lblIBaseID_8)
		Me.GraficaID.ForeColor = System.Drawing.SystemColors.WindowText
		Me.GraficaID.Location = New System.Drawing.Point(466, 123)
		Me.GraficaID.Name = "GraficaID"
		Me.GraficaID.Padding = New System.Windows.Forms.Padding(0)
		Me.GraficaID.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.GraficaID.Size = New System.Drawing.Size(144, 90)
		Me.GraficaID.TabIndex = 229
		Me.GraficaID.TabStop = False
		Me.GraficaID.Text = "Lineas rangos optimos"
		Me._txtRangoID_2.AcceptsReturn = True
		Me._txtRangoID_2.BackColor = System.Drawing.SystemColors.Window
		Me._txtRangoID_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._txtRangoID_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtRangoID_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtRangoID_2.Location = New System.Drawing.Point(40, 62)
		Me._txtRangoID_2.MaxLength = 15
		Me._txtRangoID_2.Name = "_txtRangoID_2"
		Me._txtRangoID_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtRangoID_2.Size = New System.Drawing.Size(73, 20)
		Me._txtRangoID_2.TabIndex = 234
		Me._txtRangoID_1.AcceptsReturn = True
		Me._txtRangoID_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtRangoID_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._txtRangoID_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtRangoID_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtRangoID_1.Location = New System.Drawing.Point(40, 40)
		Me._txtRangoID_1.MaxLength = 15
		Me._txtRangoID_1.Name = "_txtRangoID_1"
		Me._txtRangoID_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtRangoID_1.Size = New System.Drawing.Size(73, 20)
		Me._txtRangoID_1.TabIndex = 233
		Me._chkRangoID_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
		Me._chkRangoID_1.Checked = True
		Me._chkRangoID_1.CheckState = System.Windows.Forms.CheckState.Checked
		Me._chkRangoID_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkRangoID_1.ForeColor = System.Drawing.Color.Black
		Me._chkRangoID_1.Location = New System.Drawing.Point(4, 40)
		Me._chkRangoID_1.Name = "_chkRangoID_1"
		Me._chkRangoID_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkRangoID_1.Size = New System.Drawing.Size(35, 21)
		Me._chkRangoID_1.TabIndex = 232
		Me._chkRangoID_1.Text = "V"
		Me._chkRangoID_1.UseVisualStyleBackColor = False
		Me._chkRangoID_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
		Me._chkRangoID_2.Checked = True
		Me._chkRangoID_2.CheckState = System.Windows.Forms.CheckState.Checked
		Me._chkRangoID_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkRangoID_2.ForeColor = System.Drawing.Color.Black
		Me._chkRangoID_2.Location = New System.Drawing.Point(4, 62)
		Me._chkRangoID_2.Name = "_chkRangoID_2"
		Me._chkRangoID_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkRangoID_2.Size = New System.Drawing.Size(35, 21)
		Me._chkRangoID_2.TabIndex = 231
		Me._chkRangoID_2.Text = "V"
		Me._chkRangoID_2.UseVisualStyleBackColor = False
		Me._lblIBaseID_8.AutoSize = True
		Me._lblIBaseID_8.BackColor = System.Drawing.SystemColors.Window
		Me._lblIBaseID_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblIBaseID_8.ForeColor = System.Drawing.SystemColors.WindowText
		Me._lblIBaseID_8.Location = New System.Drawing.Point(3, 20)
		Me._lblIBaseID_8.Name = "_lblIBaseID_8"
		Me._lblIBaseID_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblIBaseID_8.Size = New System.Drawing.Size(135, 13)
		Me._lblIBaseID_8.TabIndex = 230
		Me._lblIBaseID_8.Text = "Ingrese Rangos a graficar :"
		Me.CmbOrdenDerivado.BackColor = System.Drawing.SystemColors.Window
		Me.CmbOrdenDerivado.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbOrdenDerivado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CmbOrdenDerivado.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbOrdenDerivado.Location = New System.Drawing.Point(506, 40)
		Me.CmbOrdenDerivado.Name = "CmbOrdenDerivado"
		Me.CmbOrdenDerivado.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbOrdenDerivado.Size = New System.Drawing.Size(57, 21)
		Me.CmbOrdenDerivado.TabIndex = 29
		Me.txtNivelID.AcceptsReturn = True
		Me.txtNivelID.BackColor = System.Drawing.SystemColors.Window
		Me.txtNivelID.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtNivelID.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtNivelID.Location = New System.Drawing.Point(220, 667)
		Me.txtNivelID.MaxLength = 2
		Me.txtNivelID.Name = "txtNivelID"
		Me.txtNivelID.ReadOnly = True
		Me.txtNivelID.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtNivelID.Size = New System.Drawing.Size(36, 20)
		Me.txtNivelID.TabIndex = 43
		Me.fraIBaseID.BackColor = System.Drawing.SystemColors.Window
		Me.fraIBaseID.Controls.Add(Me._fraUsarID_4)
		Me.fraIBaseID.Controls.Add(Me._fraUsarID_2)
		Me.fraIBaseID.Controls.Add(Me._fraUsarID_0)
		Me.fraIBaseID.Controls.Add(Me._chkEstadoUsarID_5)
		Me.fraIBaseID.Controls.Add(Me._chkEstadoUsarID_2)
		Me.fraIBaseID.Controls.Add(Me._chkEstadoUsarID_0)
		Me.fraIBaseID.Controls.Add(Me._fraUsarID_5)
		Me.fraIBaseID.Controls.Add(Me._fraUsarID_3)
		Me.fraIBaseID.Controls.Add(Me._fraUsarID_1)
		Me.fraIBaseID.Controls.Add(Me._chkEstadoUsarID_4)
		Me.fraIBaseID.Controls.Add(Me._chkEstadoUsarID_3)
		Me.fraIBaseID.Controls.Add(Me._chkEstadoUsarID_1)
		Me.fraIBaseID.Controls.Add(Me._lblTitulosID_0)
		Me.fraIBaseID.Controls.Add(Me._lblTitulosID_3)
		Me.fraIBaseID.Controls.Add(Me._lblTitulosID_4)
		Me.fraIBaseID.ForeColor = System.Drawing.SystemColors.WindowText
		Me.fraIBaseID.Location = New System.Drawing.Point(6, 122)
		Me.fraIBaseID.Name = "fraIBaseID"
		Me.fraIBaseID.Padding = New System.Windows.Forms.Padding(0)
		Me.fraIBaseID.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraIBaseID.Size = New System.Drawing.Size(454, 190)
		Me.fraIBaseID.TabIndex = 39
		Me.fraIBaseID.TabStop = False
		Me.fraIBaseID.Text = "Rangos de Clasificación :"
		Me._fraUsarID_4.BackColor = System.Drawing.Color.White
		Me._fraUsarID_4.Controls.Add(Me._txtValor2ID_4)
		Me._fraUsarID_4.Controls.Add(Me._cboOpComparacion2ID_4)
		Me._fraUsarID_4.Controls.Add(Me._cboOpLogico1ID_4)
		Me._fraUsarID_4.Controls.Add(Me._txtValor1ID_4)
		Me._fraUsarID_4.Controls.Add(Me._cboOpComparacion1ID_4)
		Me._fraUsarID_4.Controls.Add(Me._lblCodigoID_8)
		Me._fraUsarID_4.Controls.Add(Me._lblCodigoID_9)
		Me._fraUsarID_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._fraUsarID_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._fraUsarID_4.Location = New System.Drawing.Point(48, 141)
		Me._fraUsarID_4.Name = "_fraUsarID_4"
		Me._fraUsarID_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraUsarID_4.Size = New System.Drawing.Size(405, 21)
		Me._fraUsarID_4.TabIndex = 264
		Me._txtValor2ID_4.AcceptsReturn = True
		Me._txtValor2ID_4.BackColor = System.Drawing.SystemColors.Window
		Me._txtValor2ID_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._txtValor2ID_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtValor2ID_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtValor2ID_4.Location = New System.Drawing.Point(330, 0)
		Me._txtValor2ID_4.MaxLength = 15
		Me._txtValor2ID_4.Name = "_txtValor2ID_4"
		Me._txtValor2ID_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtValor2ID_4.Size = New System.Drawing.Size(65, 20)
		Me._txtValor2ID_4.TabIndex = 269
		Me._cboOpComparacion2ID_4.BackColor = System.Drawing.SystemColors.Window
		Me._cboOpComparacion2ID_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboOpComparacion2ID_4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboOpComparacion2ID_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboOpComparacion2ID_4.Location = New System.Drawing.Point(282, 0)
		Me._cboOpComparacion2ID_4.Name = "_cboOpComparacion2ID_4"
		Me._cboOpComparacion2ID_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboOpComparacion2ID_4.Size = New System.Drawing.Size(47, 21)
		Me._cboOpComparacion2ID_4.TabIndex = 268
		Me._cboOpLogico1ID_4.BackColor = System.Drawing.SystemColors.Window
		Me._cboOpLogico1ID_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboOpLogico1ID_4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboOpLogico1ID_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboOpLogico1ID_4.Location = New System.Drawing.Point(165, 0)
		Me._cboOpLogico1ID_4.Name = "_cboOpLogico1ID_4"
		Me._cboOpLogico1ID_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboOpLogico1ID_4.Size = New System.Drawing.Size(67, 21)
		Me._cboOpLogico1ID_4.TabIndex = 267
		Me._txtValor1ID_4.AcceptsReturn = True
		Me._txtValor1ID_4.BackColor = System.Drawing.SystemColors.Window
		Me._txtValor1ID_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._txtValor1ID_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtValor1ID_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtValor1ID_4.Location = New System.Drawing.Point(98, 0)
		Me._txtValor1ID_4.MaxLength = 15
		Me._txtValor1ID_4.Name = "_txtValor1ID_4"
		Me._txtValor1ID_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtValor1ID_4.Size = New System.Drawing.Size(65, 20)
		Me._txtValor1ID_4.TabIndex = 266
		Me._cboOpComparacion1ID_4.BackColor = System.Drawing.SystemColors.Window
		Me._cboOpComparacion1ID_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboOpComparacion1ID_4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboOpComparacion1ID_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboOpComparacion1ID_4.Location = New System.Drawing.Point(49, 0)
		Me._cboOpComparacion1ID_4.Name = "_cboOpComparacion1ID_4"
		Me._cboOpComparacion1ID_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboOpComparacion1ID_4.Size = New System.Drawing.Size(47, 21)
		Me._cboOpComparacion1ID_4.TabIndex = 265
		Me._lblCodigoID_8.BackColor = System.Drawing.SystemColors.Window
		Me._lblCodigoID_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._lblCodigoID_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCodigoID_8.Font = New System.Drawing.Font("Courier New", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblCodigoID_8.ForeColor = System.Drawing.SystemColors.WindowText
		Me._lblCodigoID_8.Location = New System.Drawing.Point(232, 0)
		Me._lblCodigoID_8.Name = "_lblCodigoID_8"
		Me._lblCodigoID_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCodigoID_8.Size = New System.Drawing.Size(48, 21)
		Me._lblCodigoID_8.TabIndex = 271
		Me._lblCodigoID_8.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblCodigoID_9.BackColor = System.Drawing.SystemColors.Window
		Me._lblCodigoID_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._lblCodigoID_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCodigoID_9.Font = New System.Drawing.Font("Courier New", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblCodigoID_9.ForeColor = System.Drawing.SystemColors.WindowText
		Me._lblCodigoID_9.Location = New System.Drawing.Point(0, 0)
		Me._lblCodigoID_9.Name = "_lblCodigoID_9"
		Me._lblCodigoID_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCodigoID_9.Size = New System.Drawing.Size(48, 21)
		Me._lblCodigoID_9.TabIndex = 270
		Me._lblCodigoID_9.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._fraUsarID_2.BackColor = System.Drawing.Color.White
		Me._fraUsarID_2.Controls.Add(Me._cboOpComparacion1ID_2)
		Me._fraUsarID_2.Controls.Add(Me._txtValor1ID_2)
		Me._fraUsarID_2.Controls.Add(Me._cboOpLogico1ID_2)
		Me._fraUsarID_2.Controls.Add(Me._cboOpComparacion2ID_2)
		Me._fraUsarID_2.Controls.Add(Me._txtValor2ID_2)
		Me._fraUsarID_2.Controls.Add(Me._lblCodigoID_4)
		Me._fraUsarID_2.Controls.Add(Me._lblCodigoID_5)
		Me._fraUsarID_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._fraUsarID_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._fraUsarID_2.Location = New System.Drawing.Point(48, 84)
		Me._fraUsarID_2.Name = "_fraUsarID_2"
		Me._fraUsarID_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraUsarID_2.Size = New System.Drawing.Size(405, 25)
		Me._fraUsarID_2.TabIndex = 256
		Me._cboOpComparacion1ID_2.BackColor = System.Drawing.SystemColors.Window
		Me._cboOpComparacion1ID_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboOpComparacion1ID_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboOpComparacion1ID_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboOpComparacion1ID_2.Location = New System.Drawing.Point(49, 2)
		Me._cboOpComparacion1ID_2.Name = "_cboOpComparacion1ID_2"
		Me._cboOpComparacion1ID_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboOpComparacion1ID_2.Size = New System.Drawing.Size(47, 21)
		Me._cboOpComparacion1ID_2.TabIndex = 261
		Me._txtValor1ID_2.AcceptsReturn = True
		Me._txtValor1ID_2.BackColor = System.Drawing.SystemColors.Window
		Me._txtValor1ID_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._txtValor1ID_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtValor1ID_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtValor1ID_2.Location = New System.Drawing.Point(98, 2)
		Me._txtValor1ID_2.MaxLength = 15
		Me._txtValor1ID_2.Name = "_txtValor1ID_2"
		Me._txtValor1ID_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtValor1ID_2.Size = New System.Drawing.Size(65, 20)
		Me._txtValor1ID_2.TabIndex = 260
		Me._cboOpLogico1ID_2.BackColor = System.Drawing.SystemColors.Window
		Me._cboOpLogico1ID_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboOpLogico1ID_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboOpLogico1ID_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboOpLogico1ID_2.Location = New System.Drawing.Point(165, 2)
		Me._cboOpLogico1ID_2.Name = "_cboOpLogico1ID_2"
		Me._cboOpLogico1ID_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboOpLogico1ID_2.Size = New System.Drawing.Size(67, 21)
		Me._cboOpLogico1ID_2.TabIndex = 259
		Me._cboOpComparacion2ID_2.BackColor = System.Drawing.SystemColors.Window
		Me._cboOpComparacion2ID_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboOpComparacion2ID_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboOpComparacion2ID_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboOpComparacion2ID_2.Location = New System.Drawing.Point(282, 2)
		Me._cboOpComparacion2ID_2.Name = "_cboOpComparacion2ID_2"
		Me._cboOpComparacion2ID_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboOpComparacion2ID_2.Size = New System.Drawing.Size(47, 21)
		Me._cboOpComparacion2ID_2.TabIndex = 258
		Me._txtValor2ID_2.AcceptsReturn = True
		Me._txtValor2ID_2.BackColor = System.Drawing.SystemColors.Window
		Me._txtValor2ID_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._txtValor2ID_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtValor2ID_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtValor2ID_2.Location = New System.Drawing.Point(330, 2)
		Me._txtValor2ID_2.MaxLength = 15
		Me._txtValor2ID_2.Name = "_txtValor2ID_2"
		Me._txtValor2ID_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtValor2ID_2.Size = New System.Drawing.Size(65, 20)
		Me._txtValor2ID_2.TabIndex = 257
		Me._lblCodigoID_4.BackColor = System.Drawing.SystemColors.Window
		Me._lblCodigoID_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._lblCodigoID_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCodigoID_4.Font = New System.Drawing.Font("Courier New", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblCodigoID_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._lblCodigoID_4.Location = New System.Drawing.Point(0, 2)
		Me._lblCodigoID_4.Name = "_lblCodigoID_4"
		Me._lblCodigoID_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCodigoID_4.Size = New System.Drawing.Size(48, 21)
		Me._lblCodigoID_4.TabIndex = 263
		Me._lblCodigoID_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblCodigoID_5.BackColor = System.Drawing.SystemColors.Window
		Me._lblCodigoID_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._lblCodigoID_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCodigoID_5.Font = New System.Drawing.Font("Courier New", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblCodigoID_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me._lblCodigoID_5.Location = New System.Drawing.Point(232, 2)
		Me._lblCodigoID_5.Name = "_lblCodigoID_5"
		Me._lblCodigoID_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCodigoID_5.Size = New System.Drawing.Size(48, 21)
		Me._lblCodigoID_5.TabIndex = 262
		Me._lblCodigoID_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._fraUsarID_0.BackColor = System.Drawing.Color.White
		Me._fraUsarID_0.Controls.Add(Me._txtValor1ID_0)
		Me._fraUsarID_0.Controls.Add(Me._txtValor2ID_0)
		Me._fraUsarID_0.Controls.Add(Me._cboOpComparacion1ID_0)
		Me._fraUsarID_0.Controls.Add(Me._cboOpLogico1ID_0)
		Me._fraUsarID_0.Controls.Add(Me._cboOpComparacion2ID_0)
		Me._fraUsarID_0.Controls.Add(Me._lblCodigoID_0)
		Me._fraUsarID_0.Controls.Add(Me._lblCodigoID_1)
		Me._fraUsarID_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._fraUsarID_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._fraUsarID_0.Location = New System.Drawing.Point(48, 36)
		Me._fraUsarID_0.Name = "_fraUsarID_0"
		Me._fraUsarID_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraUsarID_0.Size = New System.Drawing.Size(405, 23)
		Me._fraUsarID_0.TabIndex = 248
		Me._txtValor1ID_0.AcceptsReturn = True
		Me._txtValor1ID_0.BackColor = System.Drawing.SystemColors.Window
		Me._txtValor1ID_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._txtValor1ID_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtValor1ID_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtValor1ID_0.Location = New System.Drawing.Point(98, 1)
		Me._txtValor1ID_0.MaxLength = 15
		Me._txtValor1ID_0.Name = "_txtValor1ID_0"
		Me._txtValor1ID_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtValor1ID_0.Size = New System.Drawing.Size(65, 20)
		Me._txtValor1ID_0.TabIndex = 253
		Me._txtValor2ID_0.AcceptsReturn = True
		Me._txtValor2ID_0.BackColor = System.Drawing.SystemColors.Window
		Me._txtValor2ID_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._txtValor2ID_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtValor2ID_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtValor2ID_0.Location = New System.Drawing.Point(331, 1)
		Me._txtValor2ID_0.MaxLength = 15
		Me._txtValor2ID_0.Name = "_txtValor2ID_0"
		Me._txtValor2ID_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtValor2ID_0.Size = New System.Drawing.Size(65, 20)
		Me._txtValor2ID_0.TabIndex = 252
		Me._cboOpComparacion1ID_0.BackColor = System.Drawing.SystemColors.Window
		Me._cboOpComparacion1ID_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboOpComparacion1ID_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboOpComparacion1ID_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboOpComparacion1ID_0.Location = New System.Drawing.Point(49, 1)
		Me._cboOpComparacion1ID_0.Name = "_cboOpComparacion1ID_0"
		Me._cboOpComparacion1ID_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboOpComparacion1ID_0.Size = New System.Drawing.Size(47, 21)
		Me._cboOpComparacion1ID_0.TabIndex = 251
		Me._cboOpLogico1ID_0.BackColor = System.Drawing.SystemColors.Window
		Me._cboOpLogico1ID_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboOpLogico1ID_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboOpLogico1ID_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboOpLogico1ID_0.Location = New System.Drawing.Point(165, 1)
		Me._cboOpLogico1ID_0.Name = "_cboOpLogico1ID_0"
		Me._cboOpLogico1ID_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboOpLogico1ID_0.Size = New System.Drawing.Size(67, 21)
		Me._cboOpLogico1ID_0.TabIndex = 250
		Me._cboOpComparacion2ID_0.BackColor = System.Drawing.SystemColors.Window
		Me._cboOpComparacion2ID_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboOpComparacion2ID_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboOpComparacion2ID_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboOpComparacion2ID_0.Location = New System.Drawing.Point(282, 1)
		Me._cboOpComparacion2ID_0.Name = "_cboOpComparacion2ID_0"
		Me._cboOpComparacion2ID_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboOpComparacion2ID_0.Size = New System.Drawing.Size(47, 21)
		Me._cboOpComparacion2ID_0.TabIndex = 249
		Me._lblCodigoID_0.BackColor = System.Drawing.SystemColors.Window
		Me._lblCodigoID_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._lblCodigoID_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCodigoID_0.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblCodigoID_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._lblCodigoID_0.Location = New System.Drawing.Point(0, 0)
		Me._lblCodigoID_0.Name = "_lblCodigoID_0"
		Me._lblCodigoID_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCodigoID_0.Size = New System.Drawing.Size(48, 21)
		Me._lblCodigoID_0.TabIndex = 255
		Me._lblCodigoID_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblCodigoID_1.BackColor = System.Drawing.SystemColors.Window
		Me._lblCodigoID_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._lblCodigoID_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCodigoID_1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblCodigoID_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._lblCodigoID_1.Location = New System.Drawing.Point(232, 1)
		Me._lblCodigoID_1.Name = "_lblCodigoID_1"
		Me._lblCodigoID_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCodigoID_1.Size = New System.Drawing.Size(48, 21)
		Me._lblCodigoID_1.TabIndex = 254
		Me._lblCodigoID_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._chkEstadoUsarID_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
		Me._chkEstadoUsarID_5.Checked = True
		Me._chkEstadoUsarID_5.CheckState = System.Windows.Forms.CheckState.Checked
		Me._chkEstadoUsarID_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkEstadoUsarID_5.ForeColor = System.Drawing.Color.Black
		Me._chkEstadoUsarID_5.Location = New System.Drawing.Point(4, 167)
		Me._chkEstadoUsarID_5.Name = "_chkEstadoUsarID_5"
		Me._chkEstadoUsarID_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkEstadoUsarID_5.Size = New System.Drawing.Size(42, 20)
		Me._chkEstadoUsarID_5.TabIndex = 247
		Me._chkEstadoUsarID_5.Text = "V+"
		Me._chkEstadoUsarID_5.UseVisualStyleBackColor = False
		Me._chkEstadoUsarID_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
		Me._chkEstadoUsarID_2.Checked = True
		Me._chkEstadoUsarID_2.CheckState = System.Windows.Forms.CheckState.Checked
		Me._chkEstadoUsarID_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkEstadoUsarID_2.ForeColor = System.Drawing.Color.Black
		Me._chkEstadoUsarID_2.Location = New System.Drawing.Point(4, 87)
		Me._chkEstadoUsarID_2.Name = "_chkEstadoUsarID_2"
		Me._chkEstadoUsarID_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkEstadoUsarID_2.Size = New System.Drawing.Size(42, 20)
		Me._chkEstadoUsarID_2.TabIndex = 246
		Me._chkEstadoUsarID_2.Text = "A-"
		Me._chkEstadoUsarID_2.UseVisualStyleBackColor = False
		Me._chkEstadoUsarID_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me._chkEstadoUsarID_0.Checked = True
		Me._chkEstadoUsarID_0.CheckState = System.Windows.Forms.CheckState.Checked
		Me._chkEstadoUsarID_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkEstadoUsarID_0.ForeColor = System.Drawing.Color.Black
		Me._chkEstadoUsarID_0.Location = New System.Drawing.Point(4, 37)
		Me._chkEstadoUsarID_0.Name = "_chkEstadoUsarID_0"
		Me._chkEstadoUsarID_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkEstadoUsarID_0.Size = New System.Drawing.Size(42, 20)
		Me._chkEstadoUsarID_0.TabIndex = 245
		Me._chkEstadoUsarID_0.Text = "R-"
		Me._chkEstadoUsarID_0.UseVisualStyleBackColor = False
		Me._fraUsarID_5.BackColor = System.Drawing.Color.White
		Me._fraUsarID_5.Controls.Add(Me._txtValor2ID_5)
		Me._fraUsarID_5.Controls.Add(Me._cboOpComparacion2ID_5)
		Me._fraUsarID_5.Controls.Add(Me._cboOpLogico1ID_5)
		Me._fraUsarID_5.Controls.Add(Me._txtValor1ID_5)
		Me._fraUsarID_5.Controls.Add(Me._cboOpComparacion1ID_5)
		Me._fraUsarID_5.Controls.Add(Me._lblCodigoID_10)
		Me._fraUsarID_5.Controls.Add(Me._lblCodigoID_11)
		Me._fraUsarID_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._fraUsarID_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me._fraUsarID_5.Location = New System.Drawing.Point(46, 166)
		Me._fraUsarID_5.Name = "_fraUsarID_5"
		Me._fraUsarID_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraUsarID_5.Size = New System.Drawing.Size(405, 21)
		Me._fraUsarID_5.TabIndex = 206
		Me._txtValor2ID_5.AcceptsReturn = True
		Me._txtValor2ID_5.BackColor = System.Drawing.SystemColors.Window
		Me._txtValor2ID_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._txtValor2ID_5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtValor2ID_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtValor2ID_5.Location = New System.Drawing.Point(332, 0)
		Me._txtValor2ID_5.MaxLength = 15
		Me._txtValor2ID_5.Name = "_txtValor2ID_5"
		Me._txtValor2ID_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtValor2ID_5.Size = New System.Drawing.Size(65, 20)
		Me._txtValor2ID_5.TabIndex = 225
		Me._cboOpComparacion2ID_5.BackColor = System.Drawing.SystemColors.Window
		Me._cboOpComparacion2ID_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboOpComparacion2ID_5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboOpComparacion2ID_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboOpComparacion2ID_5.Location = New System.Drawing.Point(284, 0)
		Me._cboOpComparacion2ID_5.Name = "_cboOpComparacion2ID_5"
		Me._cboOpComparacion2ID_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboOpComparacion2ID_5.Size = New System.Drawing.Size(47, 21)
		Me._cboOpComparacion2ID_5.TabIndex = 224
		Me._cboOpLogico1ID_5.BackColor = System.Drawing.SystemColors.Window
		Me._cboOpLogico1ID_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboOpLogico1ID_5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboOpLogico1ID_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboOpLogico1ID_5.Location = New System.Drawing.Point(167, 0)
		Me._cboOpLogico1ID_5.Name = "_cboOpLogico1ID_5"
		Me._cboOpLogico1ID_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboOpLogico1ID_5.Size = New System.Drawing.Size(67, 21)
		Me._cboOpLogico1ID_5.TabIndex = 223
		Me._txtValor1ID_5.AcceptsReturn = True
		Me._txtValor1ID_5.BackColor = System.Drawing.SystemColors.Window
		Me._txtValor1ID_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._txtValor1ID_5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtValor1ID_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtValor1ID_5.Location = New System.Drawing.Point(100, 0)
		Me._txtValor1ID_5.MaxLength = 15
		Me._txtValor1ID_5.Name = "_txtValor1ID_5"
		Me._txtValor1ID_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtValor1ID_5.Size = New System.Drawing.Size(65, 20)
		Me._txtValor1ID_5.TabIndex = 222
		Me._cboOpComparacion1ID_5.BackColor = System.Drawing.SystemColors.Window
		Me._cboOpComparacion1ID_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboOpComparacion1ID_5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboOpComparacion1ID_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboOpComparacion1ID_5.Location = New System.Drawing.Point(51, 0)
		Me._cboOpComparacion1ID_5.Name = "_cboOpComparacion1ID_5"
		Me._cboOpComparacion1ID_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboOpComparacion1ID_5.Size = New System.Drawing.Size(47, 21)
		Me._cboOpComparacion1ID_5.TabIndex = 221
		Me._lblCodigoID_10.BackColor = System.Drawing.SystemColors.Window
		Me._lblCodigoID_10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._lblCodigoID_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCodigoID_10.Font = New System.Drawing.Font("Courier New", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblCodigoID_10.ForeColor = System.Drawing.SystemColors.WindowText
		Me._lblCodigoID_10.Location = New System.Drawing.Point(234, 0)
		Me._lblCodigoID_10.Name = "_lblCodigoID_10"
		Me._lblCodigoID_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCodigoID_10.Size = New System.Drawing.Size(48, 21)
		Me._lblCodigoID_10.TabIndex = 227
		Me._lblCodigoID_10.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblCodigoID_11.BackColor = System.Drawing.SystemColors.Window
		Me._lblCodigoID_11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._lblCodigoID_11.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCodigoID_11.Font = New System.Drawing.Font("Courier New", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblCodigoID_11.ForeColor = System.Drawing.SystemColors.WindowText
		Me._lblCodigoID_11.Location = New System.Drawing.Point(2, 0)
		Me._lblCodigoID_11.Name = "_lblCodigoID_11"
		Me._lblCodigoID_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCodigoID_11.Size = New System.Drawing.Size(48, 21)
		Me._lblCodigoID_11.TabIndex = 226
		Me._lblCodigoID_11.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._fraUsarID_3.BackColor = System.Drawing.Color.White
		Me._fraUsarID_3.Controls.Add(Me._txtValor2ID_3)
		Me._fraUsarID_3.Controls.Add(Me._cboOpComparacion2ID_3)
		Me._fraUsarID_3.Controls.Add(Me._cboOpLogico1ID_3)
		Me._fraUsarID_3.Controls.Add(Me._txtValor1ID_3)
		Me._fraUsarID_3.Controls.Add(Me._cboOpComparacion1ID_3)
		Me._fraUsarID_3.Controls.Add(Me._lblCodigoID_6)
		Me._fraUsarID_3.Controls.Add(Me._lblCodigoID_7)
		Me._fraUsarID_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._fraUsarID_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._fraUsarID_3.Location = New System.Drawing.Point(46, 112)
		Me._fraUsarID_3.Name = "_fraUsarID_3"
		Me._fraUsarID_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraUsarID_3.Size = New System.Drawing.Size(405, 25)
		Me._fraUsarID_3.TabIndex = 205
		Me._txtValor2ID_3.AcceptsReturn = True
		Me._txtValor2ID_3.BackColor = System.Drawing.SystemColors.Window
		Me._txtValor2ID_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._txtValor2ID_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtValor2ID_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtValor2ID_3.Location = New System.Drawing.Point(332, 2)
		Me._txtValor2ID_3.MaxLength = 15
		Me._txtValor2ID_3.Name = "_txtValor2ID_3"
		Me._txtValor2ID_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtValor2ID_3.Size = New System.Drawing.Size(65, 20)
		Me._txtValor2ID_3.TabIndex = 218
		Me._cboOpComparacion2ID_3.BackColor = System.Drawing.SystemColors.Window
		Me._cboOpComparacion2ID_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboOpComparacion2ID_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboOpComparacion2ID_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboOpComparacion2ID_3.Location = New System.Drawing.Point(284, 2)
		Me._cboOpComparacion2ID_3.Name = "_cboOpComparacion2ID_3"
		Me._cboOpComparacion2ID_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboOpComparacion2ID_3.Size = New System.Drawing.Size(47, 21)
		Me._cboOpComparacion2ID_3.TabIndex = 217
		Me._cboOpLogico1ID_3.BackColor = System.Drawing.SystemColors.Window
		Me._cboOpLogico1ID_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboOpLogico1ID_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboOpLogico1ID_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboOpLogico1ID_3.Location = New System.Drawing.Point(167, 2)
		Me._cboOpLogico1ID_3.Name = "_cboOpLogico1ID_3"
		Me._cboOpLogico1ID_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboOpLogico1ID_3.Size = New System.Drawing.Size(67, 21)
		Me._cboOpLogico1ID_3.TabIndex = 216
		Me._txtValor1ID_3.AcceptsReturn = True
		Me._txtValor1ID_3.BackColor = System.Drawing.SystemColors.Window
		Me._txtValor1ID_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._txtValor1ID_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtValor1ID_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtValor1ID_3.Location = New System.Drawing.Point(100, 2)
		Me._txtValor1ID_3.MaxLength = 15
		Me._txtValor1ID_3.Name = "_txtValor1ID_3"
		Me._txtValor1ID_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtValor1ID_3.Size = New System.Drawing.Size(65, 20)
		Me._txtValor1ID_3.TabIndex = 215
		Me._cboOpComparacion1ID_3.BackColor = System.Drawing.SystemColors.Window
		Me._cboOpComparacion1ID_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboOpComparacion1ID_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboOpComparacion1ID_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboOpComparacion1ID_3.Location = New System.Drawing.Point(51, 2)
		Me._cboOpComparacion1ID_3.Name = "_cboOpComparacion1ID_3"
		Me._cboOpComparacion1ID_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboOpComparacion1ID_3.Size = New System.Drawing.Size(47, 21)
		Me._cboOpComparacion1ID_3.TabIndex = 214
		Me._lblCodigoID_6.BackColor = System.Drawing.SystemColors.Window
		Me._lblCodigoID_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._lblCodigoID_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCodigoID_6.Font = New System.Drawing.Font("Courier New", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblCodigoID_6.ForeColor = System.Drawing.SystemColors.WindowText
		Me._lblCodigoID_6.Location = New System.Drawing.Point(234, 2)
		Me._lblCodigoID_6.Name = "_lblCodigoID_6"
		Me._lblCodigoID_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCodigoID_6.Size = New System.Drawing.Size(48, 21)
		Me._lblCodigoID_6.TabIndex = 220
		Me._lblCodigoID_6.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblCodigoID_7.BackColor = System.Drawing.SystemColors.Window
		Me._lblCodigoID_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._lblCodigoID_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCodigoID_7.Font = New System.Drawing.Font("Courier New", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblCodigoID_7.ForeColor = System.Drawing.SystemColors.WindowText
		Me._lblCodigoID_7.Location = New System.Drawing.Point(2, 2)
		Me._lblCodigoID_7.Name = "_lblCodigoID_7"
		Me._lblCodigoID_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCodigoID_7.Size = New System.Drawing.Size(48, 21)
		Me._lblCodigoID_7.TabIndex = 219
		Me._lblCodigoID_7.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._fraUsarID_1.BackColor = System.Drawing.Color.White
		Me._fraUsarID_1.Controls.Add(Me._cboOpComparacion1ID_1)
		Me._fraUsarID_1.Controls.Add(Me._txtValor1ID_1)
		Me._fraUsarID_1.Controls.Add(Me._cboOpLogico1ID_1)
		Me._fraUsarID_1.Controls.Add(Me._cboOpComparacion2ID_1)
		Me._fraUsarID_1.Controls.Add(Me._txtValor2ID_1)
		Me._fraUsarID_1.Controls.Add(Me._lblCodigoID_2)
		Me._fraUsarID_1.Controls.Add(Me._lblCodigoID_3)
		Me._fraUsarID_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._fraUsarID_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._fraUsarID_1.Location = New System.Drawing.Point(46, 61)
		Me._fraUsarID_1.Name = "_fraUsarID_1"
		Me._fraUsarID_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraUsarID_1.Size = New System.Drawing.Size(405, 21)
		Me._fraUsarID_1.TabIndex = 204
		Me._cboOpComparacion1ID_1.BackColor = System.Drawing.SystemColors.Window
		Me._cboOpComparacion1ID_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboOpComparacion1ID_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboOpComparacion1ID_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboOpComparacion1ID_1.Location = New System.Drawing.Point(51, 0)
		Me._cboOpComparacion1ID_1.Name = "_cboOpComparacion1ID_1"
		Me._cboOpComparacion1ID_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboOpComparacion1ID_1.Size = New System.Drawing.Size(47, 21)
		Me._cboOpComparacion1ID_1.TabIndex = 211
	End Sub
#End Region 
End Class
