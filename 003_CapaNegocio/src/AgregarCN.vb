''' <summary>
''' The insert twin of ModificarCN and EliminarCN: each method forwards its arguments unchanged to
''' the matching data-layer call with the action code 1, insert. Ayuda has no action code, and
''' Detalle_Cubo and Esquema take theirs from the caller (1 appends, 4 inserts at the given
''' position).
''' </summary>
Public Class AgregarCN

    Public Shared Function Ayuda(ByVal Id_Ayuda As Integer, ByVal Descripcion As String, ByVal Url As String, ByVal Id_Pais As Integer, ByVal Estado As Integer) As Boolean
        ' The five arguments go through in the same order and the Boolean result comes back
        ' unchanged; nothing here checks Estado or Id_Ayuda.
        Return CapaDatos.AyudaCD.Mantenedor_Ayuda(Id_Ayuda, Descripcion, Url, Id_Pais, Estado)
    End Function

    ''' <summary>
    ''' Returns the data layer's Collection, which holds the new cube's Id_Cubo.
    ''' </summary>
    Public Shared Function Cubo(ByVal Id_Cubo As Integer, ByVal Cabecera As String, ByVal Separador As String, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        ' Id_Cubo goes through as the caller gives it, with 1 added as the sixth argument after
        ' the country.
        Return CapaDatos.CuboCD.Mantenedor_Cubo(Id_Cubo, Cabecera, Separador, Id_Plantilla, Id_Pais, 1)
    End Function

    Public Shared Function Cuenta(ByVal Id_Cuenta As String, ByVal Descripcion As String, ByVal Tipo As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Boolean
        ' Id_Cuenta is the account code as a string; Tipo is passed on without any check, followed
        ' by the action code 1.
        Return CapaDatos.CuentasCD.Mantenedor_Cuentas(Id_Cuenta, Descripcion, Tipo, Id_Plantilla, Id_Pais, 1)
    End Function

    Public Shared Function Detalle_Cubo(ByVal Id_Detalle_Cubo As Integer, ByVal Id_Cubo As Integer, ByVal Id_Codigo_Origen As String, ByVal Acronimo As String, ByVal TipoMantencion As Integer) As Boolean
        ' Any TipoMantencion reaches the data layer as given, since nothing here limits it to 1 or
        ' 4.
        Return CapaDatos.Detalle_CuboCD.Mantenedor_Detalle_Cubo(Id_Detalle_Cubo, Id_Cubo, Id_Codigo_Origen, Acronimo, TipoMantencion)
    End Function

    Public Shared Function Detalle_Informe_Dinamico(ByVal Id_Detalle_Informe_Dinamico As Integer, ByVal Id_Informe_Dinamico As Integer, ByVal Texto As String, ByVal Grupo As Integer, ByVal Codigo As String, ByVal Orden As Integer) As Boolean
        ' The action code 1 follows Orden as the seventh argument; Grupo and Codigo pass through
        ' unchecked.
        Return CapaDatos.Detalle_Informe_DinamicoCD.Mantenedor_Detalle_Informe_Dinamico(Id_Detalle_Informe_Dinamico, Id_Informe_Dinamico, Texto, Grupo, Codigo, Orden, 1)
    End Function

    Public Shared Function Esquema(ByVal Id_Esquema As Integer, ByVal Descripcion As String, ByVal Id_Codigo As String, ByVal Id_Tipo_Esquema As Integer, ByVal Suma As Integer, ByVal Orden As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer, ByVal Tipo_Mantencion As Integer) As Boolean
        ' Tipo_Mantencion is passed last, after template and country, with no check on its value.
        Return CapaDatos.EsquemaCD.Mantenedor_Esquema(Id_Esquema, Descripcion, Id_Codigo, Id_Tipo_Esquema, Suma, Orden, Id_Plantilla, Id_Pais, Tipo_Mantencion)
    End Function

    Public Shared Function Esquema_MetasIndicador(ByVal Id_Indicador As String, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Boolean
        ' Only the indicator, template and country are sent, with action code 1; the Boolean
        ' result comes back unchanged.
        Return CapaDatos.Esquema_MetasIndicadorCD.Mantenedor_Esquema_MetasIndicador(Id_Indicador, Id_Plantilla, Id_Pais, 1)
    End Function

    ''' <summary>
    ''' Stages the account values and variables (Graba_Paso_Detalle_Evaluacion) and saves an
    ''' evaluation with them. Returns the data layer's Collection, whose item 1 holds the
    ''' evaluation's Id_Evaluacion.
    ''' </summary>
    Public Shared Function Evaluacion(ByVal Id_Usuario As Integer, ByVal Id_Institucion As Integer, ByVal Fecha_Evaluacion As String, ByVal Fecha_Contable As String, ByVal Descripcion As String, ByVal Observacion As String, ByVal TipoEval As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer, ByVal Cuentas As Collection, ByVal Variables As Collection) As Collection
        ' Staging runs first, and only Id_Usuario ties it to the save that follows; if staging
        ' throws, Graba_Evaluacion is never called and the exception reaches the caller.
        CapaDatos.EvaluacionCD.Graba_Paso_Detalle_Evaluacion(Id_Usuario, Cuentas, Variables)
        ' The account and variable collections are not passed to this call, so the save relies on
        ' the rows just staged under the same user.
        Return CapaDatos.EvaluacionCD.Graba_Evaluacion(Id_Usuario, Id_Institucion, Fecha_Evaluacion, Fecha_Contable, Descripcion, Observacion, TipoEval, Id_Plantilla, Id_Pais)
    End Function

    ''' <summary>
    ''' Returns the data layer's Collection, which holds the new Id_Expectativa.
    ''' </summary>
    Public Shared Function Expectativas(ByVal Id_Expectativa As Integer, ByVal Descripcion As String, ByVal Comentario As String, ByVal Fecha_Creacion As String, ByVal Fecha_Espectativa As String, ByVal Fecha_Contable1 As String, ByVal Fecha_Contable2 As String, ByVal Fecha_Contable3 As String, ByVal Fecha_Contable4 As String, ByVal Id_Institucion As Integer, ByVal Id_Usuario As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        ' Thirteen caller values go through in order and 1 is added as the fourteenth; the
        ' creation, expectation and four accounting dates are passed as the strings given.
        Return CapaDatos.ExpectativasCD.Mantenedor_Expectativas(Id_Expectativa, Descripcion, Comentario, Fecha_Creacion, Fecha_Espectativa, Fecha_Contable1, Fecha_Contable2, Fecha_Contable3, Fecha_Contable4, Id_Institucion, Id_Usuario, Id_Plantilla, Id_Pais, 1)
    End Function

    Public Shared Function Federacion(ByVal Codigo As Integer, ByVal Descripcion As String, ByVal Id_Pais As Integer, ByVal Bloqueo As Integer) As Boolean
        ' Codigo, Descripcion, Id_Pais and Bloqueo go through in order, followed by the action
        ' code 1.
        Return CapaDatos.FederacionCD.Mantenedor_Federacion(Codigo, Descripcion, Id_Pais, Bloqueo, 1)
    End Function

    Public Shared Function Informe_Dinamico(ByVal Id_Informe_Dinamico As Integer, ByVal Descripcion As String, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer, ByVal Estado As Integer) As Boolean
        ' Estado goes through as given, just before the action code 1.
        Return CapaDatos.Informe_DinamicoCD.Mantenedor_Informe_Dinamico(Id_Informe_Dinamico, Descripcion, Id_Plantilla, Id_Pais, Estado, 1)
    End Function

    Public Shared Function Marcador(ByVal Id_Marcador As String, ByVal Descripcion As String, ByVal Msg1 As String, ByVal Msg2 As String, ByVal Msg3 As String, ByVal Id_Codigo As String, ByVal Id_Tipo_Marcador As Integer, ByVal Id_Usuario As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Boolean
        ' Ten values, three message texts among them, precede the action code 1 as the eleventh
        ' argument.
        Return CapaDatos.MarcadorCD.Mantenedor_Marcador(Id_Marcador, Descripcion, Msg1, Msg2, Msg3, Id_Codigo, Id_Tipo_Marcador, Id_Usuario, Id_Plantilla, Id_Pais, 1)
    End Function

    Public Shared Function Mensaje(ByVal Id_Mensaje As Integer, ByVal Descripcion As String, ByVal Texto As String, ByVal Id_Tipo_Mensaje As Integer, ByVal Estado As Integer, ByVal Id_Pais As Integer, ByVal Seleccionador As String) As Boolean
        ' Seleccionador is passed as a string after the country, then the action code 1 as the
        ' eighth argument.
        Return CapaDatos.MensajeCD.Mantenedor_Mensaje(Id_Mensaje, Descripcion, Texto, Id_Tipo_Mensaje, Estado, Id_Pais, Seleccionador, 1)
    End Function

    ''' <summary>
    ''' MetasIndicador and MetasMonitoreo return the data layer's Collection, which holds the new
    ''' goal's id.
    ''' </summary>
    Public Shared Function MetasIndicador(ByVal Id_MetasIndicador As Integer, ByVal Fecha_Creacion As String, ByVal Año As Integer, ByVal Id_Usuario As Integer, ByVal Id_Institucion As Integer, ByVal Estado As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        ' Año and Estado pass as given, and the action code 1 becomes the ninth argument.
        Return CapaDatos.MetasIndicadorCD.Mantenedor_MetasIndicador(Id_MetasIndicador, Fecha_Creacion, Año, Id_Usuario, Id_Institucion, Estado, Id_Plantilla, Id_Pais, 1)
    End Function

    Public Shared Function MetasMonitoreo(ByVal Id_MetasMonitoreo As Integer, ByVal Fecha_Creacion As String, ByVal Año As Integer, ByVal Id_Usuario As Integer, ByVal Id_Institucion As Integer, ByVal Id_Tipo_Metas As Integer, ByVal Estado As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        ' Same shape as MetasIndicador with Id_Tipo_Metas added before Estado, so the action code
        ' becomes the tenth argument.
        Return CapaDatos.MetasMonitoreoCD.Mantenedor_MetasMonitoreo(Id_MetasMonitoreo, Fecha_Creacion, Año, Id_Usuario, Id_Institucion, Id_Tipo_Metas, Estado, Id_Plantilla, Id_Pais, 1)
    End Function

    Public Shared Function Parametro(ByVal Id_Parametro As Integer, ByVal Descripcion As String, ByVal Valor As String, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Boolean
        ' Valor travels as a string whatever kind of value it holds; the action code 1 follows the
        ' country.
        Return CapaDatos.ParametroCD.Mantenedor_Parametro(Id_Parametro, Descripcion, Valor, Id_Plantilla, Id_Pais, 1)
    End Function

    Public Shared Function Ponderacion_Calificacion(ByVal Id_Indicador As String, ByVal Formula As String, ByVal Porcentaje As Double, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Boolean
        ' The call goes to Informe_CalificacionCD, not to a class named after the method;
        ' Porcentaje stays a Double and Formula a string.
        Return CapaDatos.Informe_CalificacionCD.Mantenedor_Ponderacion_Calificacion(Id_Indicador, Formula, Porcentaje, Id_Plantilla, Id_Pais, 1)
    End Function

    Public Shared Function Respuesta(ByVal Id_Respuesta As Integer, ByVal Descripcion As String, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Boolean
        ' Four caller values, then the action code 1.
        Return CapaDatos.RespuestaCD.Mantenedor_Respuesta(Id_Respuesta, Descripcion, Id_Plantilla, Id_Pais, 1)
    End Function

    Public Shared Function Tipo_Cooperativa(ByVal Id_Tipo_Cooperativa As Integer, ByVal Descripcion As String, ByVal Id_pais As Integer) As Boolean
        ' The lower-case Id_pais is the same country id the other methods pass, placed just before
        ' the action code 1.
        Return CapaDatos.Tipo_CooperativaCD.Mantenedor_Tipo_Cooperativa(Id_Tipo_Cooperativa, Descripcion, Id_pais, 1)
    End Function

End Class
