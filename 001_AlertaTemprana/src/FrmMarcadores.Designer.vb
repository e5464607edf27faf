<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMarcadores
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
        Me.components = New System.ComponentModel.Container
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtMarcador = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtDescripcion = New System.Windows.Forms.TextBox
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me._OptMarcador_1 = New System.Windows.Forms.RadioButton
        Me._OptMarcador_2 = New System.Windows.Forms.RadioButton
        Me._OptMarcador_3 = New System.Windows.Forms.RadioButton
        Me._OptMarcador_4 = New System.Windows.Forms.RadioButton
        Me.txtCodigo = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtMsg1 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtMsg2 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtMsg3 = New System.Windows.Forms.TextBox
        Me.PnMenus = New System.Windows.Forms.Panel
        Me.BtGrabar = New System.Windows.Forms.Button
        Me.BtSalir = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.PnMenus.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.White
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.txtMarcador)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.txtDescripcion)
        Me.Frame1.Controls.Add(Me.Frame2)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.txtMsg1)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.Controls.Add(Me.txtMsg2)
        Me.Frame1.Controls.Add(Me.Label5)
        Me.Frame1.Controls.Add(Me.txtMsg3)
        Me.Frame1.Location = New System.Drawing.Point(5, 2)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(501, 246)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 13)
        Me.Label1.Text = "Marcador :"
        '
        'txtMarcador
        '
        Me.txtMarcador.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMarcador.Location = New System.Drawing.Point(100, 17)
        Me.txtMarcador.MaxLength = 100
        Me.txtMarcador.Name = "txtMarcador"
        Me.txtMarcador.Size = New System.Drawing.Size(200, 20)
        Me.txtMarcador.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 13)
        Me.Label2.Text = "Descripción :"
        '
        'txtDescripcion
        '
        Me.txtDescripcion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDescripcion.Location = New System.Drawing.Point(100, 43)
        Me.txtDescripcion.MaxLength = 255
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.Size = New System.Drawing.Size(390, 20)
        Me.txtDescripcion.TabIndex = 2
        '
        'Frame2
        '
        Me.Frame2.Controls.Add(Me._OptMarcador_1)
        Me.Frame2.Controls.Add(Me._OptMarcador_2)
        Me.Frame2.Controls.Add(Me._OptMarcador_3)
        Me.Frame2.Controls.Add(Me._OptMarcador_4)
        Me.Frame2.Controls.Add(Me.txtCodigo)
        Me.Frame2.Location = New System.Drawing.Point(8, 70)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(485, 70)
        Me.Frame2.TabIndex = 3
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Dato"
        '
        '_OptMarcador_1
        '
        Me._OptMarcador_1.Location = New System.Drawing.Point(10, 16)
        Me._OptMarcador_1.Name = "_OptMarcador_1"
        Me._OptMarcador_1.Size = New System.Drawing.Size(105, 20)
        Me._OptMarcador_1.TabIndex = 0
        Me._OptMarcador_1.Tag = "1"
        Me._OptMarcador_1.Text = "Indicador"
        '
        '_OptMarcador_2
        '
        Me._OptMarcador_2.Location = New System.Drawing.Point(120, 16)
        Me._OptMarcador_2.Name = "_OptMarcador_2"
        Me._OptMarcador_2.Size = New System.Drawing.Size(105, 20)
        Me._OptMarcador_2.TabIndex = 1
        Me._OptMarcador_2.Tag = "2"
        Me._OptMarcador_2.Text = "Cuentas"
        '
        '_OptMarcador_3
        '
        Me._OptMarcador_3.Location = New System.Drawing.Point(230, 16)
        Me._OptMarcador_3.Name = "_OptMarcador_3"
        Me._OptMarcador_3.Size = New System.Drawing.Size(105, 20)
        Me._OptMarcador_3.TabIndex = 2
        Me._OptMarcador_3.Tag = "3"
        Me._OptMarcador_3.Text = "Variables"
        '
        '_OptMarcador_4
        '
        Me._OptMarcador_4.Location = New System.Drawing.Point(340, 16)
        Me._OptMarcador_4.Name = "_OptMarcador_4"
        Me._OptMarcador_4.Size = New System.Drawing.Size(135, 20)
        Me._OptMarcador_4.TabIndex = 3
        Me._OptMarcador_4.Tag = "4"
        Me._OptMarcador_4.Text = "Variable Temporal"
        '
        'txtCodigo
        '
        Me.txtCodigo.BackColor = System.Drawing.Color.White
        Me.txtCodigo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCodigo.Location = New System.Drawing.Point(10, 42)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.ReadOnly = True
        Me.txtCodigo.Size = New System.Drawing.Size(465, 20)
        Me.txtCodigo.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 152)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 13)
        Me.Label3.Text = "Mensaje 1 :"
        '
        'txtMsg1
        '
        Me.txtMsg1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMsg1.Location = New System.Drawing.Point(100, 149)
        Me.txtMsg1.MaxLength = 2000
        Me.txtMsg1.Name = "txtMsg1"
        Me.txtMsg1.Size = New System.Drawing.Size(390, 20)
        Me.txtMsg1.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 182)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 13)
        Me.Label4.Text = "Mensaje 2 :"
        '
        'txtMsg2
        '
        Me.txtMsg2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMsg2.Location = New System.Drawing.Point(100, 179)
        Me.txtMsg2.MaxLength = 2000
        Me.txtMsg2.Name = "txtMsg2"
        Me.txtMsg2.Size = New System.Drawing.Size(390, 20)
        Me.txtMsg2.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 212)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(62, 13)
        Me.Label5.Text = "Mensaje 3 :"
        '
        'txtMsg3
        '
        Me.txtMsg3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMsg3.Location = New System.Drawing.Point(100, 209)
        Me.txtMsg3.MaxLength = 2000
        Me.txtMsg3.Name = "txtMsg3"
        Me.txtMsg3.Size = New System.Drawing.Size(390, 20)
        Me.txtMsg3.TabIndex = 6
        '
        'PnMenus
        '
        Me.PnMenus.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.PnMenus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PnMenus.Controls.Add(Me.BtGrabar)
        Me.PnMenus.Controls.Add(Me.BtSalir)
        Me.PnMenus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PnMenus.Location = New System.Drawing.Point(0, 254)
        Me.PnMenus.Name = "PnMenus"
        Me.PnMenus.Size = New System.Drawing.Size(512, 52)
        Me.PnMenus.TabIndex = 1
        '
        'BtGrabar
        '
        Me.BtGrabar.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtGrabar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtGrabar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtGrabar.Location = New System.Drawing.Point(408, 3)
        Me.BtGrabar.Name = "BtGrabar"
        Me.BtGrabar.Size = New System.Drawing.Size(45, 44)
        Me.BtGrabar.TabIndex = 0
        Me.BtGrabar.UseVisualStyleBackColor = False
        '
        'BtSalir
        '
        Me.BtSalir.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtSalir.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtSalir.Location = New System.Drawing.Point(459, 3)
        Me.BtSalir.Name = "BtSalir"
        Me.BtSalir.Size = New System.Drawing.Size(45, 44)
        Me.BtSalir.TabIndex = 1
        Me.BtSalir.UseVisualStyleBackColor = False
        '
        'FrmMarcadores
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(512, 306)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.PnMenus)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmMarcadores"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Marcador"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.PnMenus.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents txtMarcador As System.Windows.Forms.TextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents txtDescripcion As System.Windows.Forms.TextBox
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents _OptMarcador_1 As System.Windows.Forms.RadioButton
    Public WithEvents _OptMarcador_2 As System.Windows.Forms.RadioButton
    Public WithEvents _OptMarcador_3 As System.Windows.Forms.RadioButton
    Public WithEvents _OptMarcador_4 As System.Windows.Forms.RadioButton
    Public WithEvents txtCodigo As System.Windows.Forms.TextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents txtMsg1 As System.Windows.Forms.TextBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents txtMsg2 As System.Windows.Forms.TextBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents txtMsg3 As System.Windows.Forms.TextBox
    Friend WithEvents PnMenus As System.Windows.Forms.Panel
    Friend WithEvents BtGrabar As System.Windows.Forms.Button
    Friend WithEvents BtSalir As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
