<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmInstituciones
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmInstituciones))
        Me.Arbol = New System.Windows.Forms.TreeView
        Me.txtTitulo = New System.Windows.Forms.Label
        Me.PnMenus = New System.Windows.Forms.Panel
        Me.BtSalir = New System.Windows.Forms.Button
        Me.BtAceptar = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PnMenus.SuspendLayout()
        Me.SuspendLayout()
        '
        'Arbol
        '
        Me.Arbol.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Arbol.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Arbol.Indent = 16
        Me.Arbol.Location = New System.Drawing.Point(4, 23)
        Me.Arbol.Name = "Arbol"
        Me.Arbol.Size = New System.Drawing.Size(489, 299)
        Me.Arbol.TabIndex = 5
        '
        'txtTitulo
        '
        Me.txtTitulo.BackColor = System.Drawing.Color.White
        Me.txtTitulo.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtTitulo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtTitulo.Location = New System.Drawing.Point(4, 7)
        Me.txtTitulo.Name = "txtTitulo"
        Me.txtTitulo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTitulo.Size = New System.Drawing.Size(489, 13)
        Me.txtTitulo.TabIndex = 4
        Me.txtTitulo.Text = "Seleccione una Institución"
        '
        'PnMenus
        '
        Me.PnMenus.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.PnMenus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PnMenus.Controls.Add(Me.BtSalir)
        Me.PnMenus.Controls.Add(Me.BtAceptar)
        Me.PnMenus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PnMenus.Location = New System.Drawing.Point(0, 327)
        Me.PnMenus.Name = "PnMenus"
        Me.PnMenus.Size = New System.Drawing.Size(497, 52)
        Me.PnMenus.TabIndex = 61
        '
        'BtSalir
        '
        Me.BtSalir.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtSalir.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtSalir.Image = CType(resources.GetObject("BtSalir.Image"), System.Drawing.Image)
        Me.BtSalir.Location = New System.Drawing.Point(445, 1)
        Me.BtSalir.Name = "BtSalir"
        Me.BtSalir.Size = New System.Drawing.Size(45, 44)
        Me.BtSalir.TabIndex = 55
        Me.BtSalir.UseVisualStyleBackColor = False
        '
        'BtAceptar
        '
        Me.BtAceptar.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtAceptar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtAceptar.Image = CType(resources.GetObject("BtAceptar.Image"), System.Drawing.Image)
        Me.BtAceptar.Location = New System.Drawing.Point(395, 1)
        Me.BtAceptar.Name = "BtAceptar"
        Me.BtAceptar.Size = New System.Drawing.Size(45, 44)
        Me.BtAceptar.TabIndex = 51
        Me.BtAceptar.UseVisualStyleBackColor = False
        '
        'FrmInstituciones
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(497, 379)
        Me.Controls.Add(Me.PnMenus)
        Me.Controls.Add(Me.Arbol)
        Me.Controls.Add(Me.txtTitulo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmInstituciones"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FrmInstituciones"
        Me.PnMenus.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Arbol As System.Windows.Forms.TreeView
    Public WithEvents txtTitulo As System.Windows.Forms.Label
    Friend WithEvents PnMenus As System.Windows.Forms.Panel
    Friend WithEvents BtSalir As System.Windows.Forms.Button
    Friend WithEvents BtAceptar As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
