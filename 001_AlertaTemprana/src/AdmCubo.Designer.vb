<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AdmCubo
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AdmCubo))
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.txtId_Detalle_Cubo = New System.Windows.Forms.TextBox
        Me.txtCabecera = New System.Windows.Forms.TextBox
        Me.txtSeparador = New System.Windows.Forms.TextBox
        Me.cmbPlantilla = New System.Windows.Forms.ComboBox
        Me.txtId_Cubo = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.label5 = New System.Windows.Forms.Label
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.BtGrabarInsert = New System.Windows.Forms.Button
        Me.BtInsertar = New System.Windows.Forms.Button
        Me.Grilla = New AxMSFlexGridLib.AxMSFlexGrid
        Me.txtAcronimo = New System.Windows.Forms.TextBox
        Me.CmbVariables = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.PnMenus = New System.Windows.Forms.Panel
        Me.BtEliminar = New System.Windows.Forms.Button
        Me.BtEditar = New System.Windows.Forms.Button
        Me.BtSalir = New System.Windows.Forms.Button
        Me.BtGrabar = New System.Windows.Forms.Button
        Me.BtAgregar = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        CType(Me.Grilla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnMenus.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.White
        Me.Frame1.Controls.Add(Me.txtId_Detalle_Cubo)
        Me.Frame1.Controls.Add(Me.txtCabecera)
        Me.Frame1.Controls.Add(Me.txtSeparador)
        Me.Frame1.Controls.Add(Me.cmbPlantilla)
        Me.Frame1.Controls.Add(Me.txtId_Cubo)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.label5)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(3, 3)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(645, 143)
        Me.Frame1.TabIndex = 1
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Datos generales"
        '
        'txtId_Detalle_Cubo
        '
        Me.txtId_Detalle_Cubo.AcceptsReturn = True
        Me.txtId_Detalle_Cubo.BackColor = System.Drawing.SystemColors.Window
        Me.txtId_Detalle_Cubo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtId_Detalle_Cubo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtId_Detalle_Cubo.Location = New System.Drawing.Point(594, 12)
        Me.txtId_Detalle_Cubo.MaxLength = 0
        Me.txtId_Detalle_Cubo.Name = "txtId_Detalle_Cubo"
        Me.txtId_Detalle_Cubo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtId_Detalle_Cubo.Size = New System.Drawing.Size(43, 20)
        Me.txtId_Detalle_Cubo.TabIndex = 22
        Me.txtId_Detalle_Cubo.Visible = False
        '
        'txtCabecera
        '
        Me.txtCabecera.AcceptsReturn = True
        Me.txtCabecera.BackColor = System.Drawing.SystemColors.Window
        Me.txtCabecera.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCabecera.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCabecera.Location = New System.Drawing.Point(60, 94)
        Me.txtCabecera.MaxLength = 0
        Me.txtCabecera.Name = "txtCabecera"
        Me.txtCabecera.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCabecera.Size = New System.Drawing.Size(575, 20)
        Me.txtCabecera.TabIndex = 4
        Me.txtCabecera.Text = "IMF_ID|TIME_ID|CTA_ID|VALOR|TIME_CAPTURA|ANALISTA"
        '
        'txtSeparador
        '
        Me.txtSeparador.AcceptsReturn = True
        Me.txtSeparador.BackColor = System.Drawing.SystemColors.Window
        Me.txtSeparador.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSeparador.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtSeparador.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSeparador.Location = New System.Drawing.Point(62, 116)
        Me.txtSeparador.MaxLength = 0
        Me.txtSeparador.Name = "txtSeparador"
        Me.txtSeparador.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSeparador.Size = New System.Drawing.Size(19, 20)
        Me.txtSeparador.TabIndex = 3
        Me.txtSeparador.Text = "|"
        Me.txtSeparador.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmbPlantilla
        '
        Me.cmbPlantilla.BackColor = System.Drawing.Color.White
        Me.cmbPlantilla.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbPlantilla.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPlantilla.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbPlantilla.Location = New System.Drawing.Point(4, 36)
        Me.cmbPlantilla.Name = "cmbPlantilla"
        Me.cmbPlantilla.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbPlantilla.Size = New System.Drawing.Size(481, 21)
        Me.cmbPlantilla.TabIndex = 2
        '
        'txtId_Cubo
        '
        Me.txtId_Cubo.AcceptsReturn = True
        Me.txtId_Cubo.BackColor = System.Drawing.SystemColors.Window
        Me.txtId_Cubo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtId_Cubo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtId_Cubo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtId_Cubo.Location = New System.Drawing.Point(44, 66)
        Me.txtId_Cubo.MaxLength = 0
        Me.txtId_Cubo.Name = "txtId_Cubo"
        Me.txtId_Cubo.ReadOnly = True
        Me.txtId_Cubo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtId_Cubo.Size = New System.Drawing.Size(41, 20)
        Me.txtId_Cubo.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(4, 96)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(59, 17)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Cabecera"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(4, 118)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(56, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Separador"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(4, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(129, 17)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Plantilla"
        '
        'label5
        '
        Me.label5.BackColor = System.Drawing.Color.White
        Me.label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.label5.Location = New System.Drawing.Point(4, 68)
        Me.label5.Name = "label5"
        Me.label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.label5.Size = New System.Drawing.Size(45, 17)
        Me.label5.TabIndex = 5
        Me.label5.Text = "Código"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.Color.White
        Me.Frame2.Controls.Add(Me.BtGrabarInsert)
        Me.Frame2.Controls.Add(Me.BtInsertar)
        Me.Frame2.Controls.Add(Me.Grilla)
        Me.Frame2.Controls.Add(Me.txtAcronimo)
        Me.Frame2.Controls.Add(Me.CmbVariables)
        Me.Frame2.Controls.Add(Me.Label6)
        Me.Frame2.Controls.Add(Me.Label4)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(3, 149)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(645, 298)
        Me.Frame2.TabIndex = 10
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Detalle generación Cubo"
        '
        'BtGrabarInsert
        '
        Me.BtGrabarInsert.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtGrabarInsert.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtGrabarInsert.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtGrabarInsert.Image = CType(resources.GetObject("BtGrabarInsert.Image"), System.Drawing.Image)
        Me.BtGrabarInsert.Location = New System.Drawing.Point(543, 66)
        Me.BtGrabarInsert.Name = "BtGrabarInsert"
        Me.BtGrabarInsert.Size = New System.Drawing.Size(45, 44)
        Me.BtGrabarInsert.TabIndex = 57
        Me.BtGrabarInsert.UseVisualStyleBackColor = False
        Me.BtGrabarInsert.Visible = False
        '
        'BtInsertar
        '
        Me.BtInsertar.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtInsertar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtInsertar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtInsertar.Location = New System.Drawing.Point(362, 66)
        Me.BtInsertar.Name = "BtInsertar"
        Me.BtInsertar.Size = New System.Drawing.Size(58, 25)
        Me.BtInsertar.TabIndex = 56
        Me.BtInsertar.Text = "Insertar"
        Me.BtInsertar.UseVisualStyleBackColor = False
        '
        'Grilla
        '
        Me.Grilla.Location = New System.Drawing.Point(8, 66)
        Me.Grilla.Name = "Grilla"
        Me.Grilla.OcxState = CType(resources.GetObject("Grilla.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Grilla.Size = New System.Drawing.Size(348, 226)
        Me.Grilla.TabIndex = 22
        '
        'txtAcronimo
        '
        Me.txtAcronimo.AcceptsReturn = True
        Me.txtAcronimo.BackColor = System.Drawing.Color.White
        Me.txtAcronimo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAcronimo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAcronimo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAcronimo.Location = New System.Drawing.Point(416, 36)
        Me.txtAcronimo.MaxLength = 250
        Me.txtAcronimo.Name = "txtAcronimo"
        Me.txtAcronimo.ReadOnly = True
        Me.txtAcronimo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAcronimo.Size = New System.Drawing.Size(101, 20)
        Me.txtAcronimo.TabIndex = 11
        '
        'CmbVariables
        '
        Me.CmbVariables.BackColor = System.Drawing.SystemColors.Window
        Me.CmbVariables.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbVariables.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbVariables.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbVariables.Location = New System.Drawing.Point(6, 36)
        Me.CmbVariables.Name = "CmbVariables"
        Me.CmbVariables.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbVariables.Size = New System.Drawing.Size(395, 21)
        Me.CmbVariables.TabIndex = 10
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.White
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(418, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(103, 17)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "Código salida Cubo"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(6, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(145, 17)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "Todos los datos del sistema"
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
        Me.PnMenus.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PnMenus.Location = New System.Drawing.Point(0, 446)
        Me.PnMenus.Name = "PnMenus"
        Me.PnMenus.Size = New System.Drawing.Size(650, 52)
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
        Me.BtSalir.Location = New System.Drawing.Point(591, 3)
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
        Me.BtGrabar.Visible = False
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
        'AdmCubo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(650, 498)
        Me.Controls.Add(Me.PnMenus)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AdmCubo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Administrador Cubo"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        CType(Me.Grilla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnMenus.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents txtId_Detalle_Cubo As System.Windows.Forms.TextBox
    Public WithEvents txtCabecera As System.Windows.Forms.TextBox
    Public WithEvents txtSeparador As System.Windows.Forms.TextBox
    Public WithEvents cmbPlantilla As System.Windows.Forms.ComboBox
    Public WithEvents txtId_Cubo As System.Windows.Forms.TextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents label5 As System.Windows.Forms.Label
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents txtAcronimo As System.Windows.Forms.TextBox
    Public WithEvents CmbVariables As System.Windows.Forms.ComboBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PnMenus As System.Windows.Forms.Panel
    Friend WithEvents BtEliminar As System.Windows.Forms.Button
    Friend WithEvents BtEditar As System.Windows.Forms.Button
    Friend WithEvents BtSalir As System.Windows.Forms.Button
    Friend WithEvents BtGrabar As System.Windows.Forms.Button
    Friend WithEvents BtAgregar As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Grilla As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents BtGrabarInsert As System.Windows.Forms.Button
    Friend WithEvents BtInsertar As System.Windows.Forms.Button
End Class
