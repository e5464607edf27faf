<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Reporte_Plantilla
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Reporte_Plantilla))
        Me.cmbPlantilla = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.BtIndicadores = New System.Windows.Forms.Button
        Me.BtCuentas = New System.Windows.Forms.Button
        Me.BtVarTemp = New System.Windows.Forms.Button
        Me.BtVariables = New System.Windows.Forms.Button
        Me.BtOtrasVariables = New System.Windows.Forms.Button
        Me.BtVarGlobales = New System.Windows.Forms.Button
        Me.BtPonderaciones = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'cmbPlantilla
        '
        Me.cmbPlantilla.BackColor = System.Drawing.SystemColors.Window
        Me.cmbPlantilla.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbPlantilla.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPlantilla.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbPlantilla.Location = New System.Drawing.Point(5, 23)
        Me.cmbPlantilla.Name = "cmbPlantilla"
        Me.cmbPlantilla.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbPlantilla.Size = New System.Drawing.Size(349, 21)
        Me.cmbPlantilla.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(2, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(129, 17)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Plantilla"
        '
        'BtIndicadores
        '
        Me.BtIndicadores.BackColor = System.Drawing.Color.White
        Me.BtIndicadores.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtIndicadores.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtIndicadores.Image = CType(resources.GetObject("BtIndicadores.Image"), System.Drawing.Image)
        Me.BtIndicadores.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtIndicadores.Location = New System.Drawing.Point(5, 50)
        Me.BtIndicadores.Name = "BtIndicadores"
        Me.BtIndicadores.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BtIndicadores.Size = New System.Drawing.Size(173, 25)
        Me.BtIndicadores.TabIndex = 56
        Me.BtIndicadores.Text = "Indicadores"
        Me.BtIndicadores.UseVisualStyleBackColor = False
        '
        'BtCuentas
        '
        Me.BtCuentas.BackColor = System.Drawing.Color.White
        Me.BtCuentas.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtCuentas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtCuentas.Image = CType(resources.GetObject("BtCuentas.Image"), System.Drawing.Image)
        Me.BtCuentas.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtCuentas.Location = New System.Drawing.Point(5, 81)
        Me.BtCuentas.Name = "BtCuentas"
        Me.BtCuentas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BtCuentas.Size = New System.Drawing.Size(173, 25)
        Me.BtCuentas.TabIndex = 57
        Me.BtCuentas.Text = "Cuentas"
        Me.BtCuentas.UseVisualStyleBackColor = False
        '
        'BtVarTemp
        '
        Me.BtVarTemp.BackColor = System.Drawing.Color.White
        Me.BtVarTemp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtVarTemp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtVarTemp.Image = CType(resources.GetObject("BtVarTemp.Image"), System.Drawing.Image)
        Me.BtVarTemp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtVarTemp.Location = New System.Drawing.Point(5, 143)
        Me.BtVarTemp.Name = "BtVarTemp"
        Me.BtVarTemp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BtVarTemp.Size = New System.Drawing.Size(173, 25)
        Me.BtVarTemp.TabIndex = 59
        Me.BtVarTemp.Text = "Variables Temporales"
        Me.BtVarTemp.UseVisualStyleBackColor = False
        '
        'BtVariables
        '
        Me.BtVariables.BackColor = System.Drawing.Color.White
        Me.BtVariables.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtVariables.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtVariables.Image = CType(resources.GetObject("BtVariables.Image"), System.Drawing.Image)
        Me.BtVariables.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtVariables.Location = New System.Drawing.Point(5, 112)
        Me.BtVariables.Name = "BtVariables"
        Me.BtVariables.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BtVariables.Size = New System.Drawing.Size(173, 25)
        Me.BtVariables.TabIndex = 58
        Me.BtVariables.Text = "Variables"
        Me.BtVariables.UseVisualStyleBackColor = False
        '
        'BtOtrasVariables
        '
        Me.BtOtrasVariables.BackColor = System.Drawing.Color.White
        Me.BtOtrasVariables.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtOtrasVariables.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtOtrasVariables.Image = CType(resources.GetObject("BtOtrasVariables.Image"), System.Drawing.Image)
        Me.BtOtrasVariables.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtOtrasVariables.Location = New System.Drawing.Point(5, 236)
        Me.BtOtrasVariables.Name = "BtOtrasVariables"
        Me.BtOtrasVariables.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BtOtrasVariables.Size = New System.Drawing.Size(173, 25)
        Me.BtOtrasVariables.TabIndex = 62
        Me.BtOtrasVariables.Text = "Otras Variables"
        Me.BtOtrasVariables.UseVisualStyleBackColor = False
        '
        'BtVarGlobales
        '
        Me.BtVarGlobales.BackColor = System.Drawing.Color.White
        Me.BtVarGlobales.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtVarGlobales.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtVarGlobales.Image = CType(resources.GetObject("BtVarGlobales.Image"), System.Drawing.Image)
        Me.BtVarGlobales.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtVarGlobales.Location = New System.Drawing.Point(5, 205)
        Me.BtVarGlobales.Name = "BtVarGlobales"
        Me.BtVarGlobales.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BtVarGlobales.Size = New System.Drawing.Size(173, 25)
        Me.BtVarGlobales.TabIndex = 61
        Me.BtVarGlobales.Text = "Variables Globales"
        Me.BtVarGlobales.UseVisualStyleBackColor = False
        '
        'BtPonderaciones
        '
        Me.BtPonderaciones.BackColor = System.Drawing.Color.White
        Me.BtPonderaciones.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtPonderaciones.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtPonderaciones.Image = CType(resources.GetObject("BtPonderaciones.Image"), System.Drawing.Image)
        Me.BtPonderaciones.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtPonderaciones.Location = New System.Drawing.Point(5, 174)
        Me.BtPonderaciones.Name = "BtPonderaciones"
        Me.BtPonderaciones.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BtPonderaciones.Size = New System.Drawing.Size(173, 25)
        Me.BtPonderaciones.TabIndex = 60
        Me.BtPonderaciones.Text = "Ponderaciones"
        Me.BtPonderaciones.UseVisualStyleBackColor = False
        '
        'Reporte_Plantilla
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(358, 265)
        Me.Controls.Add(Me.BtOtrasVariables)
        Me.Controls.Add(Me.BtVarGlobales)
        Me.Controls.Add(Me.BtPonderaciones)
        Me.Controls.Add(Me.BtVarTemp)
        Me.Controls.Add(Me.BtVariables)
        Me.Controls.Add(Me.BtCuentas)
        Me.Controls.Add(Me.BtIndicadores)
        Me.Controls.Add(Me.cmbPlantilla)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Reporte_Plantilla"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reporte_Plantilla"
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents cmbPlantilla As System.Windows.Forms.ComboBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtIndicadores As System.Windows.Forms.Button
    Friend WithEvents BtCuentas As System.Windows.Forms.Button
    Friend WithEvents BtVarTemp As System.Windows.Forms.Button
    Friend WithEvents BtVariables As System.Windows.Forms.Button
    Friend WithEvents BtOtrasVariables As System.Windows.Forms.Button
    Friend WithEvents BtVarGlobales As System.Windows.Forms.Button
    Friend WithEvents BtPonderaciones As System.Windows.Forms.Button
End Class
