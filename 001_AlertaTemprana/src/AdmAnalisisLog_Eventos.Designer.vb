<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AdmAnalisisLog_Eventos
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AdmAnalisisLog_Eventos))
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.DtTermino = New System.Windows.Forms.DateTimePicker
        Me.cmbTipoEvento = New System.Windows.Forms.ComboBox
        Me.DtInicio = New System.Windows.Forms.DateTimePicker
        Me.CmbComparacion = New System.Windows.Forms.ComboBox
        Me.MkNumero = New System.Windows.Forms.MaskedTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PnMenus = New System.Windows.Forms.Panel
        Me.BtImprimir = New System.Windows.Forms.Button
        Me.BtSalir = New System.Windows.Forms.Button
        Me.Frame1.SuspendLayout()
        Me.PnMenus.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.White
        Me.Frame1.Controls.Add(Me.DtTermino)
        Me.Frame1.Controls.Add(Me.cmbTipoEvento)
        Me.Frame1.Controls.Add(Me.DtInicio)
        Me.Frame1.Controls.Add(Me.CmbComparacion)
        Me.Frame1.Controls.Add(Me.MkNumero)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(2, 3)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(409, 107)
        Me.Frame1.TabIndex = 1
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Datos para Busqueda"
        '
        'DtTermino
        '
        Me.DtTermino.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtTermino.Location = New System.Drawing.Point(235, 45)
        Me.DtTermino.Name = "DtTermino"
        Me.DtTermino.Size = New System.Drawing.Size(87, 20)
        Me.DtTermino.TabIndex = 4
        '
        'cmbTipoEvento
        '
        Me.cmbTipoEvento.BackColor = System.Drawing.Color.White
        Me.cmbTipoEvento.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbTipoEvento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoEvento.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbTipoEvento.Location = New System.Drawing.Point(76, 18)
        Me.cmbTipoEvento.Name = "cmbTipoEvento"
        Me.cmbTipoEvento.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbTipoEvento.Size = New System.Drawing.Size(323, 21)
        Me.cmbTipoEvento.TabIndex = 2
        '
        'DtInicio
        '
        Me.DtInicio.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtInicio.Location = New System.Drawing.Point(76, 46)
        Me.DtInicio.Name = "DtInicio"
        Me.DtInicio.Size = New System.Drawing.Size(87, 20)
        Me.DtInicio.TabIndex = 3
        '
        'CmbComparacion
        '
        Me.CmbComparacion.BackColor = System.Drawing.Color.White
        Me.CmbComparacion.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbComparacion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbComparacion.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbComparacion.Location = New System.Drawing.Point(76, 74)
        Me.CmbComparacion.Name = "CmbComparacion"
        Me.CmbComparacion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbComparacion.Size = New System.Drawing.Size(37, 21)
        Me.CmbComparacion.TabIndex = 1
        '
        'MkNumero
        '
        Me.MkNumero.AllowPromptAsInput = False
        Me.MkNumero.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MkNumero.Location = New System.Drawing.Point(119, 74)
        Me.MkNumero.Name = "MkNumero"
        Me.MkNumero.Size = New System.Drawing.Size(87, 20)
        Me.MkNumero.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(10, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(65, 15)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Tipo Evento :"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(10, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(63, 15)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Desde"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(166, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(63, 15)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Hasta"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(10, 78)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(63, 15)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Número"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PnMenus
        '
        Me.PnMenus.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.PnMenus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PnMenus.Controls.Add(Me.BtImprimir)
        Me.PnMenus.Controls.Add(Me.BtSalir)
        Me.PnMenus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PnMenus.Location = New System.Drawing.Point(0, 115)
        Me.PnMenus.Name = "PnMenus"
        Me.PnMenus.Size = New System.Drawing.Size(416, 52)
        Me.PnMenus.TabIndex = 60
        '
        'BtImprimir
        '
        Me.BtImprimir.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtImprimir.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtImprimir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtImprimir.Image = CType(resources.GetObject("BtImprimir.Image"), System.Drawing.Image)
        Me.BtImprimir.Location = New System.Drawing.Point(307, 1)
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
        Me.BtSalir.Location = New System.Drawing.Point(358, 1)
        Me.BtSalir.Name = "BtSalir"
        Me.BtSalir.Size = New System.Drawing.Size(45, 44)
        Me.BtSalir.TabIndex = 55
        Me.BtSalir.UseVisualStyleBackColor = False
        '
        'AdmAnalisisLog_Eventos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(416, 167)
        Me.Controls.Add(Me.PnMenus)
        Me.Controls.Add(Me.Frame1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AdmAnalisisLog_Eventos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AdmAnalisisLog_Eventos"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.PnMenus.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents cmbTipoEvento As System.Windows.Forms.ComboBox
    Public WithEvents CmbComparacion As System.Windows.Forms.ComboBox
    Public WithEvents MkNumero As System.Windows.Forms.MaskedTextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DtInicio As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtTermino As System.Windows.Forms.DateTimePicker
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PnMenus As System.Windows.Forms.Panel
    Friend WithEvents BtImprimir As System.Windows.Forms.Button
    Friend WithEvents BtSalir As System.Windows.Forms.Button
End Class
