<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AdmAyuda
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AdmAyuda))
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.ChkActivado_4 = New System.Windows.Forms.CheckBox
        Me.txtDescripcion_4 = New System.Windows.Forms.TextBox
        Me.txtUrl_4 = New System.Windows.Forms.TextBox
        Me.ChkActivado_3 = New System.Windows.Forms.CheckBox
        Me.txtDescripcion_3 = New System.Windows.Forms.TextBox
        Me.txtUrl_3 = New System.Windows.Forms.TextBox
        Me.txtUrl_2 = New System.Windows.Forms.TextBox
        Me.txtUrl_1 = New System.Windows.Forms.TextBox
        Me.txtDescripcion_2 = New System.Windows.Forms.TextBox
        Me.ChkActivado_2 = New System.Windows.Forms.CheckBox
        Me.txtDescripcion_0 = New System.Windows.Forms.TextBox
        Me.txtDescripcion_1 = New System.Windows.Forms.TextBox
        Me.txtUrl_0 = New System.Windows.Forms.TextBox
        Me.ChkActivado_0 = New System.Windows.Forms.CheckBox
        Me.ChkActivado_1 = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.PnMenus = New System.Windows.Forms.Panel
        Me.BtSalir = New System.Windows.Forms.Button
        Me.BtGrabar = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame1.SuspendLayout()
        Me.PnMenus.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Window
        Me.Frame1.Controls.Add(Me.ChkActivado_4)
        Me.Frame1.Controls.Add(Me.txtDescripcion_4)
        Me.Frame1.Controls.Add(Me.txtUrl_4)
        Me.Frame1.Controls.Add(Me.ChkActivado_3)
        Me.Frame1.Controls.Add(Me.txtDescripcion_3)
        Me.Frame1.Controls.Add(Me.txtUrl_3)
        Me.Frame1.Controls.Add(Me.txtUrl_2)
        Me.Frame1.Controls.Add(Me.txtUrl_1)
        Me.Frame1.Controls.Add(Me.txtDescripcion_2)
        Me.Frame1.Controls.Add(Me.ChkActivado_2)
        Me.Frame1.Controls.Add(Me.txtDescripcion_0)
        Me.Frame1.Controls.Add(Me.txtDescripcion_1)
        Me.Frame1.Controls.Add(Me.txtUrl_0)
        Me.Frame1.Controls.Add(Me.ChkActivado_0)
        Me.Frame1.Controls.Add(Me.ChkActivado_1)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Frame1.Location = New System.Drawing.Point(3, 3)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(653, 155)
        Me.Frame1.TabIndex = 1
        Me.Frame1.TabStop = False
        '
        'ChkActivado_4
        '
        Me.ChkActivado_4.BackColor = System.Drawing.Color.White
        Me.ChkActivado_4.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkActivado_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkActivado_4.Location = New System.Drawing.Point(8, 130)
        Me.ChkActivado_4.Name = "ChkActivado_4"
        Me.ChkActivado_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkActivado_4.Size = New System.Drawing.Size(87, 17)
        Me.ChkActivado_4.TabIndex = 19
        Me.ChkActivado_4.Text = "Activado"
        Me.ChkActivado_4.UseVisualStyleBackColor = False
        '
        'txtDescripcion_4
        '
        Me.txtDescripcion_4.AcceptsReturn = True
        Me.txtDescripcion_4.BackColor = System.Drawing.SystemColors.Window
        Me.txtDescripcion_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDescripcion_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDescripcion_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescripcion_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDescripcion_4.Location = New System.Drawing.Point(100, 128)
        Me.txtDescripcion_4.MaxLength = 0
        Me.txtDescripcion_4.Name = "txtDescripcion_4"
        Me.txtDescripcion_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDescripcion_4.Size = New System.Drawing.Size(200, 20)
        Me.txtDescripcion_4.TabIndex = 18
        '
        'txtUrl_4
        '
        Me.txtUrl_4.AcceptsReturn = True
        Me.txtUrl_4.BackColor = System.Drawing.SystemColors.Window
        Me.txtUrl_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtUrl_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtUrl_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUrl_4.Location = New System.Drawing.Point(314, 128)
        Me.txtUrl_4.MaxLength = 0
        Me.txtUrl_4.Name = "txtUrl_4"
        Me.txtUrl_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtUrl_4.Size = New System.Drawing.Size(334, 20)
        Me.txtUrl_4.TabIndex = 17
        '
        'ChkActivado_3
        '
        Me.ChkActivado_3.BackColor = System.Drawing.Color.White
        Me.ChkActivado_3.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkActivado_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkActivado_3.Location = New System.Drawing.Point(8, 106)
        Me.ChkActivado_3.Name = "ChkActivado_3"
        Me.ChkActivado_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkActivado_3.Size = New System.Drawing.Size(87, 17)
        Me.ChkActivado_3.TabIndex = 16
        Me.ChkActivado_3.Text = "Activado"
        Me.ChkActivado_3.UseVisualStyleBackColor = False
        '
        'txtDescripcion_3
        '
        Me.txtDescripcion_3.AcceptsReturn = True
        Me.txtDescripcion_3.BackColor = System.Drawing.SystemColors.Window
        Me.txtDescripcion_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDescripcion_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDescripcion_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescripcion_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDescripcion_3.Location = New System.Drawing.Point(100, 104)
        Me.txtDescripcion_3.MaxLength = 0
        Me.txtDescripcion_3.Name = "txtDescripcion_3"
        Me.txtDescripcion_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDescripcion_3.Size = New System.Drawing.Size(200, 20)
        Me.txtDescripcion_3.TabIndex = 15
        '
        'txtUrl_3
        '
        Me.txtUrl_3.AcceptsReturn = True
        Me.txtUrl_3.BackColor = System.Drawing.SystemColors.Window
        Me.txtUrl_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtUrl_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtUrl_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUrl_3.Location = New System.Drawing.Point(314, 104)
        Me.txtUrl_3.MaxLength = 0
        Me.txtUrl_3.Name = "txtUrl_3"
        Me.txtUrl_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtUrl_3.Size = New System.Drawing.Size(334, 20)
        Me.txtUrl_3.TabIndex = 14
        '
        'txtUrl_2
        '
        Me.txtUrl_2.AcceptsReturn = True
        Me.txtUrl_2.BackColor = System.Drawing.SystemColors.Window
        Me.txtUrl_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtUrl_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtUrl_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUrl_2.Location = New System.Drawing.Point(314, 80)
        Me.txtUrl_2.MaxLength = 0
        Me.txtUrl_2.Name = "txtUrl_2"
        Me.txtUrl_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtUrl_2.Size = New System.Drawing.Size(334, 20)
        Me.txtUrl_2.TabIndex = 9
        '
        'txtUrl_1
        '
        Me.txtUrl_1.AcceptsReturn = True
        Me.txtUrl_1.BackColor = System.Drawing.SystemColors.Window
        Me.txtUrl_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtUrl_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtUrl_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUrl_1.Location = New System.Drawing.Point(314, 56)
        Me.txtUrl_1.MaxLength = 0
        Me.txtUrl_1.Name = "txtUrl_1"
        Me.txtUrl_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtUrl_1.Size = New System.Drawing.Size(334, 20)
        Me.txtUrl_1.TabIndex = 6
        '
        'txtDescripcion_2
        '
        Me.txtDescripcion_2.AcceptsReturn = True
        Me.txtDescripcion_2.BackColor = System.Drawing.SystemColors.Window
        Me.txtDescripcion_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDescripcion_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDescripcion_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescripcion_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDescripcion_2.Location = New System.Drawing.Point(100, 80)
        Me.txtDescripcion_2.MaxLength = 0
        Me.txtDescripcion_2.Name = "txtDescripcion_2"
        Me.txtDescripcion_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDescripcion_2.Size = New System.Drawing.Size(200, 20)
        Me.txtDescripcion_2.TabIndex = 8
        '
        'ChkActivado_2
        '
        Me.ChkActivado_2.BackColor = System.Drawing.Color.White
        Me.ChkActivado_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkActivado_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkActivado_2.Location = New System.Drawing.Point(8, 82)
        Me.ChkActivado_2.Name = "ChkActivado_2"
        Me.ChkActivado_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkActivado_2.Size = New System.Drawing.Size(87, 17)
        Me.ChkActivado_2.TabIndex = 7
        Me.ChkActivado_2.Text = "Activado"
        Me.ChkActivado_2.UseVisualStyleBackColor = False
        '
        'txtDescripcion_0
        '
        Me.txtDescripcion_0.AcceptsReturn = True
        Me.txtDescripcion_0.BackColor = System.Drawing.SystemColors.Window
        Me.txtDescripcion_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDescripcion_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDescripcion_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescripcion_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDescripcion_0.Location = New System.Drawing.Point(100, 32)
        Me.txtDescripcion_0.MaxLength = 0
        Me.txtDescripcion_0.Name = "txtDescripcion_0"
        Me.txtDescripcion_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDescripcion_0.Size = New System.Drawing.Size(200, 20)
        Me.txtDescripcion_0.TabIndex = 2
        '
        'txtDescripcion_1
        '
        Me.txtDescripcion_1.AcceptsReturn = True
        Me.txtDescripcion_1.BackColor = System.Drawing.SystemColors.Window
        Me.txtDescripcion_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDescripcion_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDescripcion_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescripcion_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDescripcion_1.Location = New System.Drawing.Point(100, 56)
        Me.txtDescripcion_1.MaxLength = 0
        Me.txtDescripcion_1.Name = "txtDescripcion_1"
        Me.txtDescripcion_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDescripcion_1.Size = New System.Drawing.Size(200, 20)
        Me.txtDescripcion_1.TabIndex = 5
        '
        'txtUrl_0
        '
        Me.txtUrl_0.AcceptsReturn = True
        Me.txtUrl_0.BackColor = System.Drawing.SystemColors.Window
        Me.txtUrl_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtUrl_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtUrl_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUrl_0.Location = New System.Drawing.Point(314, 32)
        Me.txtUrl_0.MaxLength = 0
        Me.txtUrl_0.Name = "txtUrl_0"
        Me.txtUrl_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtUrl_0.Size = New System.Drawing.Size(334, 20)
        Me.txtUrl_0.TabIndex = 3
        '
        'ChkActivado_0
        '
        Me.ChkActivado_0.BackColor = System.Drawing.Color.White
        Me.ChkActivado_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkActivado_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkActivado_0.Location = New System.Drawing.Point(8, 34)
        Me.ChkActivado_0.Name = "ChkActivado_0"
        Me.ChkActivado_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkActivado_0.Size = New System.Drawing.Size(87, 17)
        Me.ChkActivado_0.TabIndex = 1
        Me.ChkActivado_0.Text = "Activado"
        Me.ChkActivado_0.UseVisualStyleBackColor = False
        '
        'ChkActivado_1
        '
        Me.ChkActivado_1.BackColor = System.Drawing.Color.White
        Me.ChkActivado_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkActivado_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkActivado_1.Location = New System.Drawing.Point(8, 58)
        Me.ChkActivado_1.Name = "ChkActivado_1"
        Me.ChkActivado_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkActivado_1.Size = New System.Drawing.Size(87, 17)
        Me.ChkActivado_1.TabIndex = 4
        Me.ChkActivado_1.Text = "Activado"
        Me.ChkActivado_1.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(316, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(331, 15)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Dirección Url (ejemplo:  http://www.xxx.com/manual.htm)"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(100, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(199, 15)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Descripción Botón"
        '
        'PnMenus
        '
        Me.PnMenus.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.PnMenus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PnMenus.Controls.Add(Me.BtSalir)
        Me.PnMenus.Controls.Add(Me.BtGrabar)
        Me.PnMenus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PnMenus.Location = New System.Drawing.Point(0, 160)
        Me.PnMenus.Name = "PnMenus"
        Me.PnMenus.Size = New System.Drawing.Size(657, 52)
        Me.PnMenus.TabIndex = 59
        '
        'BtSalir
        '
        Me.BtSalir.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtSalir.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtSalir.Image = CType(resources.GetObject("BtSalir.Image"), System.Drawing.Image)
        Me.BtSalir.Location = New System.Drawing.Point(604, 3)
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
        Me.BtGrabar.Location = New System.Drawing.Point(3, 1)
        Me.BtGrabar.Name = "BtGrabar"
        Me.BtGrabar.Size = New System.Drawing.Size(45, 44)
        Me.BtGrabar.TabIndex = 53
        Me.BtGrabar.UseVisualStyleBackColor = False
        '
        'AdmAyuda
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(657, 212)
        Me.Controls.Add(Me.PnMenus)
        Me.Controls.Add(Me.Frame1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AdmAyuda"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AdmAyuda"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.PnMenus.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents ChkActivado_4 As System.Windows.Forms.CheckBox
    Public WithEvents txtDescripcion_4 As System.Windows.Forms.TextBox
    Public WithEvents txtUrl_4 As System.Windows.Forms.TextBox
    Public WithEvents ChkActivado_3 As System.Windows.Forms.CheckBox
    Public WithEvents txtDescripcion_3 As System.Windows.Forms.TextBox
    Public WithEvents txtUrl_3 As System.Windows.Forms.TextBox
    Public WithEvents txtUrl_2 As System.Windows.Forms.TextBox
    Public WithEvents txtUrl_1 As System.Windows.Forms.TextBox
    Public WithEvents txtDescripcion_2 As System.Windows.Forms.TextBox
    Public WithEvents ChkActivado_2 As System.Windows.Forms.CheckBox
    Public WithEvents txtDescripcion_0 As System.Windows.Forms.TextBox
    Public WithEvents txtDescripcion_1 As System.Windows.Forms.TextBox
    Public WithEvents txtUrl_0 As System.Windows.Forms.TextBox
    Public WithEvents ChkActivado_0 As System.Windows.Forms.CheckBox
    Public WithEvents ChkActivado_1 As System.Windows.Forms.CheckBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PnMenus As System.Windows.Forms.Panel
    Friend WithEvents BtSalir As System.Windows.Forms.Button
    Friend WithEvents BtGrabar As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
