<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AdmSesionUsuario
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
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents PnMenus As System.Windows.Forms.Panel
    Friend WithEvents BtDesbloquear As System.Windows.Forms.Button
    Friend WithEvents BtSalir As System.Windows.Forms.Button
    Friend WithEvents BtRefrescar As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Grilla As AxFPSpread.AxvaSpread

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AdmSesionUsuario))
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.Grilla = New AxFPSpread.AxvaSpread
        Me.PnMenus = New System.Windows.Forms.Panel
        Me.BtDesbloquear = New System.Windows.Forms.Button
        Me.BtSalir = New System.Windows.Forms.Button
        Me.BtRefrescar = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame1.SuspendLayout()
        CType(Me.Grilla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnMenus.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Window
        Me.Frame1.Controls.Add(Me.Grilla)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Frame1.Location = New System.Drawing.Point(5, 1)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(700, 290)
        Me.Frame1.TabIndex = 1
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Usuarios Conectados"
        '
        'Grilla
        '
        Me.Grilla.Location = New System.Drawing.Point(7, 18)
        Me.Grilla.Name = "Grilla"
        Me.Grilla.OcxState = CType(resources.GetObject("Grilla.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Grilla.Size = New System.Drawing.Size(688, 263)
        Me.Grilla.TabIndex = 0
        '
        'PnMenus
        '
        Me.PnMenus.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.PnMenus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PnMenus.Controls.Add(Me.BtDesbloquear)
        Me.PnMenus.Controls.Add(Me.BtSalir)
        Me.PnMenus.Controls.Add(Me.BtRefrescar)
        Me.PnMenus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PnMenus.Location = New System.Drawing.Point(0, 301)
        Me.PnMenus.Name = "PnMenus"
        Me.PnMenus.Size = New System.Drawing.Size(712, 52)
        Me.PnMenus.TabIndex = 59
        '
        'BtDesbloquear
        '
        Me.BtDesbloquear.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtDesbloquear.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtDesbloquear.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtDesbloquear.Image = CType(resources.GetObject("BtDesbloquear.Image"), System.Drawing.Image)
        Me.BtDesbloquear.Location = New System.Drawing.Point(554, 1)
        Me.BtDesbloquear.Name = "BtDesbloquear"
        Me.BtDesbloquear.Size = New System.Drawing.Size(45, 44)
        Me.BtDesbloquear.TabIndex = 52
        Me.BtDesbloquear.UseVisualStyleBackColor = False
        '
        'BtSalir
        '
        Me.BtSalir.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtSalir.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtSalir.Image = CType(resources.GetObject("BtSalir.Image"), System.Drawing.Image)
        Me.BtSalir.Location = New System.Drawing.Point(656, 1)
        Me.BtSalir.Name = "BtSalir"
        Me.BtSalir.Size = New System.Drawing.Size(45, 44)
        Me.BtSalir.TabIndex = 55
        Me.BtSalir.UseVisualStyleBackColor = False
        '
        'BtRefrescar
        '
        Me.BtRefrescar.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtRefrescar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtRefrescar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtRefrescar.Image = CType(resources.GetObject("BtRefrescar.Image"), System.Drawing.Image)
        Me.BtRefrescar.Location = New System.Drawing.Point(605, 1)
        Me.BtRefrescar.Name = "BtRefrescar"
        Me.BtRefrescar.Size = New System.Drawing.Size(45, 44)
        Me.BtRefrescar.TabIndex = 51
        Me.BtRefrescar.UseVisualStyleBackColor = False
        '
        'AdmSesionUsuario
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(712, 353)
        Me.Controls.Add(Me.PnMenus)
        Me.Controls.Add(Me.Frame1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "AdmSesionUsuario"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AdmSesionUsuario"
        Me.Frame1.ResumeLayout(False)
        CType(Me.Grilla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnMenus.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
