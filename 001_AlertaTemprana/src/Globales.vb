''' <summary>
''' Session and hand-over values shared by the forms. The start fills the session values from the
''' user's record; the dialogs hand their choice back through the others.
''' </summary>
Module Globales
    Public GId_Usuario As Integer
    Public GId_Pais As Integer
    Public GId_Tipo_Usuario As Integer
    Public GId_Institucion As Integer
    Public GId_Plantilla As Integer
    Public GPais As String
    Public GPuntoDecimal As String
    Public GIngresoMetasEstadosFinancieros As Integer
    Public GVisualizarAdministracion As Integer
    ' SQL login of the connection, the one that SP_VALIDA_USUARIOS_ENLINEA checks.
    Public Sql_Id_Login As String
    ' Download address of the new version, when the version check asks for an update.
    Public GUrl As String

    Public GId_Eval As Long
    Public GId_TipoEval As Integer
    ' Report asked for in the menu (8, 17, 18 or 24), read by the report forms it opens.
    Public GNumReporte As Integer
    Public GSeleccionReporte As Integer
    Public GTextoIdIndicador As String
    Public GTextoIndicador As String
    Public GFormula As String
    Public GDescripcionFormula As String
    Public GId_Plantilla_Usuario As Integer
    Public GDescripcion_Plantilla_Usuario As String
    Public gstrCodigo_Seleccionado As String
    Public gstrTexto_Seleccionado As String
End Module
