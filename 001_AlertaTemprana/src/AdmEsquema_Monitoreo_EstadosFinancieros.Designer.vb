<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AdmEsquema_Monitoreo_EstadosFinancieros
     Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AdmEsquema_Monitoreo_EstadosFinancieros))
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BtInsertar = New System.Windows.Forms.Button()
        Me.txtOrden = New System.Windows.Forms.TextBox()
        Me.txtId_Esquema = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GrillaActivos = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GrillaPasivos = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GrillaPatrimonios = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.GrillaIngresos = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.GrillaGastos = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.cmbPlantilla = New System.Windows.Forms.ComboBox()
        Me.CmbSumar = New System.Windows.Forms.ComboBox()
        Me.txtItem = New System.Windows.Forms.TextBox()
        Me.txtTitulo = New System.Windows.Forms.TextBox()
        Me._OptMarcador_2 = New System.Windows.Forms.RadioButton()
        Me._OptMarcador_4 = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PnMenus = New System.Windows.Forms.Panel()
        Me.BtEliminar = New System.Windows.Forms.Button()
        Me.BtEditar = New System.Windows.Forms.Button()
        Me.BtSalir = New System.Windows.Forms.Button()
        Me.BtGrabar = New System.Windows.Forms.Button()
        Me.BtAgregar = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.GrillaActivos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.GrillaPasivos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.GrillaPatrimonios, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.GrillaIngresos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.GrillaGastos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnMenus.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.Color.White
        Me.Frame2.Controls.Add(Me.Label2)
        Me.Frame2.Controls.Add(Me.BtInsertar)
        Me.Frame2.Controls.Add(Me.txtOrden)
        Me.Frame2.Controls.Add(Me.txtId_Esquema)
        Me.Frame2.Controls.Add(Me.TabControl1)
        Me.Frame2.Controls.Add(Me.cmbPlantilla)
        Me.Frame2.Controls.Add(Me.CmbSumar)
        Me.Frame2.Controls.Add(Me.txtItem)
        Me.Frame2.Controls.Add(Me.txtTitulo)
        Me.Frame2.Controls.Add(Me._OptMarcador_2)
        Me.Frame2.Controls.Add(Me._OptMarcador_4)
        Me.Frame2.Controls.Add(Me.Label3)
        Me.Frame2.Controls.Add(Me.Label1)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Frame2.Location = New System.Drawing.Point(2, 1)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(642, 412)
        Me.Frame2.TabIndex = 1
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Esquema para monitoreo de Estados Financieros"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(390, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(129, 15)
        Me.Label2.TabIndex = 58
        Me.Label2.Text = "Codigo"
        '
        'BtInsertar
        '
        Me.BtInsertar.AutoSize = True
        Me.BtInsertar.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtInsertar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtInsertar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtInsertar.Location = New System.Drawing.Point(509, 378)
        Me.BtInsertar.Name = "BtInsertar"
        Me.BtInsertar.Size = New System.Drawing.Size(73, 25)
        Me.BtInsertar.TabIndex = 57
        Me.BtInsertar.Text = "Insertar Fila"
        Me.BtInsertar.UseVisualStyleBackColor = False
        '
        'txtOrden
        '
        Me.txtOrden.AcceptsReturn = True
        Me.txtOrden.BackColor = System.Drawing.Color.White
        Me.txtOrden.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOrden.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOrden.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOrden.Location = New System.Drawing.Point(509, 249)
        Me.txtOrden.MaxLength = 250
        Me.txtOrden.Name = "txtOrden"
        Me.txtOrden.ReadOnly = True
        Me.txtOrden.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOrden.Size = New System.Drawing.Size(101, 20)
        Me.txtOrden.TabIndex = 18
        Me.txtOrden.Visible = False
        '
        'txtId_Esquema
        '
        Me.txtId_Esquema.AcceptsReturn = True
        Me.txtId_Esquema.BackColor = System.Drawing.Color.White
        Me.txtId_Esquema.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtId_Esquema.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtId_Esquema.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtId_Esquema.Location = New System.Drawing.Point(509, 223)
        Me.txtId_Esquema.MaxLength = 250
        Me.txtId_Esquema.Name = "txtId_Esquema"
        Me.txtId_Esquema.ReadOnly = True
        Me.txtId_Esquema.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtId_Esquema.Size = New System.Drawing.Size(101, 20)
        Me.txtId_Esquema.TabIndex = 17
        Me.txtId_Esquema.Visible = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Location = New System.Drawing.Point(6, 102)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(497, 305)
        Me.TabControl1.TabIndex = 16
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GrillaActivos)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(489, 279)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Activos"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GrillaActivos
        '
        Me.GrillaActivos.Location = New System.Drawing.Point(3, 4)
        Me.GrillaActivos.Name = "GrillaActivos"
        Me.GrillaActivos.OcxState = CType(resources.GetObject("GrillaActivos.OcxState"), System.Windows.Forms.AxHost.State)
        Me.GrillaActivos.Size = New System.Drawing.Size(482, 275)
        Me.GrillaActivos.TabIndex = 15
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GrillaPasivos)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(489, 279)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Pasivos"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GrillaPasivos
        '
        Me.GrillaPasivos.Location = New System.Drawing.Point(3, 0)
        Me.GrillaPasivos.Name = "GrillaPasivos"
        Me.GrillaPasivos.OcxState = CType(resources.GetObject("GrillaPasivos.OcxState"), System.Windows.Forms.AxHost.State)
        Me.GrillaPasivos.Size = New System.Drawing.Size(482, 275)
        Me.GrillaPasivos.TabIndex = 20
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GrillaPatrimonios)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(489, 279)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Patrimonio"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GrillaPatrimonios
        '
        Me.GrillaPatrimonios.Location = New System.Drawing.Point(3, 4)
        Me.GrillaPatrimonios.Name = "GrillaPatrimonios"
        Me.GrillaPatrimonios.OcxState = CType(resources.GetObject("GrillaPatrimonios.OcxState"), System.Windows.Forms.AxHost.State)
        Me.GrillaPatrimonios.Size = New System.Drawing.Size(482, 275)
        Me.GrillaPatrimonios.TabIndex = 19
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.GrillaIngresos)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(489, 279)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Ingresos"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'GrillaIngresos
        '
        Me.GrillaIngresos.Location = New System.Drawing.Point(2, 4)
        Me.GrillaIngresos.Name = "GrillaIngresos"
        Me.GrillaIngresos.OcxState = CType(resources.GetObject("GrillaIngresos.OcxState"), System.Windows.Forms.AxHost.State)
        Me.GrillaIngresos.Size = New System.Drawing.Size(482, 275)
        Me.GrillaIngresos.TabIndex = 17
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.GrillaGastos)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(489, 279)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Gastos"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'GrillaGastos
        '
        Me.GrillaGastos.Location = New System.Drawing.Point(2, 2)
        Me.GrillaGastos.Name = "GrillaGastos"
        Me.GrillaGastos.OcxState = CType(resources.GetObject("GrillaGastos.OcxState"), System.Windows.Forms.AxHost.State)
        Me.GrillaGastos.Size = New System.Drawing.Size(482, 275)
        Me.GrillaGastos.TabIndex = 18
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
        'CmbSumar
        '
        Me.CmbSumar.BackColor = System.Drawing.SystemColors.Window
        Me.CmbSumar.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbSumar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSumar.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbSumar.Location = New System.Drawing.Point(503, 75)
        Me.CmbSumar.Name = "CmbSumar"
        Me.CmbSumar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbSumar.Size = New System.Drawing.Size(117, 21)
        Me.CmbSumar.TabIndex = 10
        '
        'txtItem
        '
        Me.txtItem.AcceptsReturn = True
        Me.txtItem.BackColor = System.Drawing.Color.White
        Me.txtItem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtItem.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtItem.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtItem.Location = New System.Drawing.Point(393, 75)
        Me.txtItem.MaxLength = 250
        Me.txtItem.Name = "txtItem"
        Me.txtItem.ReadOnly = True
        Me.txtItem.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtItem.Size = New System.Drawing.Size(101, 20)
        Me.txtItem.TabIndex = 9
        '
        'txtTitulo
        '
        Me.txtTitulo.AcceptsReturn = True
        Me.txtTitulo.BackColor = System.Drawing.Color.White
        Me.txtTitulo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTitulo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTitulo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTitulo.Location = New System.Drawing.Point(6, 75)
        Me.txtTitulo.MaxLength = 250
        Me.txtTitulo.Name = "txtTitulo"
        Me.txtTitulo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTitulo.Size = New System.Drawing.Size(375, 20)
        Me.txtTitulo.TabIndex = 8
        '
        '_OptMarcador_2
        '
        Me._OptMarcador_2.AutoSize = True
        Me._OptMarcador_2.BackColor = System.Drawing.Color.White
        Me._OptMarcador_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptMarcador_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptMarcador_2.Location = New System.Drawing.Point(509, 124)
        Me._OptMarcador_2.Name = "_OptMarcador_2"
        Me._OptMarcador_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptMarcador_2.Size = New System.Drawing.Size(64, 17)
        Me._OptMarcador_2.TabIndex = 5
        Me._OptMarcador_2.TabStop = True
        Me._OptMarcador_2.Text = "Cuentas"
        Me._OptMarcador_2.UseVisualStyleBackColor = False
        Me._OptMarcador_2.Visible = False
        '
        '_OptMarcador_4
        '
        Me._OptMarcador_4.AutoSize = True
        Me._OptMarcador_4.BackColor = System.Drawing.Color.White
        Me._OptMarcador_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptMarcador_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptMarcador_4.Location = New System.Drawing.Point(509, 146)
        Me._OptMarcador_4.Name = "_OptMarcador_4"
        Me._OptMarcador_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptMarcador_4.Size = New System.Drawing.Size(110, 17)
        Me._OptMarcador_4.TabIndex = 3
        Me._OptMarcador_4.TabStop = True
        Me._OptMarcador_4.Text = "Variable Temporal"
        Me._OptMarcador_4.UseVisualStyleBackColor = False
        Me._OptMarcador_4.Visible = False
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
        Me.Label1.Location = New System.Drawing.Point(3, 61)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(129, 15)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Texto"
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
        Me.PnMenus.Location = New System.Drawing.Point(0, 418)
        Me.PnMenus.Name = "PnMenus"
        Me.PnMenus.Size = New System.Drawing.Size(646, 52)
        Me.PnMenus.TabIndex = 61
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
        Me.BtSalir.Location = New System.Drawing.Point(594, 3)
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
        'AdmEsquema_Monitoreo_EstadosFinancieros
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(646, 470)
        Me.Controls.Add(Me.PnMenus)
        Me.Controls.Add(Me.Frame2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "AdmEsquema_Monitoreo_EstadosFinancieros"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AdmEsquema"
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.GrillaActivos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.GrillaPasivos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.GrillaPatrimonios, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        CType(Me.GrillaIngresos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        CType(Me.GrillaGastos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnMenus.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents cmbPlantilla As System.Windows.Forms.ComboBox
    Public WithEvents CmbSumar As System.Windows.Forms.ComboBox
    Public WithEvents txtItem As System.Windows.Forms.TextBox
    Public WithEvents txtTitulo As System.Windows.Forms.TextBox
    Public WithEvents _OptMarcador_2 As System.Windows.Forms.RadioButton
    Public WithEvents _OptMarcador_4 As System.Windows.Forms.RadioButton
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PnMenus As System.Windows.Forms.Panel
    Friend WithEvents BtEliminar As System.Windows.Forms.Button
    Friend WithEvents BtEditar As System.Windows.Forms.Button
    Friend WithEvents BtSalir As System.Windows.Forms.Button
    Friend WithEvents BtGrabar As System.Windows.Forms.Button
    Friend WithEvents BtAgregar As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GrillaActivos As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents GrillaPasivos As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents GrillaPatrimonios As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents GrillaGastos As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents GrillaIngresos As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents txtOrden As System.Windows.Forms.TextBox
    Public WithEvents txtId_Esquema As System.Windows.Forms.TextBox
    Friend WithEvents BtInsertar As System.Windows.Forms.Button
    Public WithEvents Label2 As System.Windows.Forms.Label
End Class
