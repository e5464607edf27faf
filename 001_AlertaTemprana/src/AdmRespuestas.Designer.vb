<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AdmRespuestas
#Region "Código generado por el Diseñador de Windows Forms "
	'Form reemplaza a Dispose para limpiar la lista de componentes.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents fraIndBase As System.Windows.Forms.GroupBox
    Public WithEvents txtCodigo As System.Windows.Forms.TextBox
    Public WithEvents txtDescripcion As System.Windows.Forms.TextBox
    Public WithEvents lblIBase_1 As System.Windows.Forms.Label
    Public WithEvents lblIBase_8 As System.Windows.Forms.Label
    Public WithEvents Arbol As System.Windows.Forms.TreeView
	'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
	'Se puede modificar usando el Diseñador de Windows Forms.
	'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AdmRespuestas))
        Me.fraIndBase = New System.Windows.Forms.GroupBox
        Me.txtCodigo = New System.Windows.Forms.TextBox
        Me.txtDescripcion = New System.Windows.Forms.TextBox
        Me.lblIBase_1 = New System.Windows.Forms.Label
        Me.lblIBase_8 = New System.Windows.Forms.Label
        Me.Arbol = New System.Windows.Forms.TreeView
        Me.PnMenus = New System.Windows.Forms.Panel
        Me.BtEliminar = New System.Windows.Forms.Button
        Me.BtEditar = New System.Windows.Forms.Button
        Me.BtSalir = New System.Windows.Forms.Button
        Me.BtGrabar = New System.Windows.Forms.Button
        Me.BtAgregar = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.fraIndBase.SuspendLayout()
        Me.PnMenus.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraIndBase
        '
        Me.fraIndBase.BackColor = System.Drawing.SystemColors.Window
        Me.fraIndBase.Controls.Add(Me.txtCodigo)
        Me.fraIndBase.Controls.Add(Me.txtDescripcion)
        Me.fraIndBase.Controls.Add(Me.lblIBase_1)
        Me.fraIndBase.Controls.Add(Me.lblIBase_8)
        Me.fraIndBase.ForeColor = System.Drawing.SystemColors.WindowText
        Me.fraIndBase.Location = New System.Drawing.Point(3, 371)
        Me.fraIndBase.Name = "fraIndBase"
        Me.fraIndBase.Padding = New System.Windows.Forms.Padding(0)
        Me.fraIndBase.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraIndBase.Size = New System.Drawing.Size(501, 69)
        Me.fraIndBase.TabIndex = 10
        Me.fraIndBase.TabStop = False
        '
        'txtCodigo
        '
        Me.txtCodigo.AcceptsReturn = True
        Me.txtCodigo.BackColor = System.Drawing.SystemColors.Window
        Me.txtCodigo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCodigo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCodigo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCodigo.Location = New System.Drawing.Point(68, 14)
        Me.txtCodigo.MaxLength = 10
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCodigo.Size = New System.Drawing.Size(90, 20)
        Me.txtCodigo.TabIndex = 1
        '
        'txtDescripcion
        '
        Me.txtDescripcion.AcceptsReturn = True
        Me.txtDescripcion.BackColor = System.Drawing.SystemColors.Window
        Me.txtDescripcion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDescripcion.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDescripcion.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDescripcion.Location = New System.Drawing.Point(68, 40)
        Me.txtDescripcion.MaxLength = 250
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDescripcion.Size = New System.Drawing.Size(427, 20)
        Me.txtDescripcion.TabIndex = 2
        '
        'lblIBase_1
        '
        Me.lblIBase_1.BackColor = System.Drawing.SystemColors.Window
        Me.lblIBase_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblIBase_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblIBase_1.Location = New System.Drawing.Point(4, 42)
        Me.lblIBase_1.Name = "lblIBase_1"
        Me.lblIBase_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblIBase_1.Size = New System.Drawing.Size(63, 23)
        Me.lblIBase_1.TabIndex = 10
        Me.lblIBase_1.Text = "Descripción :"
        '
        'lblIBase_8
        '
        Me.lblIBase_8.BackColor = System.Drawing.SystemColors.Window
        Me.lblIBase_8.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblIBase_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblIBase_8.Location = New System.Drawing.Point(4, 18)
        Me.lblIBase_8.Name = "lblIBase_8"
        Me.lblIBase_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblIBase_8.Size = New System.Drawing.Size(63, 19)
        Me.lblIBase_8.TabIndex = 9
        Me.lblIBase_8.Text = "Codigo        :"
        '
        'Arbol
        '
        Me.Arbol.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Arbol.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Arbol.HideSelection = False
        Me.Arbol.Indent = 12
        Me.Arbol.Location = New System.Drawing.Point(3, 3)
        Me.Arbol.Name = "Arbol"
        Me.Arbol.Size = New System.Drawing.Size(501, 365)
        Me.Arbol.TabIndex = 9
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
        Me.PnMenus.Location = New System.Drawing.Point(0, 442)
        Me.PnMenus.Name = "PnMenus"
        Me.PnMenus.Size = New System.Drawing.Size(508, 52)
        Me.PnMenus.TabIndex = 60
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
        Me.BtSalir.Location = New System.Drawing.Point(456, 3)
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
        'AdmRespuestas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(508, 494)
        Me.Controls.Add(Me.PnMenus)
        Me.Controls.Add(Me.fraIndBase)
        Me.Controls.Add(Me.Arbol)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "AdmRespuestas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AdmRespuestas"
        Me.fraIndBase.ResumeLayout(False)
        Me.fraIndBase.PerformLayout()
        Me.PnMenus.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PnMenus As System.Windows.Forms.Panel
    Friend WithEvents BtEliminar As System.Windows.Forms.Button
    Friend WithEvents BtEditar As System.Windows.Forms.Button
    Friend WithEvents BtSalir As System.Windows.Forms.Button
    Friend WithEvents BtGrabar As System.Windows.Forms.Button
    Friend WithEvents BtAgregar As System.Windows.Forms.Button
#End Region 
End Class
