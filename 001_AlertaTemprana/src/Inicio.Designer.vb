<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Inicio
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Inicio))
        Me.TxtMensaje = New System.Windows.Forms.TextBox
        Me.NombrePais = New System.Windows.Forms.Label
        Me.Image3 = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.LblVersion = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Frame1 = New System.Windows.Forms.Panel
        Me.Flash2 = New AxShockwaveFlashObjects.AxShockwaveFlash
        Me.flash1 = New AxShockwaveFlashObjects.AxShockwaveFlash
        Me.BtAceptar = New System.Windows.Forms.Button
        CType(Me.Image3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame1.SuspendLayout()
        CType(Me.Flash2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.flash1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TxtMensaje
        '
        Me.TxtMensaje.AcceptsReturn = True
        Me.TxtMensaje.BackColor = System.Drawing.Color.White
        Me.TxtMensaje.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtMensaje.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtMensaje.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtMensaje.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtMensaje.Location = New System.Drawing.Point(25, 354)
        Me.TxtMensaje.MaxLength = 0
        Me.TxtMensaje.Multiline = True
        Me.TxtMensaje.Name = "TxtMensaje"
        Me.TxtMensaje.ReadOnly = True
        Me.TxtMensaje.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtMensaje.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtMensaje.Size = New System.Drawing.Size(486, 138)
        Me.TxtMensaje.TabIndex = 10
        '
        'NombrePais
        '
        Me.NombrePais.BackColor = System.Drawing.Color.White
        Me.NombrePais.Cursor = System.Windows.Forms.Cursors.Default
        Me.NombrePais.Font = New System.Drawing.Font("Times New Roman", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NombrePais.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.NombrePais.Location = New System.Drawing.Point(69, 103)
        Me.NombrePais.Name = "NombrePais"
        Me.NombrePais.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NombrePais.Size = New System.Drawing.Size(401, 27)
        Me.NombrePais.TabIndex = 15
        Me.NombrePais.Text = "CHILE"
        Me.NombrePais.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Image3
        '
        Me.Image3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image3.Image = CType(resources.GetObject("Image3.Image"), System.Drawing.Image)
        Me.Image3.Location = New System.Drawing.Point(61, 3)
        Me.Image3.Name = "Image3"
        Me.Image3.Size = New System.Drawing.Size(425, 97)
        Me.Image3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Image3.TabIndex = 16
        Me.Image3.TabStop = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(91, 140)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(369, 57)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "El software está diseñado para facilitar la visualización de los resultados de un" & _
            "a evaluación financiera en forma numérica y gráfica."
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(69, 289)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(401, 19)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = " Desarrollado por RENVATO"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LblVersion
        '
        Me.LblVersion.BackColor = System.Drawing.Color.White
        Me.LblVersion.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblVersion.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblVersion.ForeColor = System.Drawing.Color.Black
        Me.LblVersion.Location = New System.Drawing.Point(69, 308)
        Me.LblVersion.Name = "LblVersion"
        Me.LblVersion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblVersion.Size = New System.Drawing.Size(401, 27)
        Me.LblVersion.TabIndex = 12
        Me.LblVersion.Text = "Versión 26.03.2006"
        Me.LblVersion.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(59, 335)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(401, 19)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Optimizado para una resolución de 1024x768"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Window
        Me.Frame1.Controls.Add(Me.Flash2)
        Me.Frame1.Controls.Add(Me.flash1)
        Me.Frame1.Controls.Add(Me.BtAceptar)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.TxtMensaje)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.NombrePais)
        Me.Frame1.Controls.Add(Me.LblVersion)
        Me.Frame1.Controls.Add(Me.Image3)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Frame1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Frame1.Location = New System.Drawing.Point(12, 12)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(537, 535)
        Me.Frame1.TabIndex = 17
        Me.Frame1.Text = "Frame1"
        '
        'Flash2
        '
        Me.Flash2.Enabled = True
        Me.Flash2.Location = New System.Drawing.Point(316, 180)
        Me.Flash2.Name = "Flash2"
        Me.Flash2.OcxState = CType(resources.GetObject("Flash2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Flash2.Size = New System.Drawing.Size(195, 97)
        Me.Flash2.TabIndex = 19
        '
        'flash1
        '
        Me.flash1.Enabled = True
        Me.flash1.Location = New System.Drawing.Point(25, 180)
        Me.flash1.Name = "flash1"
        Me.flash1.OcxState = CType(resources.GetObject("flash1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.flash1.Size = New System.Drawing.Size(195, 97)
        Me.flash1.TabIndex = 18
        '
        'BtAceptar
        '
        Me.BtAceptar.Location = New System.Drawing.Point(218, 498)
        Me.BtAceptar.Name = "BtAceptar"
        Me.BtAceptar.Size = New System.Drawing.Size(98, 29)
        Me.BtAceptar.TabIndex = 17
        Me.BtAceptar.Text = "Aceptar"
        Me.BtAceptar.UseVisualStyleBackColor = True
        '
        'Inicio
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(561, 551)
        Me.Controls.Add(Me.Frame1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Inicio"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Inicio"
        CType(Me.Image3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.Flash2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.flash1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents TxtMensaje As System.Windows.Forms.TextBox
    Public WithEvents NombrePais As System.Windows.Forms.Label
    Public WithEvents Image3 As System.Windows.Forms.PictureBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents LblVersion As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.Panel
    Friend WithEvents BtAceptar As System.Windows.Forms.Button
    Public WithEvents Flash2 As AxShockwaveFlashObjects.AxShockwaveFlash
    Public WithEvents flash1 As AxShockwaveFlashObjects.AxShockwaveFlash
End Class
