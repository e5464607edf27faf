<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AdmDetalle_Informe_Dinamico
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AdmDetalle_Informe_Dinamico))
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.txtTitulo = New System.Windows.Forms.TextBox
        Me.BtInsertar = New System.Windows.Forms.Button
        Me.cmbPlantilla = New System.Windows.Forms.ComboBox
        Me.CmbTipo = New System.Windows.Forms.ComboBox
        Me.txtItem = New System.Windows.Forms.TextBox
        Me._OptMarcador_1 = New System.Windows.Forms.RadioButton
        Me._OptMarcador_2 = New System.Windows.Forms.RadioButton
        Me._OptMarcador_3 = New System.Windows.Forms.RadioButton
        Me._OptMarcador_4 = New System.Windows.Forms.RadioButton
        Me.CmbInforme = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.PnMenus = New System.Windows.Forms.Panel
        Me.txtOrden = New System.Windows.Forms.TextBox
        Me.txtId_Detalle_Informe_Dinamico = New System.Windows.Forms.TextBox
        Me.BtEliminar = New System.Windows.Forms.Button
        Me.BtEditar = New System.Windows.Forms.Button
        Me.BtSalir = New System.Windows.Forms.Button
        Me.BtGrabar = New System.Windows.Forms.Button
        Me.BtAgregar = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtGrupo = New System.Windows.Forms.TextBox
        Me.Grilla = New AxMSFlexGridLib.AxMSFlexGrid
        Me.Frame2.SuspendLayout()
        Me.PnMenus.SuspendLayout()
        CType(Me.Grilla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.Color.White
        Me.Frame2.Controls.Add(Me.txtId_Detalle_Informe_Dinamico)
        Me.Frame2.Controls.Add(Me.txtOrden)
        Me.Frame2.Controls.Add(Me.txtGrupo)
        Me.Frame2.Controls.Add(Me.txtTitulo)
        Me.Frame2.Controls.Add(Me.BtInsertar)
        Me.Frame2.Controls.Add(Me.Grilla)
        Me.Frame2.Controls.Add(Me.cmbPlantilla)
        Me.Frame2.Controls.Add(Me.CmbTipo)
        Me.Frame2.Controls.Add(Me.txtItem)
        Me.Frame2.Controls.Add(Me._OptMarcador_1)
        Me.Frame2.Controls.Add(Me._OptMarcador_2)
        Me.Frame2.Controls.Add(Me._OptMarcador_3)
        Me.Frame2.Controls.Add(Me._OptMarcador_4)
        Me.Frame2.Controls.Add(Me.CmbInforme)
        Me.Frame2.Controls.Add(Me.Label3)
        Me.Frame2.Controls.Add(Me.Label1)
        Me.Frame2.Controls.Add(Me.Label4)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Frame2.Location = New System.Drawing.Point(2, 1)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(643, 469)
        Me.Frame2.TabIndex = 1
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Detalle Informes Dinamicos"
        '
        'txtTitulo
        '
        Me.txtTitulo.Location = New System.Drawing.Point(10, 126)
        Me.txtTitulo.Name = "txtTitulo"
        Me.txtTitulo.Size = New System.Drawing.Size(380, 20)
        Me.txtTitulo.TabIndex = 59
        '
        'BtInsertar
        '
        Me.BtInsertar.AutoSize = True
        Me.BtInsertar.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtInsertar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtInsertar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtInsertar.Location = New System.Drawing.Point(508, 416)
        Me.BtInsertar.Name = "BtInsertar"
        Me.BtInsertar.Size = New System.Drawing.Size(73, 25)
        Me.BtInsertar.TabIndex = 58
        Me.BtInsertar.Text = "Insertar Fila"
        Me.BtInsertar.UseVisualStyleBackColor = False
        Me.BtInsertar.Visible = False
        '
        'cmbPlantilla
        '
        Me.cmbPlantilla.BackColor = System.Drawing.Color.White
        Me.cmbPlantilla.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbPlantilla.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPlantilla.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbPlantilla.Location = New System.Drawing.Point(6, 30)
        Me.cmbPlantilla.Name = "cmbPlantilla"
        Me.cmbPlantilla.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbPlantilla.Size = New System.Drawing.Size(481, 21)
        Me.cmbPlantilla.TabIndex = 13
        '
        'CmbTipo
        '
        Me.CmbTipo.BackColor = System.Drawing.SystemColors.Window
        Me.CmbTipo.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbTipo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbTipo.Location = New System.Drawing.Point(506, 126)
        Me.CmbTipo.Name = "CmbTipo"
        Me.CmbTipo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbTipo.Size = New System.Drawing.Size(117, 21)
        Me.CmbTipo.TabIndex = 10
        '
        'txtItem
        '
        Me.txtItem.AcceptsReturn = True
        Me.txtItem.BackColor = System.Drawing.Color.White
        Me.txtItem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtItem.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtItem.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtItem.Location = New System.Drawing.Point(396, 126)
        Me.txtItem.MaxLength = 250
        Me.txtItem.Name = "txtItem"
        Me.txtItem.ReadOnly = True
        Me.txtItem.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtItem.Size = New System.Drawing.Size(101, 20)
        Me.txtItem.TabIndex = 9
        '
        '_OptMarcador_1
        '
        Me._OptMarcador_1.BackColor = System.Drawing.Color.White
        Me._OptMarcador_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptMarcador_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptMarcador_1.Location = New System.Drawing.Point(508, 150)
        Me._OptMarcador_1.Name = "_OptMarcador_1"
        Me._OptMarcador_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptMarcador_1.Size = New System.Drawing.Size(129, 19)
        Me._OptMarcador_1.TabIndex = 6
        Me._OptMarcador_1.TabStop = True
        Me._OptMarcador_1.Text = "Indicador"
        Me._OptMarcador_1.UseVisualStyleBackColor = False
        '
        '_OptMarcador_2
        '
        Me._OptMarcador_2.BackColor = System.Drawing.Color.White
        Me._OptMarcador_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptMarcador_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptMarcador_2.Location = New System.Drawing.Point(508, 170)
        Me._OptMarcador_2.Name = "_OptMarcador_2"
        Me._OptMarcador_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptMarcador_2.Size = New System.Drawing.Size(129, 19)
        Me._OptMarcador_2.TabIndex = 5
        Me._OptMarcador_2.TabStop = True
        Me._OptMarcador_2.Text = "Cuentas"
        Me._OptMarcador_2.UseVisualStyleBackColor = False
        '
        '_OptMarcador_3
        '
        Me._OptMarcador_3.BackColor = System.Drawing.Color.White
        Me._OptMarcador_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptMarcador_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptMarcador_3.Location = New System.Drawing.Point(508, 190)
        Me._OptMarcador_3.Name = "_OptMarcador_3"
        Me._OptMarcador_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptMarcador_3.Size = New System.Drawing.Size(129, 19)
        Me._OptMarcador_3.TabIndex = 4
        Me._OptMarcador_3.TabStop = True
        Me._OptMarcador_3.Text = "Variables"
        Me._OptMarcador_3.UseVisualStyleBackColor = False
        '
        '_OptMarcador_4
        '
        Me._OptMarcador_4.BackColor = System.Drawing.Color.White
        Me._OptMarcador_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptMarcador_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptMarcador_4.Location = New System.Drawing.Point(508, 210)
        Me._OptMarcador_4.Name = "_OptMarcador_4"
        Me._OptMarcador_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptMarcador_4.Size = New System.Drawing.Size(129, 19)
        Me._OptMarcador_4.TabIndex = 3
        Me._OptMarcador_4.TabStop = True
        Me._OptMarcador_4.Text = "Variable Temporal"
        Me._OptMarcador_4.UseVisualStyleBackColor = False
        '
        'CmbInforme
        '
        Me.CmbInforme.BackColor = System.Drawing.SystemColors.Window
        Me.CmbInforme.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbInforme.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbInforme.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbInforme.Location = New System.Drawing.Point(6, 74)
        Me.CmbInforme.Name = "CmbInforme"
        Me.CmbInforme.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbInforme.Size = New System.Drawing.Size(481, 21)
        Me.CmbInforme.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(129, 17)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Plantilla"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(6, 112)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(129, 15)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Texto"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 58)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(129, 15)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Informe"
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
        Me.PnMenus.Location = New System.Drawing.Point(0, 473)
        Me.PnMenus.Name = "PnMenus"
        Me.PnMenus.Size = New System.Drawing.Size(648, 52)
        Me.PnMenus.TabIndex = 61
        '
        'txtOrden
        '
        Me.txtOrden.AcceptsReturn = True
        Me.txtOrden.BackColor = System.Drawing.Color.White
        Me.txtOrden.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOrden.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOrden.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOrden.Location = New System.Drawing.Point(508, 285)
        Me.txtOrden.MaxLength = 250
        Me.txtOrden.Name = "txtOrden"
        Me.txtOrden.ReadOnly = True
        Me.txtOrden.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOrden.Size = New System.Drawing.Size(101, 20)
        Me.txtOrden.TabIndex = 56
        Me.txtOrden.Visible = False
        '
        'txtId_Detalle_Informe_Dinamico
        '
        Me.txtId_Detalle_Informe_Dinamico.AcceptsReturn = True
        Me.txtId_Detalle_Informe_Dinamico.BackColor = System.Drawing.Color.White
        Me.txtId_Detalle_Informe_Dinamico.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtId_Detalle_Informe_Dinamico.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtId_Detalle_Informe_Dinamico.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtId_Detalle_Informe_Dinamico.Location = New System.Drawing.Point(506, 259)
        Me.txtId_Detalle_Informe_Dinamico.MaxLength = 250
        Me.txtId_Detalle_Informe_Dinamico.Name = "txtId_Detalle_Informe_Dinamico"
        Me.txtId_Detalle_Informe_Dinamico.ReadOnly = True
        Me.txtId_Detalle_Informe_Dinamico.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtId_Detalle_Informe_Dinamico.Size = New System.Drawing.Size(101, 20)
        Me.txtId_Detalle_Informe_Dinamico.TabIndex = 17
        Me.txtId_Detalle_Informe_Dinamico.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtId_Detalle_Informe_Dinamico.Visible = False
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
        Me.BtSalir.Location = New System.Drawing.Point(592, 3)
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
        'txtGrupo
        '
        Me.txtGrupo.AcceptsReturn = True
        Me.txtGrupo.BackColor = System.Drawing.Color.White
        Me.txtGrupo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGrupo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtGrupo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtGrupo.Location = New System.Drawing.Point(508, 311)
        Me.txtGrupo.MaxLength = 250
        Me.txtGrupo.Name = "txtGrupo"
        Me.txtGrupo.ReadOnly = True
        Me.txtGrupo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtGrupo.Size = New System.Drawing.Size(101, 20)
        Me.txtGrupo.TabIndex = 60
        Me.txtGrupo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtGrupo.Visible = False
        '
        'Grilla
        '
        Me.Grilla.Location = New System.Drawing.Point(7, 153)
        Me.Grilla.Name = "Grilla"
        Me.Grilla.OcxState = CType(resources.GetObject("Grilla.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Grilla.Size = New System.Drawing.Size(489, 306)
        Me.Grilla.TabIndex = 15
        '
        'AdmDetalle_Informe_Dinamico
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(648, 525)
        Me.Controls.Add(Me.PnMenus)
        Me.Controls.Add(Me.Frame2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AdmDetalle_Informe_Dinamico"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AdmDetalle_Informe_Dinamico"
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.PnMenus.ResumeLayout(False)
        CType(Me.Grilla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents cmbPlantilla As System.Windows.Forms.ComboBox
    Public WithEvents CmbTipo As System.Windows.Forms.ComboBox
    Public WithEvents txtItem As System.Windows.Forms.TextBox
    Public WithEvents _OptMarcador_1 As System.Windows.Forms.RadioButton
    Public WithEvents _OptMarcador_2 As System.Windows.Forms.RadioButton
    Public WithEvents _OptMarcador_3 As System.Windows.Forms.RadioButton
    Public WithEvents _OptMarcador_4 As System.Windows.Forms.RadioButton
    Public WithEvents CmbInforme As System.Windows.Forms.ComboBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PnMenus As System.Windows.Forms.Panel
    Friend WithEvents BtEliminar As System.Windows.Forms.Button
    Friend WithEvents BtEditar As System.Windows.Forms.Button
    Friend WithEvents BtSalir As System.Windows.Forms.Button
    Friend WithEvents BtGrabar As System.Windows.Forms.Button
    Friend WithEvents BtAgregar As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents txtId_Detalle_Informe_Dinamico As System.Windows.Forms.TextBox
    Friend WithEvents Grilla As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents txtOrden As System.Windows.Forms.TextBox
    Friend WithEvents BtInsertar As System.Windows.Forms.Button
    Friend WithEvents txtTitulo As System.Windows.Forms.TextBox
    Public WithEvents txtGrupo As System.Windows.Forms.TextBox
End Class
