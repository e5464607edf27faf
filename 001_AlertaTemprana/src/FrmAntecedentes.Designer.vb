<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAntecedentes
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
        Me.components = New System.ComponentModel.Container()
        Me.FrAntecedentes = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbPlantilla = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtInstitucion = New System.Windows.Forms.TextBox()
        Me.CmdInstituciones = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DtFechaContable = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CmbTipoEvaluacion = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtDescripcion = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtObservacion = New System.Windows.Forms.TextBox()
        Me.FrValores = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.SpCuentas = New AxFPSpread.AxvaSpread()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.SpVariables = New AxFPSpread.AxvaSpread()
        Me.OptRiesgo = New System.Windows.Forms.RadioButton()
        Me.OptGestion = New System.Windows.Forms.RadioButton()
        Me.LblMensaje = New System.Windows.Forms.Label()
        Me.PnMenus = New System.Windows.Forms.Panel()
        Me.BtVolver = New System.Windows.Forms.Button()
        Me.BtSiguiente = New System.Windows.Forms.Button()
        Me.BtGrabar = New System.Windows.Forms.Button()
        Me.BtSalir = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.FrAntecedentes.SuspendLayout()
        Me.FrValores.SuspendLayout()
        Me.PnMenus.SuspendLayout()
        CType(Me.SpCuentas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpVariables, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FrAntecedentes
        '
        Me.FrAntecedentes.BackColor = System.Drawing.Color.White
        Me.FrAntecedentes.Controls.Add(Me.Label1)
        Me.FrAntecedentes.Controls.Add(Me.cmbPlantilla)
        Me.FrAntecedentes.Controls.Add(Me.Label2)
        Me.FrAntecedentes.Controls.Add(Me.TxtInstitucion)
        Me.FrAntecedentes.Controls.Add(Me.CmdInstituciones)
        Me.FrAntecedentes.Controls.Add(Me.Label3)
        Me.FrAntecedentes.Controls.Add(Me.DtFechaContable)
        Me.FrAntecedentes.Controls.Add(Me.Label4)
        Me.FrAntecedentes.Controls.Add(Me.CmbTipoEvaluacion)
        Me.FrAntecedentes.Controls.Add(Me.Label5)
        Me.FrAntecedentes.Controls.Add(Me.TxtDescripcion)
        Me.FrAntecedentes.Controls.Add(Me.Label6)
        Me.FrAntecedentes.Controls.Add(Me.TxtObservacion)
        Me.FrAntecedentes.Location = New System.Drawing.Point(2, 1)
        Me.FrAntecedentes.Name = "FrAntecedentes"
        Me.FrAntecedentes.Size = New System.Drawing.Size(768, 388)
        Me.FrAntecedentes.TabIndex = 1
        Me.FrAntecedentes.TabStop = False
        Me.FrAntecedentes.Text = "Antecedentes de la Evaluación"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Plantilla"
        '
        'cmbPlantilla
        '
        Me.cmbPlantilla.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPlantilla.Location = New System.Drawing.Point(8, 34)
        Me.cmbPlantilla.Name = "cmbPlantilla"
        Me.cmbPlantilla.Size = New System.Drawing.Size(400, 21)
        Me.cmbPlantilla.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Institución"
        '
        'TxtInstitucion
        '
        Me.TxtInstitucion.BackColor = System.Drawing.Color.White
        Me.TxtInstitucion.ReadOnly = True
        Me.TxtInstitucion.Location = New System.Drawing.Point(8, 78)
        Me.TxtInstitucion.Name = "TxtInstitucion"
        Me.TxtInstitucion.Size = New System.Drawing.Size(369, 20)
        Me.TxtInstitucion.TabIndex = 1
        '
        'CmdInstituciones
        '
        Me.CmdInstituciones.Text = "..."
        Me.CmdInstituciones.Location = New System.Drawing.Point(383, 78)
        Me.CmdInstituciones.Name = "CmdInstituciones"
        Me.CmdInstituciones.Size = New System.Drawing.Size(25, 20)
        Me.CmdInstituciones.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 106)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "Fecha Contable"
        '
        'DtFechaContable
        '
        Me.DtFechaContable.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DtFechaContable.Location = New System.Drawing.Point(8, 122)
        Me.DtFechaContable.Name = "DtFechaContable"
        Me.DtFechaContable.Size = New System.Drawing.Size(120, 20)
        Me.DtFechaContable.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(160, 106)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Tipo Evaluación"
        '
        'CmbTipoEvaluacion
        '
        Me.CmbTipoEvaluacion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbTipoEvaluacion.Location = New System.Drawing.Point(160, 122)
        Me.CmbTipoEvaluacion.Name = "CmbTipoEvaluacion"
        Me.CmbTipoEvaluacion.Size = New System.Drawing.Size(248, 21)
        Me.CmbTipoEvaluacion.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 150)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "Descripción"
        '
        'TxtDescripcion
        '
        Me.TxtDescripcion.MaxLength = 255
        Me.TxtDescripcion.Location = New System.Drawing.Point(8, 166)
        Me.TxtDescripcion.Name = "TxtDescripcion"
        Me.TxtDescripcion.Size = New System.Drawing.Size(400, 20)
        Me.TxtDescripcion.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 194)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 25
        Me.Label6.Text = "Observación"
        '
        'TxtObservacion
        '
        Me.TxtObservacion.MaxLength = 2000
        Me.TxtObservacion.Multiline = True
        Me.TxtObservacion.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtObservacion.Location = New System.Drawing.Point(8, 210)
        Me.TxtObservacion.Name = "TxtObservacion"
        Me.TxtObservacion.Size = New System.Drawing.Size(750, 168)
        Me.TxtObservacion.TabIndex = 6
        '
        'FrValores
        '
        Me.FrValores.BackColor = System.Drawing.Color.White
        Me.FrValores.Controls.Add(Me.Label7)
        Me.FrValores.Controls.Add(Me.SpCuentas)
        Me.FrValores.Controls.Add(Me.Label8)
        Me.FrValores.Controls.Add(Me.SpVariables)
        Me.FrValores.Controls.Add(Me.OptRiesgo)
        Me.FrValores.Controls.Add(Me.OptGestion)
        Me.FrValores.Controls.Add(Me.LblMensaje)
        Me.FrValores.Location = New System.Drawing.Point(2, 1)
        Me.FrValores.Name = "FrValores"
        Me.FrValores.Size = New System.Drawing.Size(768, 388)
        Me.FrValores.TabIndex = 2
        Me.FrValores.TabStop = False
        Me.FrValores.Text = "Valores de la Evaluación"
        Me.FrValores.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 18)
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "Cuentas"
        '
        'SpCuentas
        '
        Me.SpCuentas.Location = New System.Drawing.Point(8, 34)
        Me.SpCuentas.Name = "SpCuentas"
        Me.SpCuentas.Size = New System.Drawing.Size(440, 320)
        Me.SpCuentas.TabIndex = 0
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(456, 18)
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "Variables"
        '
        'SpVariables
        '
        Me.SpVariables.Location = New System.Drawing.Point(456, 34)
        Me.SpVariables.Name = "SpVariables"
        Me.SpVariables.Size = New System.Drawing.Size(304, 258)
        Me.SpVariables.TabIndex = 1
        '
        'OptRiesgo
        '
        Me.OptRiesgo.Checked = True
        Me.OptRiesgo.TabStop = True
        Me.OptRiesgo.Text = "Análisis de Riesgo"
        Me.OptRiesgo.Location = New System.Drawing.Point(456, 300)
        Me.OptRiesgo.Name = "OptRiesgo"
        Me.OptRiesgo.Size = New System.Drawing.Size(300, 20)
        Me.OptRiesgo.TabIndex = 2
        '
        'OptGestion
        '
        Me.OptGestion.Text = "Análisis de Gestión"
        Me.OptGestion.Location = New System.Drawing.Point(456, 322)
        Me.OptGestion.Name = "OptGestion"
        Me.OptGestion.Size = New System.Drawing.Size(300, 20)
        Me.OptGestion.TabIndex = 3
        '
        'LblMensaje
        '
        Me.LblMensaje.Location = New System.Drawing.Point(8, 362)
        Me.LblMensaje.Name = "LblMensaje"
        Me.LblMensaje.Size = New System.Drawing.Size(750, 18)
        Me.LblMensaje.TabIndex = 4
        '
        'PnMenus
        '
        Me.PnMenus.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.PnMenus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PnMenus.Controls.Add(Me.BtVolver)
        Me.PnMenus.Controls.Add(Me.BtSiguiente)
        Me.PnMenus.Controls.Add(Me.BtGrabar)
        Me.PnMenus.Controls.Add(Me.BtSalir)
        Me.PnMenus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PnMenus.Location = New System.Drawing.Point(0, 395)
        Me.PnMenus.Name = "PnMenus"
        Me.PnMenus.Size = New System.Drawing.Size(774, 52)
        Me.PnMenus.TabIndex = 60
        '
        'BtVolver
        '
        Me.BtVolver.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtVolver.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtVolver.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtVolver.UseVisualStyleBackColor = False
        Me.BtVolver.Location = New System.Drawing.Point(566, 1)
        Me.BtVolver.Name = "BtVolver"
        Me.BtVolver.Size = New System.Drawing.Size(45, 44)
        Me.BtVolver.TabIndex = 50
        '
        'BtSiguiente
        '
        Me.BtSiguiente.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtSiguiente.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtSiguiente.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtSiguiente.UseVisualStyleBackColor = False
        Me.BtSiguiente.Location = New System.Drawing.Point(617, 1)
        Me.BtSiguiente.Name = "BtSiguiente"
        Me.BtSiguiente.Size = New System.Drawing.Size(45, 44)
        Me.BtSiguiente.TabIndex = 51
        '
        'BtGrabar
        '
        Me.BtGrabar.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtGrabar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtGrabar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtGrabar.UseVisualStyleBackColor = False
        Me.BtGrabar.Location = New System.Drawing.Point(668, 1)
        Me.BtGrabar.Name = "BtGrabar"
        Me.BtGrabar.Size = New System.Drawing.Size(45, 44)
        Me.BtGrabar.TabIndex = 52
        '
        'BtSalir
        '
        Me.BtSalir.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtSalir.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtSalir.UseVisualStyleBackColor = False
        Me.BtSalir.Location = New System.Drawing.Point(719, 1)
        Me.BtSalir.Name = "BtSalir"
        Me.BtSalir.Size = New System.Drawing.Size(45, 44)
        Me.BtSalir.TabIndex = 53
        '
        'FrmAntecedentes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(774, 447)
        Me.Controls.Add(Me.FrAntecedentes)
        Me.Controls.Add(Me.FrValores)
        Me.Controls.Add(Me.PnMenus)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "FrmAntecedentes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Evaluación"
        Me.FrAntecedentes.ResumeLayout(False)
        Me.FrAntecedentes.PerformLayout()
        Me.FrValores.ResumeLayout(False)
        Me.FrValores.PerformLayout()
        Me.PnMenus.ResumeLayout(False)
        CType(Me.SpCuentas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpVariables, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FrAntecedentes As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbPlantilla As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtInstitucion As System.Windows.Forms.TextBox
    Friend WithEvents CmdInstituciones As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DtFechaContable As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CmbTipoEvaluacion As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtObservacion As System.Windows.Forms.TextBox
    Friend WithEvents FrValores As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents SpCuentas As AxFPSpread.AxvaSpread
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents SpVariables As AxFPSpread.AxvaSpread
    Friend WithEvents OptRiesgo As System.Windows.Forms.RadioButton
    Friend WithEvents OptGestion As System.Windows.Forms.RadioButton
    Friend WithEvents LblMensaje As System.Windows.Forms.Label
    Friend WithEvents PnMenus As System.Windows.Forms.Panel
    Friend WithEvents BtVolver As System.Windows.Forms.Button
    Friend WithEvents BtSiguiente As System.Windows.Forms.Button
    Friend WithEvents BtGrabar As System.Windows.Forms.Button
    Friend WithEvents BtSalir As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
