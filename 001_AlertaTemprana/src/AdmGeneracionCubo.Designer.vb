<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AdmGeneracionCubo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AdmGeneracionCubo))
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.ListFecha = New System.Windows.Forms.CheckedListBox
        Me.cmbPlantilla = New System.Windows.Forms.ComboBox
        Me.FrmTipo = New System.Windows.Forms.GroupBox
        Me._OptEvaluaciones_0 = New System.Windows.Forms.RadioButton
        Me._OptEvaluaciones_1 = New System.Windows.Forms.RadioButton
        Me.txtDirectorio = New System.Windows.Forms.TextBox
        Me.CmdDirectorio = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.LblProceso = New System.Windows.Forms.Label
        Me.lblTitulo = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.PnMenus = New System.Windows.Forms.Panel
        Me.BtSalir = New System.Windows.Forms.Button
        Me.BtAceptar = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.Grilla = New AxMSFlexGridLib.AxMSFlexGrid
        Me.Frame1.SuspendLayout()
        Me.FrmTipo.SuspendLayout()
        Me.PnMenus.SuspendLayout()
        CType(Me.Grilla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.White
        Me.Frame1.Controls.Add(Me.ListFecha)
        Me.Frame1.Controls.Add(Me.cmbPlantilla)
        Me.Frame1.Controls.Add(Me.FrmTipo)
        Me.Frame1.Controls.Add(Me.txtDirectorio)
        Me.Frame1.Controls.Add(Me.CmdDirectorio)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.LblProceso)
        Me.Frame1.Controls.Add(Me.lblTitulo)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(3, 1)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(506, 319)
        Me.Frame1.TabIndex = 1
        Me.Frame1.TabStop = False
        '
        'ListFecha
        '
        Me.ListFecha.BackColor = System.Drawing.Color.White
        Me.ListFecha.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListFecha.CheckOnClick = True
        Me.ListFecha.Cursor = System.Windows.Forms.Cursors.Default
        Me.ListFecha.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListFecha.ForeColor = System.Drawing.Color.Black
        Me.ListFecha.Location = New System.Drawing.Point(4, 162)
        Me.ListFecha.Name = "ListFecha"
        Me.ListFecha.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ListFecha.Size = New System.Drawing.Size(179, 152)
        Me.ListFecha.TabIndex = 7
        '
        'cmbPlantilla
        '
        Me.cmbPlantilla.BackColor = System.Drawing.Color.White
        Me.cmbPlantilla.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbPlantilla.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPlantilla.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPlantilla.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbPlantilla.Location = New System.Drawing.Point(6, 54)
        Me.cmbPlantilla.Name = "cmbPlantilla"
        Me.cmbPlantilla.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbPlantilla.Size = New System.Drawing.Size(349, 22)
        Me.cmbPlantilla.TabIndex = 6
        '
        'FrmTipo
        '
        Me.FrmTipo.BackColor = System.Drawing.Color.White
        Me.FrmTipo.Controls.Add(Me._OptEvaluaciones_0)
        Me.FrmTipo.Controls.Add(Me._OptEvaluaciones_1)
        Me.FrmTipo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrmTipo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrmTipo.Location = New System.Drawing.Point(190, 164)
        Me.FrmTipo.Name = "FrmTipo"
        Me.FrmTipo.Padding = New System.Windows.Forms.Padding(0)
        Me.FrmTipo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrmTipo.Size = New System.Drawing.Size(169, 61)
        Me.FrmTipo.TabIndex = 3
        Me.FrmTipo.TabStop = False
        Me.FrmTipo.Text = "Tipo Evaluación"
        '
        '_OptEvaluaciones_0
        '
        Me._OptEvaluaciones_0.BackColor = System.Drawing.Color.White
        Me._OptEvaluaciones_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptEvaluaciones_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._OptEvaluaciones_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptEvaluaciones_0.Location = New System.Drawing.Point(6, 18)
        Me._OptEvaluaciones_0.Name = "_OptEvaluaciones_0"
        Me._OptEvaluaciones_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptEvaluaciones_0.Size = New System.Drawing.Size(146, 18)
        Me._OptEvaluaciones_0.TabIndex = 5
        Me._OptEvaluaciones_0.TabStop = True
        Me._OptEvaluaciones_0.Text = "Solo con Visto Bueno"
        Me._OptEvaluaciones_0.UseVisualStyleBackColor = False
        '
        '_OptEvaluaciones_1
        '
        Me._OptEvaluaciones_1.BackColor = System.Drawing.Color.White
        Me._OptEvaluaciones_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptEvaluaciones_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._OptEvaluaciones_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptEvaluaciones_1.Location = New System.Drawing.Point(6, 36)
        Me._OptEvaluaciones_1.Name = "_OptEvaluaciones_1"
        Me._OptEvaluaciones_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptEvaluaciones_1.Size = New System.Drawing.Size(159, 18)
        Me._OptEvaluaciones_1.TabIndex = 4
        Me._OptEvaluaciones_1.TabStop = True
        Me._OptEvaluaciones_1.Text = "Todas las Evaluaciones"
        Me._OptEvaluaciones_1.UseVisualStyleBackColor = False
        '
        'txtDirectorio
        '
        Me.txtDirectorio.AcceptsReturn = True
        Me.txtDirectorio.BackColor = System.Drawing.SystemColors.Window
        Me.txtDirectorio.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDirectorio.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDirectorio.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDirectorio.Location = New System.Drawing.Point(4, 98)
        Me.txtDirectorio.MaxLength = 0
        Me.txtDirectorio.Name = "txtDirectorio"
        Me.txtDirectorio.ReadOnly = True
        Me.txtDirectorio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDirectorio.Size = New System.Drawing.Size(469, 20)
        Me.txtDirectorio.TabIndex = 2
        '
        'CmdDirectorio
        '
        Me.CmdDirectorio.BackColor = System.Drawing.SystemColors.Control
        Me.CmdDirectorio.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdDirectorio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdDirectorio.Location = New System.Drawing.Point(474, 98)
        Me.CmdDirectorio.Name = "CmdDirectorio"
        Me.CmdDirectorio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdDirectorio.Size = New System.Drawing.Size(23, 19)
        Me.CmdDirectorio.TabIndex = 1
        Me.CmdDirectorio.Text = "..."
        Me.CmdDirectorio.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(129, 17)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Plantilla"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(6, 142)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(129, 17)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Fecha Evaluaciones"
        '
        'LblProceso
        '
        Me.LblProceso.BackColor = System.Drawing.Color.White
        Me.LblProceso.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblProceso.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblProceso.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblProceso.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LblProceso.Location = New System.Drawing.Point(190, 230)
        Me.LblProceso.Name = "LblProceso"
        Me.LblProceso.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblProceso.Size = New System.Drawing.Size(169, 67)
        Me.LblProceso.TabIndex = 12
        '
        'lblTitulo
        '
        Me.lblTitulo.BackColor = System.Drawing.Color.White
        Me.lblTitulo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTitulo.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitulo.Location = New System.Drawing.Point(4, 14)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTitulo.Size = New System.Drawing.Size(493, 23)
        Me.lblTitulo.TabIndex = 11
        Me.lblTitulo.Text = "Generacion de Archivos para cargar Cubo"
        Me.lblTitulo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(6, 84)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(129, 17)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Directorio de Destino"
        '
        'PnMenus
        '
        Me.PnMenus.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.PnMenus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PnMenus.Controls.Add(Me.BtSalir)
        Me.PnMenus.Controls.Add(Me.BtAceptar)
        Me.PnMenus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PnMenus.Location = New System.Drawing.Point(0, 323)
        Me.PnMenus.Name = "PnMenus"
        Me.PnMenus.Size = New System.Drawing.Size(512, 52)
        Me.PnMenus.TabIndex = 63
        '
        'BtSalir
        '
        Me.BtSalir.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtSalir.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtSalir.Image = CType(resources.GetObject("BtSalir.Image"), System.Drawing.Image)
        Me.BtSalir.Location = New System.Drawing.Point(453, 1)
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
        Me.BtAceptar.Location = New System.Drawing.Point(402, 1)
        Me.BtAceptar.Name = "BtAceptar"
        Me.BtAceptar.Size = New System.Drawing.Size(45, 44)
        Me.BtAceptar.TabIndex = 51
        Me.BtAceptar.UseVisualStyleBackColor = False
        '
        'FolderBrowserDialog1
        '
        Me.FolderBrowserDialog1.ShowNewFolderButton = False
        '
        'Grilla
        '
        Me.Grilla.Location = New System.Drawing.Point(594, 208)
        Me.Grilla.Name = "Grilla"
        Me.Grilla.OcxState = CType(resources.GetObject("Grilla.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Grilla.Size = New System.Drawing.Size(147, 200)
        Me.Grilla.TabIndex = 64
        Me.Grilla.Visible = False
        '
        'AdmGeneracionCubo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(512, 375)
        Me.Controls.Add(Me.Grilla)
        Me.Controls.Add(Me.PnMenus)
        Me.Controls.Add(Me.Frame1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AdmGeneracionCubo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Generacion Cubo"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.FrmTipo.ResumeLayout(False)
        Me.PnMenus.ResumeLayout(False)
        CType(Me.Grilla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents ListFecha As System.Windows.Forms.CheckedListBox
    Public WithEvents cmbPlantilla As System.Windows.Forms.ComboBox
    Public WithEvents FrmTipo As System.Windows.Forms.GroupBox
    Public WithEvents _OptEvaluaciones_0 As System.Windows.Forms.RadioButton
    Public WithEvents _OptEvaluaciones_1 As System.Windows.Forms.RadioButton
    Public WithEvents txtDirectorio As System.Windows.Forms.TextBox
    Public WithEvents CmdDirectorio As System.Windows.Forms.Button
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents LblProceso As System.Windows.Forms.Label
    Public WithEvents lblTitulo As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PnMenus As System.Windows.Forms.Panel
    Friend WithEvents BtSalir As System.Windows.Forms.Button
    Friend WithEvents BtAceptar As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Grilla As AxMSFlexGridLib.AxMSFlexGrid
End Class
