<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Datos_IngresoMetasIndicador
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AlertaTemprana.Datos_IngresoMetasIndicador))
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.CmbAño = New System.Windows.Forms.ComboBox
        Me.CmdInstituciones = New System.Windows.Forms.Button
        Me.TxtInstitucion = New System.Windows.Forms.TextBox
        Me.cmbPlantilla = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.PnMenus = New System.Windows.Forms.Panel
        Me.BtAceptar = New System.Windows.Forms.Button
        Me.BtSalir = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame1.SuspendLayout()
        Me.PnMenus.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.White
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.CmbAño)
        Me.Frame1.Controls.Add(Me.CmdInstituciones)
        Me.Frame1.Controls.Add(Me.TxtInstitucion)
        Me.Frame1.Controls.Add(Me.cmbPlantilla)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Frame1.Location = New System.Drawing.Point(2, 1)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(388, 148)
        Me.Frame1.TabIndex = 1
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Datos para Monitoreo"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 98)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 13)
        Me.Label3.TabIndex = 71
        Me.Label3.Text = "Año a ingresar"
        '
        'CmbAño
        '
        Me.CmbAño.BackColor = System.Drawing.SystemColors.Window
        Me.CmbAño.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbAño.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbAño.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbAño.Location = New System.Drawing.Point(8, 114)
        Me.CmbAño.Name = "CmbAño"
        Me.CmbAño.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbAño.Size = New System.Drawing.Size(68, 21)
        Me.CmbAño.TabIndex = 70
        '
        'CmdInstituciones
        '
        Me.CmdInstituciones.BackColor = System.Drawing.SystemColors.Control
        Me.CmdInstituciones.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdInstituciones.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdInstituciones.Location = New System.Drawing.Point(332, 70)
        Me.CmdInstituciones.Name = "CmdInstituciones"
        Me.CmdInstituciones.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdInstituciones.Size = New System.Drawing.Size(25, 19)
        Me.CmdInstituciones.TabIndex = 8
        Me.CmdInstituciones.Text = "..."
        Me.CmdInstituciones.UseVisualStyleBackColor = False
        '
        'TxtInstitucion
        '
        Me.TxtInstitucion.AcceptsReturn = True
        Me.TxtInstitucion.BackColor = System.Drawing.Color.White
        Me.TxtInstitucion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtInstitucion.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtInstitucion.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtInstitucion.Location = New System.Drawing.Point(8, 70)
        Me.TxtInstitucion.MaxLength = 0
        Me.TxtInstitucion.Name = "TxtInstitucion"
        Me.TxtInstitucion.ReadOnly = True
        Me.TxtInstitucion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtInstitucion.Size = New System.Drawing.Size(315, 20)
        Me.TxtInstitucion.TabIndex = 7
        '
        'cmbPlantilla
        '
        Me.cmbPlantilla.BackColor = System.Drawing.Color.White
        Me.cmbPlantilla.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbPlantilla.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPlantilla.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbPlantilla.Location = New System.Drawing.Point(8, 32)
        Me.cmbPlantilla.Name = "cmbPlantilla"
        Me.cmbPlantilla.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbPlantilla.Size = New System.Drawing.Size(349, 21)
        Me.cmbPlantilla.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(141, 17)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Institución"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 16)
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
        Me.PnMenus.Controls.Add(Me.BtAceptar)
        Me.PnMenus.Controls.Add(Me.BtSalir)
        Me.PnMenus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PnMenus.Location = New System.Drawing.Point(0, 156)
        Me.PnMenus.Name = "PnMenus"
        Me.PnMenus.Size = New System.Drawing.Size(393, 52)
        Me.PnMenus.TabIndex = 61
        '
        'BtAceptar
        '
        Me.BtAceptar.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtAceptar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtAceptar.Image = CType(resources.GetObject("BtAceptar.Image"), System.Drawing.Image)
        Me.BtAceptar.Location = New System.Drawing.Point(288, 1)
        Me.BtAceptar.Name = "BtAceptar"
        Me.BtAceptar.Size = New System.Drawing.Size(45, 44)
        Me.BtAceptar.TabIndex = 58
        Me.BtAceptar.UseVisualStyleBackColor = False
        '
        'BtSalir
        '
        Me.BtSalir.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtSalir.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtSalir.Image = CType(resources.GetObject("BtSalir.Image"), System.Drawing.Image)
        Me.BtSalir.Location = New System.Drawing.Point(339, 1)
        Me.BtSalir.Name = "BtSalir"
        Me.BtSalir.Size = New System.Drawing.Size(45, 44)
        Me.BtSalir.TabIndex = 55
        Me.BtSalir.UseVisualStyleBackColor = False
        '
        'Datos_IngresoMetasIndicador
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(393, 208)
        Me.Controls.Add(Me.PnMenus)
        Me.Controls.Add(Me.Frame1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Datos_IngresoMetasIndicador"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.PnMenus.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents CmdInstituciones As System.Windows.Forms.Button
    Public WithEvents TxtInstitucion As System.Windows.Forms.TextBox
    Public WithEvents cmbPlantilla As System.Windows.Forms.ComboBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PnMenus As System.Windows.Forms.Panel
    Friend WithEvents BtSalir As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents BtAceptar As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents CmbAño As System.Windows.Forms.ComboBox
End Class
