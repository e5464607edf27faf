<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAbrirMetasMonitoreo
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAbrirMetasMonitoreo))
        Me.PnMenus = New System.Windows.Forms.Panel()
        Me.BtSalir = New System.Windows.Forms.Button()
        Me.BtImprimir = New System.Windows.Forms.Button()
        Me.BtEliminar = New System.Windows.Forms.Button()
        Me.BtAgregar = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Sp_Periodo = New AxFPSpread.AxvaSpread()
        Me.PnMenus.SuspendLayout()
        CType(Me.Sp_Periodo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PnMenus
        '
        Me.PnMenus.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.PnMenus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PnMenus.Controls.Add(Me.BtSalir)
        Me.PnMenus.Controls.Add(Me.BtImprimir)
        Me.PnMenus.Controls.Add(Me.BtEliminar)
        Me.PnMenus.Controls.Add(Me.BtAgregar)
        Me.PnMenus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PnMenus.Location = New System.Drawing.Point(0, 341)
        Me.PnMenus.Name = "PnMenus"
        Me.PnMenus.Size = New System.Drawing.Size(774, 52)
        Me.PnMenus.TabIndex = 60
        '
        'BtSalir
        '
        Me.BtSalir.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtSalir.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtSalir.Image = CType(resources.GetObject("BtSalir.Image"), System.Drawing.Image)
        Me.BtSalir.Location = New System.Drawing.Point(719, 1)
        Me.BtSalir.Name = "BtSalir"
        Me.BtSalir.Size = New System.Drawing.Size(45, 44)
        Me.BtSalir.TabIndex = 60
        Me.BtSalir.UseVisualStyleBackColor = False
        '
        'BtImprimir
        '
        Me.BtImprimir.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtImprimir.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtImprimir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtImprimir.Image = CType(resources.GetObject("BtImprimir.Image"), System.Drawing.Image)
        Me.BtImprimir.Location = New System.Drawing.Point(668, 1)
        Me.BtImprimir.Name = "BtImprimir"
        Me.BtImprimir.Size = New System.Drawing.Size(45, 44)
        Me.BtImprimir.TabIndex = 59
        Me.BtImprimir.UseVisualStyleBackColor = False
        '
        'BtEliminar
        '
        Me.BtEliminar.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtEliminar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtEliminar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtEliminar.Image = CType(resources.GetObject("BtEliminar.Image"), System.Drawing.Image)
        Me.BtEliminar.Location = New System.Drawing.Point(617, 1)
        Me.BtEliminar.Name = "BtEliminar"
        Me.BtEliminar.Size = New System.Drawing.Size(45, 44)
        Me.BtEliminar.TabIndex = 54
        Me.BtEliminar.UseVisualStyleBackColor = False
        '
        'BtAgregar
        '
        Me.BtAgregar.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtAgregar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtAgregar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtAgregar.Image = CType(resources.GetObject("BtAgregar.Image"), System.Drawing.Image)
        Me.BtAgregar.Location = New System.Drawing.Point(566, 1)
        Me.BtAgregar.Name = "BtAgregar"
        Me.BtAgregar.Size = New System.Drawing.Size(45, 44)
        Me.BtAgregar.TabIndex = 51
        Me.BtAgregar.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(5, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(182, 14)
        Me.Label1.TabIndex = 63
        Me.Label1.Text = "Seleccione una Meta para Monitoreo"
        '
        'Sp_Periodo
        '
        Me.Sp_Periodo.Location = New System.Drawing.Point(2, 29)
        Me.Sp_Periodo.Name = "Sp_Periodo"
        Me.Sp_Periodo.OcxState = CType(resources.GetObject("Sp_Periodo.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Sp_Periodo.Size = New System.Drawing.Size(768, 306)
        Me.Sp_Periodo.TabIndex = 62
        '
        'FrmAbrirMetasMonitoreo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(774, 393)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Sp_Periodo)
        Me.Controls.Add(Me.PnMenus)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FrmAbrirMetasMonitoreo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " Ingreso Metas para Monitoreo de Estados Financiero"
        Me.PnMenus.ResumeLayout(False)
        CType(Me.Sp_Periodo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PnMenus As System.Windows.Forms.Panel
    Friend WithEvents BtEliminar As System.Windows.Forms.Button
    Friend WithEvents BtAgregar As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Sp_Periodo As AxFPSpread.AxvaSpread
    Friend WithEvents BtImprimir As System.Windows.Forms.Button
    Friend WithEvents BtSalir As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
