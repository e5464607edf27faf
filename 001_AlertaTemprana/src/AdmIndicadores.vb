Imports ObjetosBD
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Color
Imports CapaNegocio

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class AdmIndicadores
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents BtEliminar As System.Windows.Forms.Button
    Friend WithEvents BtEditar As System.Windows.Forms.Button
    Friend WithEvents BtSalir As System.Windows.Forms.Button
    Friend WithEvents BtGrabar As System.Windows.Forms.Button
    Friend WithEvents BtAgregarBase As System.Windows.Forms.Button
    Friend WithEvents _lblCodigo_0 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents BtFormula As System.Windows.Forms.Button
    Friend WithEvents BtGrabarDerivado As System.Windows.Forms.Button
    Friend WithEvents txtNivel As System.Windows.Forms.TextBox
    Friend WithEvents txtTipo As System.Windows.Forms.TextBox
    Friend WithEvents txtId_Indicador As System.Windows.Forms.TextBox
    Friend WithEvents BtAgregarDerivado As System.Windows.Forms.Button
    ''' <summary>
    ''' GrillaTotales and GrillaGenerador are AxHost wrappers around the MSFlexGrid and FarPoint
    ''' Spread ActiveX controls. Those COM controls must be registered on the machine that runs
    ''' the form. If they are not, creating these controls throws and the rest of the form's
    ''' setup does not run.
    ''' </summary>
    Friend WithEvents GrillaTotales As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents GrillaGenerador As AxFPSpread.AxvaSpread

    ''' <summary>
    ''' Dim at class level declares Private instance fields, so Sw and Flag start at 0 for every
    ''' new instance of the form. Two open copies of the form do not share them.
    ''' </summary>
    Dim Sw As Integer
    Dim Flag As Integer
    ''' <summary>
    ''' Id_Indicador_Modificado is Nothing until it is assigned, so calling a member on it
    ''' before then throws a NullReferenceException.
    ''' </summary>
    Dim Id_Indicador_Modificado As String
    ''' <summary>
    ''' objMember and objMemberPonderacion are Nothing until assigned, and each instance of the
    ''' form holds its own references.
    ''' </summary>
    Dim objMember As ObjetosBD.IndicadorOBD
    Dim objMemberPonderacion As ObjetosBD.Ponderacion_IndicadorOBD
#Region "Procedimientos Privados"

#End Region
End Class
