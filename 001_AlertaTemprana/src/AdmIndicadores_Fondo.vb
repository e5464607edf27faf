' Declares the designer-built part of a Windows Forms form: a menu panel with six buttons and an
' MSFlexGrid, plus the constants that give the index of each grid column. Each grid row describes
' one indicator. Its columns are an identifier, a description, four level columns, a level, a type
' and a range type. Five range blocks, R0 to R4, of 13 columns each follow, and an order column
' comes last. Form-level fields hold grid positions, a key and a validation flag that the class's
' members share.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Public Class AdmIndicadores_Fondo
	Inherits System.Windows.Forms.Form
#Region "Código generado por el Diseñador de Windows Forms "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()
    End Sub
    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' The Try/Finally makes sure MyBase.Dispose still runs, so the base form is disposed, even
        ' when disposing the component container throws.
        Try
            ' The component container is released only on an explicit Dispose call, where
            ' Disposing is True; when Disposing is False it is skipped.
            If Disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(Disposing)
        End Try
    End Sub
    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer
    Friend WithEvents PnMenus As System.Windows.Forms.Panel
    Friend WithEvents BtAgregarDerivado As System.Windows.Forms.Button
    Friend WithEvents BtEliminar As System.Windows.Forms.Button
    Friend WithEvents BtEditar As System.Windows.Forms.Button
    Friend WithEvents BtSalir As System.Windows.Forms.Button
    Friend WithEvents BtAgregarBase As System.Windows.Forms.Button
    Friend WithEvents BtGrabar As System.Windows.Forms.Button
    ''' <summary>
    ''' An ActiveX flexgrid whose columns are addressed through the constants below; no constant
    ''' names column 0.
    ''' </summary>
    Friend WithEvents Grilla As AxMSFlexGridLib.AxMSFlexGrid
#End Region
    '+----------------------------------------------------------+
    '| Subíndice correspondiente a la columna del flexgrid      |
    '+----------------------------------------------------------+
    Const Id_Indicador As Short = 1
    Const Descripcion As Short = 2
    ''' <summary>
    ''' The four consecutive level columns, 3 through 6, come before the single Nivel column at 7.
    ''' </summary>
    Const Nivel1 As Short = 3
    Const Nivel2 As Short = 4
    Const Nivel3 As Short = 5
    Const Nivel4 As Short = 6
    Const Nivel As Short = 7
    Const Tipo As Short = 8
    Const TipoRango As Short = 9

    ''' <summary>
    ''' Each range block spans 13 columns: a use flag, a description, then four
    ''' comparison-operator/value pairs joined by three logical operators. Block k starts at 10 +
    ''' 13*k, so R2 starts at 10 + 26 = 36 and R4 at 62, and R4 ends with R4_Valor4 = 74.
    ''' </summary>
    Const R0_Usar As Short = 10
    Const R0_Descripcion As Short = 11
    Const R0_Opcomparacion1 As Short = 12
    Const R0_Valor1 As Short = 13
    Const R0_Oplogico1 As Short = 14
    Const R0_Opcomparacion2 As Short = 15
    Const R0_Valor2 As Short = 16
    Const R0_Oplogico2 As Short = 17
    Const R0_Opcomparacion3 As Short = 18
    Const R0_Valor3 As Short = 19
    Const R0_Oplogico3 As Short = 20
    Const R0_Opcomparacion4 As Short = 21
    Const R0_Valor4 As Short = 22

    ''' <summary>
    ''' Block R1 is R0 shifted by 13 columns, so R1_Valor1 = R0_Valor1 + 13 = 26.
    ''' </summary>
    Const R1_Usar As Short = 23
    Const R1_Descripcion As Short = 24
    Const R1_Opcomparacion1 As Short = 25
    Const R1_Valor1 As Short = 26
    Const R1_Oplogico1 As Short = 27
    Const R1_Opcomparacion2 As Short = 28
    Const R1_Valor2 As Short = 29
    Const R1_Oplogico2 As Short = 30
    Const R1_Opcomparacion3 As Short = 31
    Const R1_Valor3 As Short = 32
    Const R1_Oplogico3 As Short = 33
    Const R1_Opcomparacion4 As Short = 34
    Const R1_Valor4 As Short = 35

    Const R2_Usar As Short = 36
    Const R2_Descripcion As Short = 37
    Const R2_Opcomparacion1 As Short = 38
    Const R2_Valor1 As Short = 39
    Const R2_Oplogico1 As Short = 40
    Const R2_Opcomparacion2 As Short = 41
    Const R2_Valor2 As Short = 42
    Const R2_Oplogico2 As Short = 43
    Const R2_Opcomparacion3 As Short = 44
    Const R2_Valor3 As Short = 45
    Const R2_Oplogico3 As Short = 46
    Const R2_Opcomparacion4 As Short = 47
    Const R2_Valor4 As Short = 48

    Const R3_Usar As Short = 49
    Const R3_Descripcion As Short = 50
    Const R3_Opcomparacion1 As Short = 51
    Const R3_Valor1 As Short = 52
    Const R3_Oplogico1 As Short = 53
    Const R3_Opcomparacion2 As Short = 54
    Const R3_Valor2 As Short = 55
    Const R3_Oplogico2 As Short = 56
    Const R3_Opcomparacion3 As Short = 57
    Const R3_Valor3 As Short = 58
    Const R3_Oplogico3 As Short = 59
    Const R3_Opcomparacion4 As Short = 60
    Const R3_Valor4 As Short = 61

    Const R4_Usar As Short = 62
    Const R4_Descripcion As Short = 63
    Const R4_Opcomparacion1 As Short = 64
    Const R4_Valor1 As Short = 65
    Const R4_Oplogico1 As Short = 66
    Const R4_Opcomparacion2 As Short = 67
    Const R4_Valor2 As Short = 68
    Const R4_Oplogico2 As Short = 69
    Const R4_Opcomparacion3 As Short = 70
    Const R4_Valor3 As Short = 71
    Const R4_Oplogico3 As Short = 72
    Const R4_Opcomparacion4 As Short = 73
    Const R4_Valor4 As Short = 74

    ''' <summary>
    ''' Orden comes right after the last range block, so adding a block, or a column to a block,
    ''' means renumbering this constant and every one after the change.
    ''' </summary>
    Const Orden As Short = 75

    Dim Id_Indicador_Modificado As String
    Dim Id_PosicionGrilla_Modificado As Short
    Dim PosicionGrilla As Short
    Dim Sw As Short 'Módulo valida() retorna 1 si es que hay errores
    Dim NumHijos As Short 'Para saber si el node del árbol tiene hijos
    Dim LlaveAux As String 'Con esta llave poder conservar la llave cuando adicione un derivado
End Class
