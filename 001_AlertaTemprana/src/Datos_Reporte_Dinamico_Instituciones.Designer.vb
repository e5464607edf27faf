<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Datos_Reporte_Dinamico_Instituciones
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Datos_Reporte_Dinamico_Instituciones))
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.CmbInforme = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmbFederacion = New System.Windows.Forms.ComboBox
        Me.cmbTipoCooperativa = New System.Windows.Forms.ComboBox
        Me.CmbFecha = New System.Windows.Forms.ComboBox
        Me.ListFecha = New System.Windows.Forms.CheckedListBox
        Me.cmbPlantilla = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Fecha = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.PnMenus = New System.Windows.Forms.Panel
        Me.BtImprimir = New System.Windows.Forms.Button
        Me.BtSalir = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame1.SuspendLayout()
        Me.PnMenus.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Window
        Me.Frame1.Controls.Add(Me.CmbInforme)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.cmbFederacion)
        Me.Frame1.Controls.Add(Me.cmbTipoCooperativa)
        Me.Frame1.Controls.Add(Me.CmbFecha)
        Me.Frame1.Controls.Add(Me.ListFecha)
        Me.Frame1.Controls.Add(Me.cmbPlantilla)
        Me.Frame1.Controls.Add(Me.Label6)
        Me.Frame1.Controls.Add(Me.Label7)
        Me.Frame1.Controls.Add(Me.Fecha)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Frame1.Location = New System.Drawing.Point(3, 3)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(414, 461)
        Me.Frame1.TabIndex = 1
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Datos para Informe"
        '
        'CmbInforme
        '
        Me.CmbInforme.BackColor = System.Drawing.SystemColors.Window
        Me.CmbInforme.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbInforme.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbInforme.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbInforme.Location = New System.Drawing.Point(6, 199)
        Me.CmbInforme.Name = "CmbInforme"
        Me.CmbInforme.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbInforme.Size = New System.Drawing.Size(403, 21)
        Me.CmbInforme.TabIndex = 14
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(6, 181)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(129, 15)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Informe"
        '
        'cmbFederacion
        '
        Me.cmbFederacion.BackColor = System.Drawing.SystemColors.Window
        Me.cmbFederacion.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbFederacion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFederacion.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbFederacion.Location = New System.Drawing.Point(6, 72)
        Me.cmbFederacion.Name = "cmbFederacion"
        Me.cmbFederacion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbFederacion.Size = New System.Drawing.Size(349, 21)
        Me.cmbFederacion.TabIndex = 10
        '
        'cmbTipoCooperativa
        '
        Me.cmbTipoCooperativa.BackColor = System.Drawing.SystemColors.Window
        Me.cmbTipoCooperativa.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbTipoCooperativa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoCooperativa.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbTipoCooperativa.Location = New System.Drawing.Point(6, 112)
        Me.cmbTipoCooperativa.Name = "cmbTipoCooperativa"
        Me.cmbTipoCooperativa.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbTipoCooperativa.Size = New System.Drawing.Size(349, 21)
        Me.cmbTipoCooperativa.TabIndex = 8
        '
        'CmbFecha
        '
        Me.CmbFecha.BackColor = System.Drawing.SystemColors.Window
        Me.CmbFecha.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbFecha.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbFecha.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbFecha.Location = New System.Drawing.Point(6, 152)
        Me.CmbFecha.Name = "CmbFecha"
        Me.CmbFecha.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbFecha.Size = New System.Drawing.Size(169, 21)
        Me.CmbFecha.TabIndex = 5
        '
        'ListFecha
        '
        Me.ListFecha.BackColor = System.Drawing.Color.White
        Me.ListFecha.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListFecha.CheckOnClick = True
        Me.ListFecha.Cursor = System.Windows.Forms.Cursors.Default
        Me.ListFecha.ForeColor = System.Drawing.Color.Black
        Me.ListFecha.Location = New System.Drawing.Point(6, 243)
        Me.ListFecha.Name = "ListFecha"
        Me.ListFecha.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ListFecha.Size = New System.Drawing.Size(347, 212)
        Me.ListFecha.TabIndex = 4
        '
        'cmbPlantilla
        '
        Me.cmbPlantilla.BackColor = System.Drawing.SystemColors.Window
        Me.cmbPlantilla.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbPlantilla.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPlantilla.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbPlantilla.Location = New System.Drawing.Point(6, 30)
        Me.cmbPlantilla.Name = "cmbPlantilla"
        Me.cmbPlantilla.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbPlantilla.Size = New System.Drawing.Size(349, 21)
        Me.cmbPlantilla.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.White
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 58)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(115, 15)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Federación:"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.White
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(6, 98)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(91, 15)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Tipo Cooperativa:"
        '
        'Fecha
        '
        Me.Fecha.BackColor = System.Drawing.Color.White
        Me.Fecha.Cursor = System.Windows.Forms.Cursors.Default
        Me.Fecha.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Fecha.Location = New System.Drawing.Point(6, 227)
        Me.Fecha.Name = "Fecha"
        Me.Fecha.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Fecha.Size = New System.Drawing.Size(175, 17)
        Me.Fecha.TabIndex = 6
        Me.Fecha.Text = "Evaluaciones"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 136)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(141, 17)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Fecha"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(6, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(129, 17)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Plantilla"
        '
        'PnMenus
        '
        Me.PnMenus.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.PnMenus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PnMenus.Controls.Add(Me.BtImprimir)
        Me.PnMenus.Controls.Add(Me.BtSalir)
        Me.PnMenus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PnMenus.Location = New System.Drawing.Point(0, 473)
        Me.PnMenus.Name = "PnMenus"
        Me.PnMenus.Size = New System.Drawing.Size(419, 52)
        Me.PnMenus.TabIndex = 62
        '
        'BtImprimir
        '
        Me.BtImprimir.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtImprimir.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtImprimir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtImprimir.Image = CType(resources.GetObject("BtImprimir.Image"), System.Drawing.Image)
        Me.BtImprimir.Location = New System.Drawing.Point(318, 1)
        Me.BtImprimir.Name = "BtImprimir"
        Me.BtImprimir.Size = New System.Drawing.Size(45, 44)
        Me.BtImprimir.TabIndex = 54
        Me.BtImprimir.UseVisualStyleBackColor = False
        '
        'BtSalir
        '
        Me.BtSalir.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtSalir.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtSalir.Image = CType(resources.GetObject("BtSalir.Image"), System.Drawing.Image)
        Me.BtSalir.Location = New System.Drawing.Point(369, 1)
        Me.BtSalir.Name = "BtSalir"
        Me.BtSalir.Size = New System.Drawing.Size(45, 44)
        Me.BtSalir.TabIndex = 55
        Me.BtSalir.UseVisualStyleBackColor = False
        '
        'Datos_Reporte_Dinamico_Instituciones
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(419, 525)
        Me.Controls.Add(Me.PnMenus)
        Me.Controls.Add(Me.Frame1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Datos_Reporte_Dinamico_Instituciones"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Datos_Reporte_Instituciones"
        Me.Frame1.ResumeLayout(False)
        Me.PnMenus.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents cmbFederacion As System.Windows.Forms.ComboBox
    Public WithEvents cmbTipoCooperativa As System.Windows.Forms.ComboBox
    Public WithEvents CmbFecha As System.Windows.Forms.ComboBox
    Public WithEvents ListFecha As System.Windows.Forms.CheckedListBox
    Public WithEvents cmbPlantilla As System.Windows.Forms.ComboBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Fecha As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PnMenus As System.Windows.Forms.Panel
    Friend WithEvents BtImprimir As System.Windows.Forms.Button
    Friend WithEvents BtSalir As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents CmbInforme As System.Windows.Forms.ComboBox
    Public WithEvents Label3 As System.Windows.Forms.Label
End Class
