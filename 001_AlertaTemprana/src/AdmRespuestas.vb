' Windows form for maintaining the answers that belong to the current template and country held in
' Globales. On load it sets button images and localized captions, then Llena_Arbol fetches the
' answers from the business layer and lists them under one root node. Clicking a leaf copies its
' code and description into the text boxes. Agregar and Editar set which boxes are editable, and
' Grabar uses whether the code box is enabled to choose between adding and modifying. After each
' save or confirmed delete the tree is rebuilt.
Option Strict Off
Option Explicit On
Public Class AdmRespuestas
	Inherits System.Windows.Forms.Form

	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'El Diseñador de Windows Forms requiere esta llamada.
		InitializeComponent()
	End Sub

	Private Sub AdmRespuestas_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Me.BtAgregar.Image = My.Resources.Resource1.Nuevo
        Me.BtEditar.Image = My.Resources.Resource1.Editar
        Me.BtEliminar.Image = My.Resources.Resource1.Borrar
        Me.BtGrabar.Image = My.Resources.Resource1.Grabar
        Me.BtSalir.Image = My.Resources.Resource1.Salir

		ToolTip1.SetToolTip(BtAgregar, Idioma.BuscaIdioma(75, "Agregar"))
		ToolTip1.SetToolTip(BtEditar, Idioma.BuscaIdioma(79, "Editar"))
		ToolTip1.SetToolTip(BtGrabar, Idioma.BuscaIdioma(66, "Grabar"))
		ToolTip1.SetToolTip(BtEliminar, Idioma.BuscaIdioma(55, "Eliminar"))
		ToolTip1.SetToolTip(BtSalir, Idioma.BuscaIdioma(67, "Salir"))
		
		Me.Text = Idioma.BuscaIdioma(148, Me.Text)
		lblIBase_8.Text = Idioma.BuscaIdioma(73, lblIBase_8.Text)
		lblIBase_1.Text = Idioma.BuscaIdioma(74, lblIBase_1.Text)
		
		Llena_Arbol()
		
	End Sub
	
	''' <summary>
	''' Rebuilds the tree from scratch. Each leaf's text is "Id - Descripcion" and its Tag holds the
	''' id, which Arbol_NodeClick reads back. It ends by simulating a click on the root, which
	''' disables both text boxes.
	''' </summary>
	Public Sub Llena_Arbol()
		Dim Respuesta As ObjetosBD.RespuestaOBD
		Dim Resp As Collection
		Dim i As Integer
		
		
		Call Arbol.Nodes.Clear()
		
		Call Arbol.Nodes.Add("Respuestas", Idioma.BuscaIdioma(125, "Respuestas"))
		
		Resp = CapaNegocio.ListarCN.Respuestas(Globales.GId_Plantilla, Globales.GId_Pais)
		' Resp is a VB Collection, so its indexes run from 1 to Count. An empty result leaves the
		' root with no children.
		For i = 1 To Resp.Count()
			Respuesta = Resp.Item(i)
            Arbol.Nodes.Find("Respuestas", True)(0).Nodes.Add(CStr(Respuesta.Id_Respuesta) & " - " & Respuesta.Descripcion).Tag = Respuesta.Id_Respuesta
		Next i
		
		Call Arbol_NodeClick(Arbol, New System.Windows.Forms.TreeNodeMouseClickEventArgs(Arbol.Nodes(0), System.Windows.Forms.MouseButtons.None, 0, 0, 0))
		Call Arbol.Nodes.Item(0).Expand()
		
	End Sub
	
	Private Sub Arbol_NodeClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles Arbol.NodeMouseClick
		Dim Cadena As String
		Dim Node As System.Windows.Forms.TreeNode = eventArgs.Node
		
		txtCodigo.Enabled = False
		txtDescripcion.Enabled = False
		
		' Only nodes with no children load data. A node with children clears both boxes.
		If Node.GetNodeCount(False) = 0 Then
			txtCodigo.Text = Node.Tag
			If InStr(1, Node.Text, "-") Then
				' Takes everything after the first hyphen and the space after it, so "12 - Sí"
				' gives "Sí". A hyphen inside the description survives because only the first one
				' is used to split.
				Cadena = Mid(Node.Text, InStr(1, Node.Text, "-") + 2)
			Else
				Cadena = Node.Text
			End If
			txtDescripcion.Text = Cadena
		Else
			txtCodigo.Text = ""
			txtDescripcion.Text = ""
		End If
		
	End Sub
	
	Private Sub BtSalir_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BtSalir.Click
		Me.Close()
	End Sub
	
	Private Sub BtAgregar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BtAgregar.Click
		txtCodigo.Enabled = True
		txtDescripcion.Enabled = True
		txtCodigo.Text = ""
		txtDescripcion.Text = ""
	End Sub
	
	Private Sub BtEditar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BtEditar.Click
		
		txtCodigo.Enabled = False
		txtDescripcion.Enabled = True
        ' Editar locks the code and unlocks only the description, which makes Grabar take the
        ' modify path. With no code selected it warns and returns.
        If Trim(txtCodigo.Text) = "" Then
            MsgBox(Idioma.BuscaIdioma(354, "Debe seleccionar alguna respuesta"), MsgBoxStyle.Information, "Alerta Temprana ")
            Exit Sub
        End If
	End Sub
	
	Private Sub BtGrabar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BtGrabar.Click
		
		' An empty code or description makes Grabar return without any message.
		If txtCodigo.Text = "" Then
			Exit Sub
		End If
		
		If txtDescripcion.Text = "" Then
			Exit Sub
		End If
		
		' The enabled state of the code box acts as the mode flag: Agregar enables it for adding,
		' while Editar and node clicks disable it for modifying.
		If txtCodigo.Enabled = True Then
            CapaNegocio.AgregarCN.Respuesta(CInt(txtCodigo.Text), txtDescripcion.Text, Globales.GId_Plantilla, Globales.GId_Pais)
		Else
			CapaNegocio.ModificarCN.Respuesta(CInt(txtCodigo.Text), txtDescripcion.Text, Globales.GId_Plantilla, Globales.GId_Pais)
		End If
		
		MsgBox(Idioma.BuscaIdioma(503, "Respuesta Grabada"), MsgBoxStyle.Information, "Alerta Temprana ")
		Llena_Arbol()
	End Sub
	
	Private Sub BtEliminar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BtEliminar.Click
		
		If Trim(txtCodigo.Text) = "" Then
			MsgBox(Idioma.BuscaIdioma(354, "Debe seleccionar alguna respuesta"), MsgBoxStyle.Information, "Alerta Temprana ")
			Exit Sub
		End If
		
		If MsgBox(Idioma.BuscaIdioma(654, "¿Desea eliminar la respuesta") & " " & txtCodigo.Text & " - " & txtDescripcion.Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
			' Deletion passes an empty description, so only the id, template and country identify
			' the answer.
			Call CapaNegocio.EliminarCN.Respuesta(CInt(txtCodigo.Text), "", Globales.GId_Plantilla, Globales.GId_Pais)
			Call MsgBox(Idioma.BuscaIdioma(502, "Respuesta Eliminada"), MsgBoxStyle.Information, "Alerta Temprana ")
			Call Llena_Arbol()
		End If
		
		' The boxes are cleared and locked whether or not the user confirmed.
		txtCodigo.Enabled = False
		txtDescripcion.Enabled = False
		txtCodigo.Text = ""
		txtDescripcion.Text = ""
		
	End Sub
	
	Private Sub txtCodigo_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress
        ' Each keystroke goes through Validaciones.Valida_Numeros. A returned value of 0 marks the
        ' key as handled, so it is not inserted.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = Validaciones.Valida_Numeros(KeyAscii)
        eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
End Class
