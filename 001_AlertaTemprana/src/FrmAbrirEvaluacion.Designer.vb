<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAbrirEvaluacion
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CmbTipoEvaluacion = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CmbEstado = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CmbAño = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CmbMes = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CmbTipoCooperativa = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CmbFederacion = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.CmbVistoBueno = New System.Windows.Forms.ComboBox()
        Me.PnMenus = New System.Windows.Forms.Panel()
        Me.BtAbrir = New System.Windows.Forms.Button()
        Me.BtAgregar = New System.Windows.Forms.Button()
        Me.BtEliminar = New System.Windows.Forms.Button()
        Me.BtEstado = New System.Windows.Forms.Button()
        Me.BtVistoBueno = New System.Windows.Forms.Button()
        Me.BtSalir = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Sp_Evaluacion = New AxFPSpread.AxvaSpread()
        Me.Frame1.SuspendLayout()
        Me.PnMenus.SuspendLayout()
        CType(Me.Sp_Evaluacion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.White
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.CmbTipoEvaluacion)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.CmbEstado)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.CmbAño)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.Controls.Add(Me.CmbMes)
        Me.Frame1.Controls.Add(Me.Label5)
        Me.Frame1.Controls.Add(Me.CmbTipoCooperativa)
        Me.Frame1.Controls.Add(Me.Label6)
        Me.Frame1.Controls.Add(Me.CmbFederacion)
        Me.Frame1.Controls.Add(Me.Label7)
        Me.Frame1.Controls.Add(Me.CmbVistoBueno)
        Me.Frame1.Location = New System.Drawing.Point(2, 1)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(768, 100)
        Me.Frame1.TabIndex = 1
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Filtros"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Tipo Evaluación"
        '
        'CmbTipoEvaluacion
        '
        Me.CmbTipoEvaluacion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbTipoEvaluacion.Location = New System.Drawing.Point(8, 31)
        Me.CmbTipoEvaluacion.Name = "CmbTipoEvaluacion"
        Me.CmbTipoEvaluacion.Size = New System.Drawing.Size(180, 21)
        Me.CmbTipoEvaluacion.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(198, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Estado"
        '
        'CmbEstado
        '
        Me.CmbEstado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbEstado.Location = New System.Drawing.Point(198, 31)
        Me.CmbEstado.Name = "CmbEstado"
        Me.CmbEstado.Size = New System.Drawing.Size(180, 21)
        Me.CmbEstado.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(388, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "Año"
        '
        'CmbAño
        '
        Me.CmbAño.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbAño.Location = New System.Drawing.Point(388, 31)
        Me.CmbAño.Name = "CmbAño"
        Me.CmbAño.Size = New System.Drawing.Size(180, 21)
        Me.CmbAño.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(578, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Mes"
        '
        'CmbMes
        '
        Me.CmbMes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbMes.Location = New System.Drawing.Point(578, 31)
        Me.CmbMes.Name = "CmbMes"
        Me.CmbMes.Size = New System.Drawing.Size(180, 21)
        Me.CmbMes.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 56)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "Tipo Cooperativa"
        '
        'CmbTipoCooperativa
        '
        Me.CmbTipoCooperativa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbTipoCooperativa.Location = New System.Drawing.Point(8, 71)
        Me.CmbTipoCooperativa.Name = "CmbTipoCooperativa"
        Me.CmbTipoCooperativa.Size = New System.Drawing.Size(180, 21)
        Me.CmbTipoCooperativa.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(198, 56)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 25
        Me.Label6.Text = "Federación"
        '
        'CmbFederacion
        '
        Me.CmbFederacion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbFederacion.Location = New System.Drawing.Point(198, 71)
        Me.CmbFederacion.Name = "CmbFederacion"
        Me.CmbFederacion.Size = New System.Drawing.Size(180, 21)
        Me.CmbFederacion.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(388, 56)
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 26
        Me.Label7.Text = "Visto Bueno"
        '
        'CmbVistoBueno
        '
        Me.CmbVistoBueno.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbVistoBueno.Location = New System.Drawing.Point(388, 71)
        Me.CmbVistoBueno.Name = "CmbVistoBueno"
        Me.CmbVistoBueno.Size = New System.Drawing.Size(180, 21)
        Me.CmbVistoBueno.TabIndex = 6
        '
        'Sp_Evaluacion
        '
        Me.Sp_Evaluacion.Location = New System.Drawing.Point(2, 105)
        Me.Sp_Evaluacion.Name = "Sp_Evaluacion"
        Me.Sp_Evaluacion.Size = New System.Drawing.Size(768, 284)
        Me.Sp_Evaluacion.TabIndex = 10
        '
        'PnMenus
        '
        Me.PnMenus.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.PnMenus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PnMenus.Controls.Add(Me.BtAbrir)
        Me.PnMenus.Controls.Add(Me.BtAgregar)
        Me.PnMenus.Controls.Add(Me.BtEliminar)
        Me.PnMenus.Controls.Add(Me.BtEstado)
        Me.PnMenus.Controls.Add(Me.BtVistoBueno)
        Me.PnMenus.Controls.Add(Me.BtSalir)
        Me.PnMenus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PnMenus.Location = New System.Drawing.Point(0, 395)
        Me.PnMenus.Name = "PnMenus"
        Me.PnMenus.Size = New System.Drawing.Size(774, 52)
        Me.PnMenus.TabIndex = 60
        '
        'BtAbrir
        '
        Me.BtAbrir.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtAbrir.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtAbrir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtAbrir.Location = New System.Drawing.Point(464, 1)
        Me.BtAbrir.Name = "BtAbrir"
        Me.BtAbrir.Size = New System.Drawing.Size(45, 44)
        Me.BtAbrir.TabIndex = 50
        Me.BtAbrir.UseVisualStyleBackColor = False
        '
        'BtAgregar
        '
        Me.BtAgregar.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtAgregar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtAgregar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtAgregar.Location = New System.Drawing.Point(515, 1)
        Me.BtAgregar.Name = "BtAgregar"
        Me.BtAgregar.Size = New System.Drawing.Size(45, 44)
        Me.BtAgregar.TabIndex = 51
        Me.BtAgregar.UseVisualStyleBackColor = False
        '
        'BtEliminar
        '
        Me.BtEliminar.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtEliminar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtEliminar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtEliminar.Location = New System.Drawing.Point(566, 1)
        Me.BtEliminar.Name = "BtEliminar"
        Me.BtEliminar.Size = New System.Drawing.Size(45, 44)
        Me.BtEliminar.TabIndex = 52
        Me.BtEliminar.UseVisualStyleBackColor = False
        '
        'BtEstado
        '
        Me.BtEstado.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtEstado.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtEstado.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtEstado.Location = New System.Drawing.Point(617, 1)
        Me.BtEstado.Name = "BtEstado"
        Me.BtEstado.Size = New System.Drawing.Size(45, 44)
        Me.BtEstado.TabIndex = 53
        Me.BtEstado.UseVisualStyleBackColor = False
        '
        'BtVistoBueno
        '
        Me.BtVistoBueno.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtVistoBueno.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtVistoBueno.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtVistoBueno.Location = New System.Drawing.Point(668, 1)
        Me.BtVistoBueno.Name = "BtVistoBueno"
        Me.BtVistoBueno.Size = New System.Drawing.Size(45, 44)
        Me.BtVistoBueno.TabIndex = 54
        Me.BtVistoBueno.UseVisualStyleBackColor = False
        '
        'BtSalir
        '
        Me.BtSalir.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtSalir.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtSalir.Location = New System.Drawing.Point(719, 1)
        Me.BtSalir.Name = "BtSalir"
        Me.BtSalir.Size = New System.Drawing.Size(45, 44)
        Me.BtSalir.TabIndex = 55
        Me.BtSalir.UseVisualStyleBackColor = False
        '
        'FrmAbrirEvaluacion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(774, 447)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Sp_Evaluacion)
        Me.Controls.Add(Me.PnMenus)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "FrmAbrirEvaluacion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Abrir Evaluación"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.PnMenus.ResumeLayout(False)
        CType(Me.Sp_Evaluacion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CmbTipoEvaluacion As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CmbEstado As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CmbAño As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CmbMes As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CmbTipoCooperativa As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CmbFederacion As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents CmbVistoBueno As System.Windows.Forms.ComboBox
    Friend WithEvents Sp_Evaluacion As AxFPSpread.AxvaSpread
    Friend WithEvents PnMenus As System.Windows.Forms.Panel
    Friend WithEvents BtAbrir As System.Windows.Forms.Button
    Friend WithEvents BtAgregar As System.Windows.Forms.Button
    Friend WithEvents BtEliminar As System.Windows.Forms.Button
    Friend WithEvents BtEstado As System.Windows.Forms.Button
    Friend WithEvents BtVistoBueno As System.Windows.Forms.Button
    Friend WithEvents BtSalir As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
