<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AdmInforme_Dinamico
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AdmInforme_Dinamico))
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.BtDetalle = New System.Windows.Forms.Button()
        Me.PnMenus = New System.Windows.Forms.Panel()
        Me.BtEliminar = New System.Windows.Forms.Button()
        Me.BtEditar = New System.Windows.Forms.Button()
        Me.BtSalir = New System.Windows.Forms.Button()
        Me.BtGrabar = New System.Windows.Forms.Button()
        Me.BtAgregar = New System.Windows.Forms.Button()
        Me.Grilla = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.cmbPlantilla = New System.Windows.Forms.ComboBox()
        Me.fraIndBase = New System.Windows.Forms.GroupBox()
        Me.txtDescripcion = New System.Windows.Forms.TextBox()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.ChkEstado = New System.Windows.Forms.CheckBox()
        Me._lblIBase_8 = New System.Windows.Forms.Label()
        Me._lblIBase_1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame1.SuspendLayout()
        Me.PnMenus.SuspendLayout()
        CType(Me.Grilla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraIndBase.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.White
        Me.Frame1.Controls.Add(Me.BtDetalle)
        Me.Frame1.Controls.Add(Me.PnMenus)
        Me.Frame1.Controls.Add(Me.Grilla)
        Me.Frame1.Controls.Add(Me.cmbPlantilla)
        Me.Frame1.Controls.Add(Me.fraIndBase)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Frame1.Location = New System.Drawing.Point(2, 3)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(633, 318)
        Me.Frame1.TabIndex = 1
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Informes Dinamicos"
        '
        'BtDetalle
        '
        Me.BtDetalle.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtDetalle.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtDetalle.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtDetalle.Location = New System.Drawing.Point(433, 237)
        Me.BtDetalle.Name = "BtDetalle"
        Me.BtDetalle.Size = New System.Drawing.Size(194, 23)
        Me.BtDetalle.TabIndex = 56
        Me.BtDetalle.Text = "Ir a Detalles de Informe Dinamico"
        Me.BtDetalle.UseVisualStyleBackColor = False
        '
        'PnMenus
        '
        Me.PnMenus.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.PnMenus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PnMenus.Controls.Add(Me.BtEliminar)
        Me.PnMenus.Controls.Add(Me.BtEditar)
        Me.PnMenus.Controls.Add(Me.BtSalir)
        Me.PnMenus.Controls.Add(Me.BtGrabar)
        Me.PnMenus.Controls.Add(Me.BtAgregar)
        Me.PnMenus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PnMenus.Location = New System.Drawing.Point(0, 266)
        Me.PnMenus.Name = "PnMenus"
        Me.PnMenus.Size = New System.Drawing.Size(633, 52)
        Me.PnMenus.TabIndex = 60
        '
        'BtEliminar
        '
        Me.BtEliminar.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtEliminar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtEliminar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtEliminar.Image = CType(resources.GetObject("BtEliminar.Image"), System.Drawing.Image)
        Me.BtEliminar.Location = New System.Drawing.Point(188, 3)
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
        Me.BtEditar.Location = New System.Drawing.Point(65, 3)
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
        Me.BtSalir.Location = New System.Drawing.Point(574, 3)
        Me.BtSalir.Name = "BtSalir"
        Me.BtSalir.Size = New System.Drawing.Size(45, 44)
        Me.BtSalir.TabIndex = 55
        Me.BtSalir.UseVisualStyleBackColor = False
        '
        'BtGrabar
        '
        Me.BtGrabar.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtGrabar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtGrabar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtGrabar.Image = CType(resources.GetObject("BtGrabar.Image"), System.Drawing.Image)
        Me.BtGrabar.Location = New System.Drawing.Point(127, 3)
        Me.BtGrabar.Name = "BtGrabar"
        Me.BtGrabar.Size = New System.Drawing.Size(45, 44)
        Me.BtGrabar.TabIndex = 53
        Me.BtGrabar.UseVisualStyleBackColor = False
        '
        'BtAgregar
        '
        Me.BtAgregar.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtAgregar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtAgregar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtAgregar.Image = CType(resources.GetObject("BtAgregar.Image"), System.Drawing.Image)
        Me.BtAgregar.Location = New System.Drawing.Point(3, 3)
        Me.BtAgregar.Name = "BtAgregar"
        Me.BtAgregar.Size = New System.Drawing.Size(45, 44)
        Me.BtAgregar.TabIndex = 51
        Me.BtAgregar.UseVisualStyleBackColor = False
        '
        'Grilla
        '
        Me.Grilla.Location = New System.Drawing.Point(5, 56)
        Me.Grilla.Name = "Grilla"
        Me.Grilla.OcxState = CType(resources.GetObject("Grilla.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Grilla.Size = New System.Drawing.Size(621, 92)
        Me.Grilla.TabIndex = 12
        '
        'cmbPlantilla
        '
        Me.cmbPlantilla.BackColor = System.Drawing.Color.White
        Me.cmbPlantilla.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbPlantilla.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPlantilla.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbPlantilla.Location = New System.Drawing.Point(4, 30)
        Me.cmbPlantilla.Name = "cmbPlantilla"
        Me.cmbPlantilla.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbPlantilla.Size = New System.Drawing.Size(481, 21)
        Me.cmbPlantilla.TabIndex = 10
        '
        'fraIndBase
        '
        Me.fraIndBase.BackColor = System.Drawing.Color.White
        Me.fraIndBase.Controls.Add(Me.txtDescripcion)
        Me.fraIndBase.Controls.Add(Me.txtCodigo)
        Me.fraIndBase.Controls.Add(Me.ChkEstado)
        Me.fraIndBase.Controls.Add(Me._lblIBase_8)
        Me.fraIndBase.Controls.Add(Me._lblIBase_1)
        Me.fraIndBase.ForeColor = System.Drawing.SystemColors.WindowText
        Me.fraIndBase.Location = New System.Drawing.Point(4, 158)
        Me.fraIndBase.Name = "fraIndBase"
        Me.fraIndBase.Padding = New System.Windows.Forms.Padding(0)
        Me.fraIndBase.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraIndBase.Size = New System.Drawing.Size(623, 69)
        Me.fraIndBase.TabIndex = 1
        Me.fraIndBase.TabStop = False
        '
        'txtDescripcion
        '
        Me.txtDescripcion.AcceptsReturn = True
        Me.txtDescripcion.BackColor = System.Drawing.Color.White
        Me.txtDescripcion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDescripcion.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDescripcion.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDescripcion.Location = New System.Drawing.Point(79, 40)
        Me.txtDescripcion.MaxLength = 250
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.ReadOnly = True
        Me.txtDescripcion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDescripcion.Size = New System.Drawing.Size(538, 20)
        Me.txtDescripcion.TabIndex = 13
        '
        'txtCodigo
        '
        Me.txtCodigo.AcceptsReturn = True
        Me.txtCodigo.BackColor = System.Drawing.Color.White
        Me.txtCodigo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCodigo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCodigo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCodigo.Location = New System.Drawing.Point(70, 14)
        Me.txtCodigo.MaxLength = 250
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.ReadOnly = True
        Me.txtCodigo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCodigo.Size = New System.Drawing.Size(65, 13)
        Me.txtCodigo.TabIndex = 12
        '
        'ChkEstado
        '
        Me.ChkEstado.BackColor = System.Drawing.Color.White
        Me.ChkEstado.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkEstado.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkEstado.Location = New System.Drawing.Point(196, 16)
        Me.ChkEstado.Name = "ChkEstado"
        Me.ChkEstado.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkEstado.Size = New System.Drawing.Size(109, 17)
        Me.ChkEstado.TabIndex = 8
        Me.ChkEstado.Text = "Activo"
        Me.ChkEstado.UseVisualStyleBackColor = False
        '
        '_lblIBase_8
        '
        Me._lblIBase_8.BackColor = System.Drawing.Color.White
        Me._lblIBase_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblIBase_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lblIBase_8.Location = New System.Drawing.Point(4, 18)
        Me._lblIBase_8.Name = "_lblIBase_8"
        Me._lblIBase_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblIBase_8.Size = New System.Drawing.Size(63, 19)
        Me._lblIBase_8.TabIndex = 4
        Me._lblIBase_8.Text = "Código        :"
        '
        '_lblIBase_1
        '
        Me._lblIBase_1.AutoSize = True
        Me._lblIBase_1.BackColor = System.Drawing.Color.White
        Me._lblIBase_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblIBase_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lblIBase_1.Location = New System.Drawing.Point(4, 42)
        Me._lblIBase_1.Name = "_lblIBase_1"
        Me._lblIBase_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblIBase_1.Size = New System.Drawing.Size(69, 13)
        Me._lblIBase_1.TabIndex = 3
        Me._lblIBase_1.Text = "Descripción :"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(6, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(129, 17)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Plantilla"
        '
        'AdmInforme_Dinamico
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(639, 323)
        Me.Controls.Add(Me.Frame1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "AdmInforme_Dinamico"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AdmInforme_Dinamico"
        Me.Frame1.ResumeLayout(False)
        Me.PnMenus.ResumeLayout(False)
        CType(Me.Grilla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraIndBase.ResumeLayout(False)
        Me.fraIndBase.PerformLayout()
        Me.ResumeLayout(False)
    End Sub
#End Region
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents cmbPlantilla As System.Windows.Forms.ComboBox
    Public WithEvents fraIndBase As System.Windows.Forms.GroupBox
    Public WithEvents txtDescripcion As System.Windows.Forms.TextBox
    Public WithEvents txtCodigo As System.Windows.Forms.TextBox
    Public WithEvents ChkEstado As System.Windows.Forms.CheckBox
    Public WithEvents _lblIBase_8 As System.Windows.Forms.Label
    Public WithEvents _lblIBase_1 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Grilla As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PnMenus As System.Windows.Forms.Panel
    Friend WithEvents BtEliminar As System.Windows.Forms.Button
    Friend WithEvents BtEditar As System.Windows.Forms.Button
    Friend WithEvents BtSalir As System.Windows.Forms.Button
    Friend WithEvents BtGrabar As System.Windows.Forms.Button
    Friend WithEvents BtAgregar As System.Windows.Forms.Button
    Friend WithEvents BtDetalle As System.Windows.Forms.Button
End Class
