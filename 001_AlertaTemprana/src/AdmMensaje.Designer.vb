<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AdmMensaje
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AdmMensaje))
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.Grilla = New AxMSFlexGridLib.AxMSFlexGrid
        Me.txtTexto = New System.Windows.Forms.TextBox
        Me.txtDescripcion = New System.Windows.Forms.TextBox
        Me.cmbEstado = New System.Windows.Forms.ComboBox
        Me.cmbTipo = New System.Windows.Forms.ComboBox
        Me.Arbol = New System.Windows.Forms.TreeView
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.PnMenus = New System.Windows.Forms.Panel
        Me.txtCodigo = New System.Windows.Forms.TextBox
        Me.BtEliminar = New System.Windows.Forms.Button
        Me.BtEditar = New System.Windows.Forms.Button
        Me.BtSalir = New System.Windows.Forms.Button
        Me.BtGrabar = New System.Windows.Forms.Button
        Me.BtAgregar = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame1.SuspendLayout()
        CType(Me.Grilla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnMenus.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.White
        Me.Frame1.Controls.Add(Me.Grilla)
        Me.Frame1.Controls.Add(Me.txtTexto)
        Me.Frame1.Controls.Add(Me.txtDescripcion)
        Me.Frame1.Controls.Add(Me.cmbEstado)
        Me.Frame1.Controls.Add(Me.cmbTipo)
        Me.Frame1.Controls.Add(Me.Arbol)
        Me.Frame1.Controls.Add(Me.Label5)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(2, 3)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(806, 355)
        Me.Frame1.TabIndex = 2
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Datos Mensajes"
        '
        'Grilla
        '
        Me.Grilla.Location = New System.Drawing.Point(2, 242)
        Me.Grilla.Name = "Grilla"
        Me.Grilla.OcxState = CType(resources.GetObject("Grilla.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Grilla.Size = New System.Drawing.Size(465, 107)
        Me.Grilla.TabIndex = 18
        '
        'txtTexto
        '
        Me.txtTexto.AcceptsReturn = True
        Me.txtTexto.BackColor = System.Drawing.Color.White
        Me.txtTexto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTexto.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTexto.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTexto.Location = New System.Drawing.Point(4, 106)
        Me.txtTexto.MaxLength = 0
        Me.txtTexto.Multiline = True
        Me.txtTexto.Name = "txtTexto"
        Me.txtTexto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTexto.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtTexto.Size = New System.Drawing.Size(464, 131)
        Me.txtTexto.TabIndex = 5
        '
        'txtDescripcion
        '
        Me.txtDescripcion.AcceptsReturn = True
        Me.txtDescripcion.BackColor = System.Drawing.SystemColors.Window
        Me.txtDescripcion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDescripcion.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDescripcion.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDescripcion.Location = New System.Drawing.Point(4, 38)
        Me.txtDescripcion.MaxLength = 250
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDescripcion.Size = New System.Drawing.Size(311, 20)
        Me.txtDescripcion.TabIndex = 4
        '
        'cmbEstado
        '
        Me.cmbEstado.BackColor = System.Drawing.SystemColors.Window
        Me.cmbEstado.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbEstado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEstado.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbEstado.Location = New System.Drawing.Point(294, 64)
        Me.cmbEstado.Name = "cmbEstado"
        Me.cmbEstado.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbEstado.Size = New System.Drawing.Size(109, 21)
        Me.cmbEstado.TabIndex = 3
        '
        'cmbTipo
        '
        Me.cmbTipo.BackColor = System.Drawing.SystemColors.Window
        Me.cmbTipo.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbTipo.Location = New System.Drawing.Point(74, 64)
        Me.cmbTipo.Name = "cmbTipo"
        Me.cmbTipo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbTipo.Size = New System.Drawing.Size(109, 21)
        Me.cmbTipo.TabIndex = 2
        '
        'Arbol
        '
        Me.Arbol.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Arbol.CheckBoxes = True
        Me.Arbol.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Arbol.Indent = 48
        Me.Arbol.Location = New System.Drawing.Point(472, 26)
        Me.Arbol.Name = "Arbol"
        Me.Arbol.Size = New System.Drawing.Size(329, 323)
        Me.Arbol.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(472, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(203, 15)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "Seleccione destinatario(s) Mensaje"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(6, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(91, 15)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Descripción"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(6, 92)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(91, 15)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Texto Mensaje"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(210, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(83, 15)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Estado Mensaje"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(6, 68)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(67, 15)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Tipo Mensaje"
        '
        'PnMenus
        '
        Me.PnMenus.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.PnMenus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PnMenus.Controls.Add(Me.txtCodigo)
        Me.PnMenus.Controls.Add(Me.BtEliminar)
        Me.PnMenus.Controls.Add(Me.BtEditar)
        Me.PnMenus.Controls.Add(Me.BtSalir)
        Me.PnMenus.Controls.Add(Me.BtGrabar)
        Me.PnMenus.Controls.Add(Me.BtAgregar)
        Me.PnMenus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PnMenus.Location = New System.Drawing.Point(0, 360)
        Me.PnMenus.Name = "PnMenus"
        Me.PnMenus.Size = New System.Drawing.Size(811, 52)
        Me.PnMenus.TabIndex = 60
        '
        'txtCodigo
        '
        Me.txtCodigo.AcceptsReturn = True
        Me.txtCodigo.BackColor = System.Drawing.SystemColors.Window
        Me.txtCodigo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCodigo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCodigo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCodigo.Location = New System.Drawing.Point(650, 18)
        Me.txtCodigo.MaxLength = 255
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCodigo.Size = New System.Drawing.Size(59, 20)
        Me.txtCodigo.TabIndex = 61
        Me.txtCodigo.Visible = False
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
        Me.BtSalir.Location = New System.Drawing.Point(756, 1)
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
        'AdmMensaje
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(811, 412)
        Me.Controls.Add(Me.PnMenus)
        Me.Controls.Add(Me.Frame1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "AdmMensaje"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AdmMensaje"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.Grilla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnMenus.ResumeLayout(False)
        Me.PnMenus.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents txtTexto As System.Windows.Forms.TextBox
    Public WithEvents txtDescripcion As System.Windows.Forms.TextBox
    Public WithEvents cmbEstado As System.Windows.Forms.ComboBox
    Public WithEvents cmbTipo As System.Windows.Forms.ComboBox
    Public WithEvents Arbol As System.Windows.Forms.TreeView
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PnMenus As System.Windows.Forms.Panel
    Friend WithEvents BtEliminar As System.Windows.Forms.Button
    Friend WithEvents BtEditar As System.Windows.Forms.Button
    Friend WithEvents BtSalir As System.Windows.Forms.Button
    Friend WithEvents BtGrabar As System.Windows.Forms.Button
    Friend WithEvents BtAgregar As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Grilla As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents txtCodigo As System.Windows.Forms.TextBox
End Class
