<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AdmEsquema_MonitoreoIndicador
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AdmEsquema_MonitoreoIndicador))
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Grilla = New AxMSFlexGridLib.AxMSFlexGrid
        Me.cmbPlantilla = New System.Windows.Forms.ComboBox
        Me.txtId_Indicador = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.PnMenus = New System.Windows.Forms.Panel
        Me.BtEliminar = New System.Windows.Forms.Button
        Me.BtSalir = New System.Windows.Forms.Button
        Me.BtAgregar = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame2.SuspendLayout()
        CType(Me.Grilla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnMenus.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.Color.White
        Me.Frame2.Controls.Add(Me.Label1)
        Me.Frame2.Controls.Add(Me.Grilla)
        Me.Frame2.Controls.Add(Me.cmbPlantilla)
        Me.Frame2.Controls.Add(Me.txtId_Indicador)
        Me.Frame2.Controls.Add(Me.Label3)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Frame2.Location = New System.Drawing.Point(2, 1)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(496, 377)
        Me.Frame2.TabIndex = 1
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Detalle Esquema"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(3, 62)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(129, 17)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Indicador"
        '
        'Grilla
        '
        Me.Grilla.Location = New System.Drawing.Point(6, 108)
        Me.Grilla.Name = "Grilla"
        Me.Grilla.OcxState = CType(resources.GetObject("Grilla.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Grilla.Size = New System.Drawing.Size(481, 264)
        Me.Grilla.TabIndex = 15
        '
        'cmbPlantilla
        '
        Me.cmbPlantilla.BackColor = System.Drawing.Color.White
        Me.cmbPlantilla.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbPlantilla.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPlantilla.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbPlantilla.Location = New System.Drawing.Point(6, 32)
        Me.cmbPlantilla.Name = "cmbPlantilla"
        Me.cmbPlantilla.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbPlantilla.Size = New System.Drawing.Size(481, 21)
        Me.cmbPlantilla.TabIndex = 13
        '
        'txtId_Indicador
        '
        Me.txtId_Indicador.AcceptsReturn = True
        Me.txtId_Indicador.BackColor = System.Drawing.Color.White
        Me.txtId_Indicador.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtId_Indicador.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtId_Indicador.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtId_Indicador.Location = New System.Drawing.Point(6, 80)
        Me.txtId_Indicador.MaxLength = 250
        Me.txtId_Indicador.Name = "txtId_Indicador"
        Me.txtId_Indicador.ReadOnly = True
        Me.txtId_Indicador.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtId_Indicador.Size = New System.Drawing.Size(101, 20)
        Me.txtId_Indicador.TabIndex = 9
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(4, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(129, 17)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Plantilla"
        '
        'PnMenus
        '
        Me.PnMenus.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.PnMenus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PnMenus.Controls.Add(Me.BtEliminar)
        Me.PnMenus.Controls.Add(Me.BtSalir)
        Me.PnMenus.Controls.Add(Me.BtAgregar)
        Me.PnMenus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PnMenus.Location = New System.Drawing.Point(0, 380)
        Me.PnMenus.Name = "PnMenus"
        Me.PnMenus.Size = New System.Drawing.Size(500, 52)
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
        'BtSalir
        '
        Me.BtSalir.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtSalir.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtSalir.Image = CType(resources.GetObject("BtSalir.Image"), System.Drawing.Image)
        Me.BtSalir.Location = New System.Drawing.Point(442, 3)
        Me.BtSalir.Name = "BtSalir"
        Me.BtSalir.Size = New System.Drawing.Size(45, 44)
        Me.BtSalir.TabIndex = 55
        Me.BtSalir.UseVisualStyleBackColor = False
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
        'AdmEsquema_MonitoreoIndicador
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(500, 432)
        Me.Controls.Add(Me.PnMenus)
        Me.Controls.Add(Me.Frame2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AdmEsquema_MonitoreoIndicador"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        CType(Me.Grilla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnMenus.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents cmbPlantilla As System.Windows.Forms.ComboBox
    Public WithEvents txtId_Indicador As System.Windows.Forms.TextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PnMenus As System.Windows.Forms.Panel
    Friend WithEvents BtEliminar As System.Windows.Forms.Button
    Friend WithEvents BtSalir As System.Windows.Forms.Button
    Friend WithEvents BtAgregar As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Grilla As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents Label1 As System.Windows.Forms.Label
End Class
