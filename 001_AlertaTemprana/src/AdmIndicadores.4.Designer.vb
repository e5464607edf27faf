Partial Class AdmIndicadores
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AdmIndicadores))
        Me._txtValor1ID_1.AcceptsReturn = True
        Me._txtValor1ID_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtValor1ID_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtValor1ID_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtValor1ID_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtValor1ID_1.Location = New System.Drawing.Point(100, 0)
        Me._txtValor1ID_1.MaxLength = 15
        Me._txtValor1ID_1.Name = "_txtValor1ID_1"
        Me._txtValor1ID_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtValor1ID_1.Size = New System.Drawing.Size(65, 20)
        Me._txtValor1ID_1.TabIndex = 210
        Me._cboOpLogico1ID_1.BackColor = System.Drawing.SystemColors.Window
        Me._cboOpLogico1ID_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboOpLogico1ID_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboOpLogico1ID_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboOpLogico1ID_1.Location = New System.Drawing.Point(167, 0)
        Me._cboOpLogico1ID_1.Name = "_cboOpLogico1ID_1"
        Me._cboOpLogico1ID_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboOpLogico1ID_1.Size = New System.Drawing.Size(67, 21)
        Me._cboOpLogico1ID_1.TabIndex = 209
        Me._cboOpComparacion2ID_1.BackColor = System.Drawing.SystemColors.Window
        Me._cboOpComparacion2ID_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboOpComparacion2ID_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboOpComparacion2ID_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboOpComparacion2ID_1.Location = New System.Drawing.Point(284, 0)
        Me._cboOpComparacion2ID_1.Name = "_cboOpComparacion2ID_1"
        Me._cboOpComparacion2ID_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboOpComparacion2ID_1.Size = New System.Drawing.Size(47, 21)
        Me._cboOpComparacion2ID_1.TabIndex = 208
        Me._txtValor2ID_1.AcceptsReturn = True
        Me._txtValor2ID_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtValor2ID_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtValor2ID_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtValor2ID_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtValor2ID_1.Location = New System.Drawing.Point(333, 0)
        Me._txtValor2ID_1.MaxLength = 15
        Me._txtValor2ID_1.Name = "_txtValor2ID_1"
        Me._txtValor2ID_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtValor2ID_1.Size = New System.Drawing.Size(65, 20)
        Me._txtValor2ID_1.TabIndex = 207
        Me._lblCodigoID_2.BackColor = System.Drawing.SystemColors.Window
        Me._lblCodigoID_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblCodigoID_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblCodigoID_2.Font = New System.Drawing.Font("Courier New", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCodigoID_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lblCodigoID_2.Location = New System.Drawing.Point(2, 0)
        Me._lblCodigoID_2.Name = "_lblCodigoID_2"
        Me._lblCodigoID_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblCodigoID_2.Size = New System.Drawing.Size(48, 21)
        Me._lblCodigoID_2.TabIndex = 213
        Me._lblCodigoID_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblCodigoID_3.BackColor = System.Drawing.SystemColors.Window
        Me._lblCodigoID_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblCodigoID_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblCodigoID_3.Font = New System.Drawing.Font("Courier New", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCodigoID_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lblCodigoID_3.Location = New System.Drawing.Point(234, 0)
        Me._lblCodigoID_3.Name = "_lblCodigoID_3"
        Me._lblCodigoID_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblCodigoID_3.Size = New System.Drawing.Size(48, 21)
        Me._lblCodigoID_3.TabIndex = 212
        Me._lblCodigoID_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._chkEstadoUsarID_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._chkEstadoUsarID_4.Checked = True
        Me._chkEstadoUsarID_4.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkEstadoUsarID_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkEstadoUsarID_4.ForeColor = System.Drawing.Color.Black
        Me._chkEstadoUsarID_4.Location = New System.Drawing.Point(4, 141)
        Me._chkEstadoUsarID_4.Name = "_chkEstadoUsarID_4"
        Me._chkEstadoUsarID_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkEstadoUsarID_4.Size = New System.Drawing.Size(42, 20)
        Me._chkEstadoUsarID_4.TabIndex = 202
        Me._chkEstadoUsarID_4.Text = "V-"
        Me._chkEstadoUsarID_4.UseVisualStyleBackColor = False
        Me._chkEstadoUsarID_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._chkEstadoUsarID_3.Checked = True
        Me._chkEstadoUsarID_3.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkEstadoUsarID_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkEstadoUsarID_3.ForeColor = System.Drawing.Color.Black
        Me._chkEstadoUsarID_3.Location = New System.Drawing.Point(4, 114)
        Me._chkEstadoUsarID_3.Name = "_chkEstadoUsarID_3"
        Me._chkEstadoUsarID_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkEstadoUsarID_3.Size = New System.Drawing.Size(42, 20)
        Me._chkEstadoUsarID_3.TabIndex = 201
        Me._chkEstadoUsarID_3.Text = "A+"
        Me._chkEstadoUsarID_3.UseVisualStyleBackColor = False
        Me._chkEstadoUsarID_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._chkEstadoUsarID_1.Checked = True
        Me._chkEstadoUsarID_1.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkEstadoUsarID_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkEstadoUsarID_1.ForeColor = System.Drawing.Color.Black
        Me._chkEstadoUsarID_1.Location = New System.Drawing.Point(4, 62)
        Me._chkEstadoUsarID_1.Name = "_chkEstadoUsarID_1"
        Me._chkEstadoUsarID_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkEstadoUsarID_1.Size = New System.Drawing.Size(42, 20)
        Me._chkEstadoUsarID_1.TabIndex = 200
        Me._chkEstadoUsarID_1.Text = "R+"
        Me._chkEstadoUsarID_1.UseVisualStyleBackColor = False
        Me._lblTitulosID_0.BackColor = System.Drawing.SystemColors.Window
        Me._lblTitulosID_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblTitulosID_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTitulosID_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lblTitulosID_0.Location = New System.Drawing.Point(4, 18)
        Me._lblTitulosID_0.Name = "_lblTitulosID_0"
        Me._lblTitulosID_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTitulosID_0.Size = New System.Drawing.Size(42, 17)
        Me._lblTitulosID_0.TabIndex = 42
        Me._lblTitulosID_0.Text = "Estado"
        Me._lblTitulosID_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblTitulosID_3.BackColor = System.Drawing.SystemColors.Window
        Me._lblTitulosID_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblTitulosID_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTitulosID_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lblTitulosID_3.Location = New System.Drawing.Point(48, 18)
        Me._lblTitulosID_3.Name = "_lblTitulosID_3"
        Me._lblTitulosID_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTitulosID_3.Size = New System.Drawing.Size(163, 17)
        Me._lblTitulosID_3.TabIndex = 41
        Me._lblTitulosID_3.Text = "Condición primaria"
        Me._lblTitulosID_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblTitulosID_4.BackColor = System.Drawing.SystemColors.Window
        Me._lblTitulosID_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblTitulosID_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTitulosID_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lblTitulosID_4.Location = New System.Drawing.Point(280, 18)
        Me._lblTitulosID_4.Name = "_lblTitulosID_4"
        Me._lblTitulosID_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTitulosID_4.Size = New System.Drawing.Size(163, 17)
        Me._lblTitulosID_4.TabIndex = 40
        Me._lblTitulosID_4.Text = "Condición secundaria"
        Me._lblTitulosID_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._txtIBaseID_2.AcceptsReturn = True
        Me._txtIBaseID_2.BackColor = System.Drawing.Color.White
        Me._txtIBaseID_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtIBaseID_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtIBaseID_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtIBaseID_2.Location = New System.Drawing.Point(76, 66)
        Me._txtIBaseID_2.MaxLength = 0
        Me._txtIBaseID_2.Multiline = True
        Me._txtIBaseID_2.Name = "_txtIBaseID_2"
        Me._txtIBaseID_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtIBaseID_2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._txtIBaseID_2.Size = New System.Drawing.Size(490, 53)
        Me._txtIBaseID_2.TabIndex = 28
        Me._txtIBaseID_1.AcceptsReturn = True
        Me._txtIBaseID_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtIBaseID_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtIBaseID_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtIBaseID_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtIBaseID_1.Location = New System.Drawing.Point(76, 41)
        Me._txtIBaseID_1.MaxLength = 255
        Me._txtIBaseID_1.Name = "_txtIBaseID_1"
        Me._txtIBaseID_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtIBaseID_1.Size = New System.Drawing.Size(311, 20)
        Me._txtIBaseID_1.TabIndex = 27
        Me._txtIBaseID_0.AcceptsReturn = True
        Me._txtIBaseID_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtIBaseID_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtIBaseID_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtIBaseID_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtIBaseID_0.Location = New System.Drawing.Point(76, 17)
        Me._txtIBaseID_0.MaxLength = 10
        Me._txtIBaseID_0.Name = "_txtIBaseID_0"
        Me._txtIBaseID_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtIBaseID_0.Size = New System.Drawing.Size(90, 20)
        Me._txtIBaseID_0.TabIndex = 26
        Me.LabelPlantillaDerivado.AutoSize = True
        Me.LabelPlantillaDerivado.BackColor = System.Drawing.Color.White
        Me.LabelPlantillaDerivado.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelPlantillaDerivado.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelPlantillaDerivado.Location = New System.Drawing.Point(171, 19)
        Me.LabelPlantillaDerivado.Name = "LabelPlantillaDerivado"
        Me.LabelPlantillaDerivado.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelPlantillaDerivado.Size = New System.Drawing.Size(46, 13)
        Me.LabelPlantillaDerivado.TabIndex = 88
        Me.LabelPlantillaDerivado.Text = "Plantilla:"
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(454, 43)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(42, 13)
        Me.Label1.TabIndex = 79
        Me.Label1.Text = "Orden :"
        Me._lblIBaseID_7.AutoSize = True
        Me._lblIBaseID_7.BackColor = System.Drawing.SystemColors.Window
        Me._lblIBaseID_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblIBaseID_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lblIBaseID_7.Location = New System.Drawing.Point(8, 315)
        Me._lblIBaseID_7.Name = "_lblIBaseID_7"
        Me._lblIBaseID_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblIBaseID_7.Size = New System.Drawing.Size(141, 13)
        Me._lblIBaseID_7.TabIndex = 47
        Me._lblIBaseID_7.Text = "Indicadores Seleccionados :"
        Me._lblIBaseID_2.AutoSize = True
        Me._lblIBaseID_2.BackColor = System.Drawing.SystemColors.Window
        Me._lblIBaseID_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblIBaseID_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lblIBaseID_2.Location = New System.Drawing.Point(4, 69)
        Me._lblIBaseID_2.Name = "_lblIBaseID_2"
        Me._lblIBaseID_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblIBaseID_2.Size = New System.Drawing.Size(66, 13)
        Me._lblIBaseID_2.TabIndex = 46
        Me._lblIBaseID_2.Text = "Comentario :"
        Me._lblIBaseID_1.AutoSize = True
        Me._lblIBaseID_1.BackColor = System.Drawing.SystemColors.Window
        Me._lblIBaseID_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblIBaseID_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lblIBaseID_1.Location = New System.Drawing.Point(4, 44)
        Me._lblIBaseID_1.Name = "_lblIBaseID_1"
        Me._lblIBaseID_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblIBaseID_1.Size = New System.Drawing.Size(69, 13)
        Me._lblIBaseID_1.TabIndex = 45
        Me._lblIBaseID_1.Text = "Descripción :"
        Me._lblIBaseID_0.BackColor = System.Drawing.SystemColors.Window
        Me._lblIBaseID_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblIBaseID_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lblIBaseID_0.Location = New System.Drawing.Point(4, 20)
        Me._lblIBaseID_0.Name = "_lblIBaseID_0"
        Me._lblIBaseID_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblIBaseID_0.Size = New System.Drawing.Size(51, 16)
        Me._lblIBaseID_0.TabIndex = 44
        Me._lblIBaseID_0.Text = "Código :"
        Me.PnMenus.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.PnMenus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PnMenus.Controls.Add(Me.BtAgregarDerivado)
        Me.PnMenus.Controls.Add(Me.BtEliminar)
        Me.PnMenus.Controls.Add(Me.BtEditar)
        Me.PnMenus.Controls.Add(Me.BtSalir)
        Me.PnMenus.Controls.Add(Me.BtAgregarBase)
        Me.PnMenus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PnMenus.Location = New System.Drawing.Point(0, 531)
        Me.PnMenus.Name = "PnMenus"
        Me.PnMenus.Size = New System.Drawing.Size(995, 47)
        Me.PnMenus.TabIndex = 60
        Me.BtAgregarDerivado.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtAgregarDerivado.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtAgregarDerivado.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtAgregarDerivado.Image = CType(resources.GetObject("BtAgregarDerivado.Image"), System.Drawing.Image)
        Me.BtAgregarDerivado.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtAgregarDerivado.Location = New System.Drawing.Point(457, 1)
        Me.BtAgregarDerivado.Name = "BtAgregarDerivado"
        Me.BtAgregarDerivado.Size = New System.Drawing.Size(101, 40)
        Me.BtAgregarDerivado.TabIndex = 56
        Me.BtAgregarDerivado.Text = "Derivado"
        Me.BtAgregarDerivado.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtAgregarDerivado.UseVisualStyleBackColor = False
        Me.BtEliminar.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtEliminar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtEliminar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtEliminar.Image = CType(resources.GetObject("BtEliminar.Image"), System.Drawing.Image)
        Me.BtEliminar.Location = New System.Drawing.Point(847, 1)
        Me.BtEliminar.Name = "BtEliminar"
        Me.BtEliminar.Size = New System.Drawing.Size(40, 40)
        Me.BtEliminar.TabIndex = 54
        Me.BtEliminar.UseVisualStyleBackColor = False
        Me.BtEditar.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtEditar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtEditar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtEditar.Image = CType(resources.GetObject("BtEditar.Image"), System.Drawing.Image)
        Me.BtEditar.Location = New System.Drawing.Point(739, 1)
        Me.BtEditar.Name = "BtEditar"
        Me.BtEditar.Size = New System.Drawing.Size(40, 40)
        Me.BtEditar.TabIndex = 52
        Me.BtEditar.UseVisualStyleBackColor = False
        Me.BtSalir.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtSalir.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtSalir.Image = CType(resources.GetObject("BtSalir.Image"), System.Drawing.Image)
        Me.BtSalir.Location = New System.Drawing.Point(931, 2)
        Me.BtSalir.Name = "BtSalir"
        Me.BtSalir.Size = New System.Drawing.Size(40, 40)
        Me.BtSalir.TabIndex = 55
        Me.BtSalir.UseVisualStyleBackColor = False
        Me.BtAgregarBase.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtAgregarBase.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtAgregarBase.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtAgregarBase.Image = CType(resources.GetObject("BtAgregarBase.Image"), System.Drawing.Image)
        Me.BtAgregarBase.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtAgregarBase.Location = New System.Drawing.Point(341, 1)
        Me.BtAgregarBase.Name = "BtAgregarBase"
        Me.BtAgregarBase.Size = New System.Drawing.Size(101, 40)
        Me.BtAgregarBase.TabIndex = 51
        Me.BtAgregarBase.Text = "Base"
        Me.BtAgregarBase.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtAgregarBase.UseVisualStyleBackColor = False
        Me.txtNivel.Location = New System.Drawing.Point(1008, 469)
        Me.txtNivel.Name = "txtNivel"
        Me.txtNivel.Size = New System.Drawing.Size(60, 20)
        Me.txtNivel.TabIndex = 56
        Me.txtNivel.Visible = False
        Me.txtTipo.Location = New System.Drawing.Point(1008, 502)
        Me.txtTipo.Name = "txtTipo"
        Me.txtTipo.Size = New System.Drawing.Size(60, 20)
        Me.txtTipo.TabIndex = 61
        Me.txtTipo.Visible = False
        Me.txtId_Indicador.Location = New System.Drawing.Point(1008, 428)
        Me.txtId_Indicador.Name = "txtId_Indicador"
        Me.txtId_Indicador.Size = New System.Drawing.Size(60, 20)
        Me.txtId_Indicador.TabIndex = 62
        Me.txtId_Indicador.Visible = False
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(995, 578)
        Me.Controls.Add(Me.fraIndBase)
        Me.Controls.Add(Me.fraIndDerivado)
        Me.Controls.Add(Me.txtId_Indicador)
        Me.Controls.Add(Me.txtTipo)
        Me.Controls.Add(Me.txtNivel)
        Me.Controls.Add(Me.PnMenus)
        Me.Controls.Add(Me.Arbol)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AdmIndicadores"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AdmIndicadores"
        Me.fraIndBase.ResumeLayout(False)
        Me.fraIndBase.PerformLayout()
        Me.Grafica.ResumeLayout(False)
        Me.Grafica.PerformLayout()
        Me.fraIBase.ResumeLayout(False)
        Me._fraUsar_5.ResumeLayout(False)
        Me._fraUsar_5.PerformLayout()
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
        Me.fraIndDerivado.ResumeLayout(False)
        Me.fraIndDerivado.PerformLayout()
        CType(Me.GrillaGenerador, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrillaTotales, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GraficaID.ResumeLayout(False)
        Me.GraficaID.PerformLayout()
        Me.fraIBaseID.ResumeLayout(False)
        Me._fraUsarID_4.ResumeLayout(False)
        Me._fraUsarID_4.PerformLayout()
        Me._fraUsarID_2.ResumeLayout(False)
        Me._fraUsarID_2.PerformLayout()
        Me._fraUsarID_0.ResumeLayout(False)
        Me._fraUsarID_0.PerformLayout()
        Me._fraUsarID_5.ResumeLayout(False)
        Me._fraUsarID_5.PerformLayout()
        Me._fraUsarID_3.ResumeLayout(False)
        Me._fraUsarID_3.PerformLayout()
        Me._fraUsarID_1.ResumeLayout(False)
        Me._fraUsarID_1.PerformLayout()
        Me.PnMenus.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
