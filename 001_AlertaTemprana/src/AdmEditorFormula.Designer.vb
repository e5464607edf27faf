<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AdmEditorFormula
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.LblDescripcion = New System.Windows.Forms.Label
        Me.LblFormula = New System.Windows.Forms.Label
        Me.TxtFormula = New System.Windows.Forms.TextBox
        Me.PnMenus = New System.Windows.Forms.Panel
        Me.BtAceptar = New System.Windows.Forms.Button
        Me.BtSalir = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PnMenus.SuspendLayout()
        Me.SuspendLayout()
        '
        'LblDescripcion
        '
        Me.LblDescripcion.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDescripcion.Location = New System.Drawing.Point(12, 9)
        Me.LblDescripcion.Name = "LblDescripcion"
        Me.LblDescripcion.Size = New System.Drawing.Size(560, 18)
        '
        'LblFormula
        '
        Me.LblFormula.Location = New System.Drawing.Point(12, 33)
        Me.LblFormula.Name = "LblFormula"
        Me.LblFormula.Size = New System.Drawing.Size(80, 17)
        Me.LblFormula.Text = "Formula :"
        '
        'TxtFormula
        '
        Me.TxtFormula.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtFormula.Location = New System.Drawing.Point(12, 52)
        Me.TxtFormula.Multiline = True
        Me.TxtFormula.Name = "TxtFormula"
        Me.TxtFormula.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtFormula.Size = New System.Drawing.Size(560, 120)
        Me.TxtFormula.TabIndex = 0
        '
        'PnMenus
        '
        Me.PnMenus.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.PnMenus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PnMenus.Controls.Add(Me.BtAceptar)
        Me.PnMenus.Controls.Add(Me.BtSalir)
        Me.PnMenus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PnMenus.Location = New System.Drawing.Point(0, 182)
        Me.PnMenus.Name = "PnMenus"
        Me.PnMenus.Size = New System.Drawing.Size(584, 52)
        '
        'BtAceptar
        '
        Me.BtAceptar.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtAceptar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtAceptar.Location = New System.Drawing.Point(480, 3)
        Me.BtAceptar.Name = "BtAceptar"
        Me.BtAceptar.Size = New System.Drawing.Size(45, 44)
        Me.BtAceptar.TabIndex = 1
        Me.BtAceptar.UseVisualStyleBackColor = False
        '
        'BtSalir
        '
        Me.BtSalir.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtSalir.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtSalir.Location = New System.Drawing.Point(531, 3)
        Me.BtSalir.Name = "BtSalir"
        Me.BtSalir.Size = New System.Drawing.Size(45, 44)
        Me.BtSalir.TabIndex = 2
        Me.BtSalir.UseVisualStyleBackColor = False
        '
        'AdmEditorFormula
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.BtSalir
        Me.ClientSize = New System.Drawing.Size(584, 234)
        Me.Controls.Add(Me.LblDescripcion)
        Me.Controls.Add(Me.LblFormula)
        Me.Controls.Add(Me.TxtFormula)
        Me.Controls.Add(Me.PnMenus)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AdmEditorFormula"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Editor de Formula"
        Me.PnMenus.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblDescripcion As System.Windows.Forms.Label
    Friend WithEvents LblFormula As System.Windows.Forms.Label
    Friend WithEvents TxtFormula As System.Windows.Forms.TextBox
    Friend WithEvents PnMenus As System.Windows.Forms.Panel
    Friend WithEvents BtAceptar As System.Windows.Forms.Button
    Friend WithEvents BtSalir As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
