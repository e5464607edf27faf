' Declares the controls of an indicator administration form and runs its Load handler, which
' prepares the form in a fixed order: button images, translated captions, permission checks on the
' action buttons, then the tree and the remaining controls. Captions come from Idioma.BuscaIdioma,
' keyed by numeric codes, and button permissions come from
' Validaciones.Valida_Menu_Administracion. Llena_Controles runs with the shared flag Sw held at 0,
' and Sw is set to 1 afterwards. When Id_PosicionGrilla_Modificado is nonzero, the load ends by
' showing that record in the tree Arbol and walking its nodes.
Imports ObjetosBD.ObjetosBD
Imports Microsoft.VisualBasic.Compatibility
Partial Public Class AdmIndicadores_Fondo
    Inherits System.Windows.Forms.Form

    Public WithEvents _lblCodigo_0 As System.Windows.Forms.Label
    Public WithEvents _lblCodigo2_0 As System.Windows.Forms.Label
    ''' <summary>
    ''' First of two parallel condition groups. Each group is built from a panel, four value text
    ''' boxes paired with four comparison combos, three logical-operator combos, a description box
    ''' and code labels.
    ''' </summary>
    Public WithEvents _fraUsar_1 As System.Windows.Forms.Panel
    Public WithEvents _cboOpLogico3_1 As System.Windows.Forms.ComboBox
    Public WithEvents _cboOpComparacion4_1 As System.Windows.Forms.ComboBox
    Public WithEvents _txtValor4_1 As System.Windows.Forms.TextBox
    Public WithEvents _cboOpLogico2_1 As System.Windows.Forms.ComboBox
    Public WithEvents _cboOpComparacion3_1 As System.Windows.Forms.ComboBox
    Public WithEvents _txtValor3_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtDescripcion_1 As System.Windows.Forms.TextBox
    Public WithEvents _cboOpComparacion2_1 As System.Windows.Forms.ComboBox
    Public WithEvents _cboOpLogico1_1 As System.Windows.Forms.ComboBox
    Public WithEvents _cboOpComparacion1_1 As System.Windows.Forms.ComboBox
    Public WithEvents _txtValor1_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtValor2_1 As System.Windows.Forms.TextBox
    Public WithEvents _lblCodigo4_1 As System.Windows.Forms.Label
    Public WithEvents _lblCodigo3_1 As System.Windows.Forms.Label
    Public WithEvents _lblCodigo_1 As System.Windows.Forms.Label
    Public WithEvents _lblCodigo2_1 As System.Windows.Forms.Label
    ''' <summary>
    ''' The second group is declared with the same members as the _1 group, under the suffix _2
    ''' instead of _1.
    ''' </summary>
    Public WithEvents _fraUsar_2 As System.Windows.Forms.Panel
    Public WithEvents _cboOpLogico3_2 As System.Windows.Forms.ComboBox
    Public WithEvents _cboOpComparacion4_2 As System.Windows.Forms.ComboBox
    Public WithEvents _txtValor4_2 As System.Windows.Forms.TextBox
    Public WithEvents _cboOpLogico2_2 As System.Windows.Forms.ComboBox
    Public WithEvents _cboOpComparacion3_2 As System.Windows.Forms.ComboBox
    Public WithEvents _txtValor3_2 As System.Windows.Forms.TextBox
    Public WithEvents _txtDescripcion_2 As System.Windows.Forms.TextBox
    Public WithEvents _cboOpComparacion2_2 As System.Windows.Forms.ComboBox
    Public WithEvents _cboOpLogico1_2 As System.Windows.Forms.ComboBox
    Public WithEvents _cboOpComparacion1_2 As System.Windows.Forms.ComboBox
    Public WithEvents _txtValor1_2 As System.Windows.Forms.TextBox
    Public WithEvents _txtValor2_2 As System.Windows.Forms.TextBox
    Public WithEvents _lblCodigo4_2 As System.Windows.Forms.Label
    Public WithEvents _lblCodigo3_2 As System.Windows.Forms.Label
    Public WithEvents _lblCodigo_2 As System.Windows.Forms.Label
    Public WithEvents _lblCodigo2_2 As System.Windows.Forms.Label
    Public WithEvents _lblTitulos_2 As System.Windows.Forms.Label
    Public WithEvents _lblTitulos_1 As System.Windows.Forms.Label
    Public WithEvents _lblIBase_3 As System.Windows.Forms.Label
    Public WithEvents _lblTitulos_4 As System.Windows.Forms.Label
    Public WithEvents _lblTitulos_3 As System.Windows.Forms.Label
    Public WithEvents _lblTitulos_0 As System.Windows.Forms.Label
    Public WithEvents LabelPlantillaBase As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents _lblIBase_1 As System.Windows.Forms.Label
    Public WithEvents _lblIBase_8 As System.Windows.Forms.Label
    ''' <summary>
    ''' The node collection of Arbol is passed to RecorrerTreeView at the end of the Load handler.
    ''' </summary>
    Public WithEvents Arbol As System.Windows.Forms.TreeView
    Public WithEvents cboTipo As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Runs when the form loads, so every step writes into controls that the designer code has
    ''' already created.
    ''' </summary>
    Private Sub AdmIndicadores_Fondo_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        'Carga las imagenes para los botones
        Me.BtAgregarBase.Image = My.Resources.Resource1.Nuevo
        Me.BtAgregarDerivado.Image = My.Resources.Resource1.Nuevo
        Me.BtEditar.Image = My.Resources.Resource1.Editar
        Me.BtEliminar.Image = My.Resources.Resource1.Borrar
        Me.BtGrabar.Image = My.Resources.Resource1.Grabar
        Me.BtSalir.Image = My.Resources.Resource1.Salir


        '*********************CARGA EL IDIOMA*******************************
        Dim CodFormulario As Integer
        ' The form title is looked up under CodFormulario, and each lookup below passes its own
        ' code with the current caption. The returned text is assigned back as the caption.
        CodFormulario = 103
        Me.Text = Idioma.BuscaIdioma(CodFormulario, Me.Text)

        Me._lblIBase_8.Text = Idioma.BuscaIdioma(73, Me._lblIBase_8.Text)
        Me._lblIBase_1.Text = Idioma.BuscaIdioma(74, Me._lblIBase_1.Text)
        Me.LabelPlantillaBase.Text = Idioma.BuscaIdioma(49, Me.LabelPlantillaBase.Text)
        Me.fraIBase.Text = Idioma.BuscaIdioma(99, Me.fraIBase.Text)
        Me.Label2.Text = Idioma.BuscaIdioma(104, Me.Label2.Text)

        Me._lblIBase_3.Text = Idioma.BuscaIdioma(102, Me._lblIBase_3.Text) '//"TIPO INDICADOR"

        Me._lblTitulos_0.Text = Idioma.BuscaIdioma(47, Me._lblTitulos_0.Text)
        Me._lblTitulos_3.Text = Idioma.BuscaIdioma(98, Me._lblTitulos_3.Text)
        Me._lblTitulos_4.Text = Idioma.BuscaIdioma(100, Me._lblTitulos_4.Text)
        Me._lblTitulos_1.Text = Idioma.BuscaIdioma(101, Me._lblTitulos_1.Text)
        Me._lblTitulos_2.Text = Idioma.BuscaIdioma(85, Me._lblTitulos_2.Text)


        '*********************BUSCA LA CONFIGURACION PARA EL MENU*************
        '*****************Variable Global|Este modulo esta en************
        '*****************Administracion de Permisos*********************
        Call Validaciones.Valida_Menu_Administracion(Me.BtAgregarBase)
        ' Only the five editing buttons go through the permission check. BtSalir is left out, so
        ' the exit button is never passed to it.
        Call Validaciones.Valida_Menu_Administracion(Me.BtAgregarDerivado)
        Call Validaciones.Valida_Menu_Administracion(Me.BtEditar)
        Call Validaciones.Valida_Menu_Administracion(Me.BtEliminar)
        Call Validaciones.Valida_Menu_Administracion(Me.BtGrabar)

        '*********************Manejo del arbol*******************************
        Call Llena_Arbol()

        ' Sw is 0 only while Llena_Controles runs and is 1 from then on, so any code that reads Sw
        ' during that fill sees 0.
        Sw = 0
        Call Llena_Controles()
        Sw = 1


        ' A zero value skips the restore step. A nonzero position is first shown with
        ' Muestra_Registro_Arbol, and then the whole node collection of Arbol is walked. Both
        ' calls run after Llena_Arbol and Llena_Controles, so anything those calls set up is
        ' already in place.
        If Id_PosicionGrilla_Modificado <> 0 Then
            Muestra_Registro_Arbol(Id_PosicionGrilla_Modificado)
            RecorrerTreeView(Arbol.Nodes)
        End If

    End Sub
End Class
