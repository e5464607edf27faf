<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmActualizador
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmActualizador))
        Me.Lbtitulo = New System.Windows.Forms.Label
        Me.LinkLabel = New System.Windows.Forms.LinkLabel
        Me.LblMensaje = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'Lbtitulo
        '
        Me.Lbtitulo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbtitulo.Location = New System.Drawing.Point(-2, 0)
        Me.Lbtitulo.Name = "Lbtitulo"
        Me.Lbtitulo.Size = New System.Drawing.Size(220, 24)
        Me.Lbtitulo.TabIndex = 0
        Me.Lbtitulo.Text = "Label1"
        Me.Lbtitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LinkLabel
        '
        Me.LinkLabel.Location = New System.Drawing.Point(-2, 120)
        Me.LinkLabel.Name = "LinkLabel"
        Me.LinkLabel.Size = New System.Drawing.Size(220, 23)
        Me.LinkLabel.TabIndex = 1
        Me.LinkLabel.TabStop = True
        Me.LinkLabel.Text = "LinkLabel1"
        Me.LinkLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblMensaje
        '
        Me.LblMensaje.BackColor = System.Drawing.SystemColors.Window
        Me.LblMensaje.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblMensaje.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblMensaje.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMensaje.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LblMensaje.Location = New System.Drawing.Point(6, 24)
        Me.LblMensaje.Name = "LblMensaje"
        Me.LblMensaje.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblMensaje.Size = New System.Drawing.Size(205, 96)
        Me.LblMensaje.TabIndex = 3
        Me.LblMensaje.Text = "A continuación usted debera descargar y ejecutar el archivo actualizador.bat"
        Me.LblMensaje.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'FrmActualizador
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(218, 142)
        Me.Controls.Add(Me.LblMensaje)
        Me.Controls.Add(Me.LinkLabel)
        Me.Controls.Add(Me.Lbtitulo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmActualizador"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Lbtitulo As System.Windows.Forms.Label
    Friend WithEvents LinkLabel As System.Windows.Forms.LinkLabel
    Public WithEvents LblMensaje As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
