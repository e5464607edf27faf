<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmExpectativas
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
        Me.components = New System.ComponentModel.Container
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtPlantilla = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtInstitucion = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.GrillaCuentas = New System.Windows.Forms.DataGridView
        Me.Label4 = New System.Windows.Forms.Label
        Me.GrillaIndicadores = New System.Windows.Forms.DataGridView
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtDescripcion = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.dtpFecha = New System.Windows.Forms.DateTimePicker
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtComentario = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.GrillaExpectativas = New System.Windows.Forms.DataGridView
        Me.PnMenus = New System.Windows.Forms.Panel
        Me.BtGrabar = New System.Windows.Forms.Button
        Me.BtEliminar = New System.Windows.Forms.Button
        Me.BtSalir = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.PnMenus.SuspendLayout()
        CType(Me.GrillaCuentas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrillaIndicadores, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrillaExpectativas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.txtPlantilla)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.txtInstitucion)
        Me.Frame1.BackColor = System.Drawing.Color.White
        Me.Frame1.Location = New System.Drawing.Point(2, 1)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(776, 62)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.Text = "Plantilla"
        '
        'txtPlantilla
        '
        Me.txtPlantilla.BackColor = System.Drawing.Color.White
        Me.txtPlantilla.Location = New System.Drawing.Point(8, 32)
        Me.txtPlantilla.Name = "txtPlantilla"
        Me.txtPlantilla.ReadOnly = True
        Me.txtPlantilla.Size = New System.Drawing.Size(300, 20)
        Me.txtPlantilla.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(316, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 13)
        Me.Label2.Text = "Institución"
        '
        'txtInstitucion
        '
        Me.txtInstitucion.BackColor = System.Drawing.Color.White
        Me.txtInstitucion.Location = New System.Drawing.Point(316, 32)
        Me.txtInstitucion.Name = "txtInstitucion"
        Me.txtInstitucion.ReadOnly = True
        Me.txtInstitucion.Size = New System.Drawing.Size(450, 20)
        Me.txtInstitucion.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(4, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 13)
        Me.Label3.Text = "Cuentas"
        '
        'GrillaCuentas
        '
        Me.GrillaCuentas.AllowUserToAddRows = False
        Me.GrillaCuentas.AllowUserToDeleteRows = False
        Me.GrillaCuentas.BackgroundColor = System.Drawing.Color.White
        Me.GrillaCuentas.Location = New System.Drawing.Point(2, 84)
        Me.GrillaCuentas.Name = "GrillaCuentas"
        Me.GrillaCuentas.ReadOnly = True
        Me.GrillaCuentas.RowHeadersVisible = False
        Me.GrillaCuentas.Size = New System.Drawing.Size(776, 140)
        Me.GrillaCuentas.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(4, 228)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 13)
        Me.Label4.Text = "Indicadores"
        '
        'GrillaIndicadores
        '
        Me.GrillaIndicadores.AllowUserToAddRows = False
        Me.GrillaIndicadores.AllowUserToDeleteRows = False
        Me.GrillaIndicadores.BackgroundColor = System.Drawing.Color.White
        Me.GrillaIndicadores.Location = New System.Drawing.Point(2, 244)
        Me.GrillaIndicadores.Name = "GrillaIndicadores"
        Me.GrillaIndicadores.ReadOnly = True
        Me.GrillaIndicadores.RowHeadersVisible = False
        Me.GrillaIndicadores.Size = New System.Drawing.Size(776, 110)
        Me.GrillaIndicadores.TabIndex = 2
        '
        'Frame2
        '
        Me.Frame2.Controls.Add(Me.Label5)
        Me.Frame2.Controls.Add(Me.txtDescripcion)
        Me.Frame2.Controls.Add(Me.Label6)
        Me.Frame2.Controls.Add(Me.dtpFecha)
        Me.Frame2.Controls.Add(Me.Label7)
        Me.Frame2.Controls.Add(Me.txtComentario)
        Me.Frame2.BackColor = System.Drawing.Color.White
        Me.Frame2.Location = New System.Drawing.Point(2, 358)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(776, 98)
        Me.Frame2.TabIndex = 3
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Expectativa"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(69, 13)
        Me.Label5.Text = "Descripción :"
        '
        'txtDescripcion
        '
        Me.txtDescripcion.Location = New System.Drawing.Point(90, 17)
        Me.txtDescripcion.MaxLength = 255
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.Size = New System.Drawing.Size(420, 20)
        Me.txtDescripcion.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(530, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(43, 13)
        Me.Label6.Text = "Fecha :"
        '
        'dtpFecha
        '
        Me.dtpFecha.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpFecha.Location = New System.Drawing.Point(580, 17)
        Me.dtpFecha.Name = "dtpFecha"
        Me.dtpFecha.Size = New System.Drawing.Size(110, 20)
        Me.dtpFecha.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 46)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(66, 13)
        Me.Label7.Text = "Comentario :"
        '
        'txtComentario
        '
        Me.txtComentario.Location = New System.Drawing.Point(90, 43)
        Me.txtComentario.MaxLength = 2000
        Me.txtComentario.Multiline = True
        Me.txtComentario.Name = "txtComentario"
        Me.txtComentario.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtComentario.Size = New System.Drawing.Size(676, 46)
        Me.txtComentario.TabIndex = 2
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(4, 460)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(118, 13)
        Me.Label8.Text = "Expectativas grabadas"
        '
        'GrillaExpectativas
        '
        Me.GrillaExpectativas.AllowUserToAddRows = False
        Me.GrillaExpectativas.AllowUserToDeleteRows = False
        Me.GrillaExpectativas.BackgroundColor = System.Drawing.Color.White
        Me.GrillaExpectativas.Location = New System.Drawing.Point(2, 476)
        Me.GrillaExpectativas.MultiSelect = False
        Me.GrillaExpectativas.Name = "GrillaExpectativas"
        Me.GrillaExpectativas.ReadOnly = True
        Me.GrillaExpectativas.RowHeadersVisible = False
        Me.GrillaExpectativas.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GrillaExpectativas.Size = New System.Drawing.Size(776, 100)
        Me.GrillaExpectativas.TabIndex = 4
        '
        'PnMenus
        '
        Me.PnMenus.Controls.Add(Me.BtGrabar)
        Me.PnMenus.Controls.Add(Me.BtEliminar)
        Me.PnMenus.Controls.Add(Me.BtSalir)
        Me.PnMenus.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.PnMenus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PnMenus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PnMenus.Location = New System.Drawing.Point(0, 580)
        Me.PnMenus.Name = "PnMenus"
        Me.PnMenus.Size = New System.Drawing.Size(780, 52)
        Me.PnMenus.TabIndex = 5
        '
        'BtGrabar
        '
        Me.BtGrabar.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtGrabar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtGrabar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtGrabar.Location = New System.Drawing.Point(625, 3)
        Me.BtGrabar.Name = "BtGrabar"
        Me.BtGrabar.Size = New System.Drawing.Size(45, 44)
        Me.BtGrabar.TabIndex = 0
        Me.BtGrabar.UseVisualStyleBackColor = False
        '
        'BtEliminar
        '
        Me.BtEliminar.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtEliminar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtEliminar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtEliminar.Location = New System.Drawing.Point(676, 3)
        Me.BtEliminar.Name = "BtEliminar"
        Me.BtEliminar.Size = New System.Drawing.Size(45, 44)
        Me.BtEliminar.TabIndex = 1
        Me.BtEliminar.UseVisualStyleBackColor = False
        '
        'BtSalir
        '
        Me.BtSalir.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtSalir.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtSalir.Location = New System.Drawing.Point(727, 3)
        Me.BtSalir.Name = "BtSalir"
        Me.BtSalir.Size = New System.Drawing.Size(45, 44)
        Me.BtSalir.TabIndex = 2
        Me.BtSalir.UseVisualStyleBackColor = False
        '
        'FrmExpectativas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(780, 632)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.GrillaCuentas)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.GrillaIndicadores)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.GrillaExpectativas)
        Me.Controls.Add(Me.PnMenus)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "FrmExpectativas"
        Me.Text = "Expectativas Financieras"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.PnMenus.ResumeLayout(False)
        CType(Me.GrillaCuentas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrillaIndicadores, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrillaExpectativas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents txtPlantilla As System.Windows.Forms.TextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents txtInstitucion As System.Windows.Forms.TextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents GrillaCuentas As System.Windows.Forms.DataGridView
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents GrillaIndicadores As System.Windows.Forms.DataGridView
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents txtDescripcion As System.Windows.Forms.TextBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents dtpFecha As System.Windows.Forms.DateTimePicker
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents txtComentario As System.Windows.Forms.TextBox
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents GrillaExpectativas As System.Windows.Forms.DataGridView
    Friend WithEvents PnMenus As System.Windows.Forms.Panel
    Friend WithEvents BtGrabar As System.Windows.Forms.Button
    Friend WithEvents BtEliminar As System.Windows.Forms.Button
    Friend WithEvents BtSalir As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
