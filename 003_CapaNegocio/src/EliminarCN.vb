''' <summary>
''' Routes each call to a matching class in the CapaDatos data layer and returns that class's result
''' unchanged, with no state, validation or conversion in between. Each function passes its
''' parameters through in the same order. Most return a Boolean, while Cubo, Usuario, Expectativas,
''' MetasMonitoreo and MetasIndicador return a Collection whose contents the data layer decides.
''' Most calls reuse a shared Mantenedor_ routine and add the constant 3 as its operation argument.
''' Indicador and Evaluacion call their own data-layer methods without that argument. No call is
''' wrapped in error handling, so any exception from the data layer reaches the caller.
''' </summary>
Public Class EliminarCN

    ''' <summary>
    ''' Mantenedor_Federacion takes the full record, so the caller must still supply Descripcion,
    ''' Id_Pais and Bloqueo alongside the key. They go through as given, followed by 3.
    ''' </summary>
    Public Shared Function Federacion(ByVal Codigo As Integer, ByVal Descripcion As String, ByVal Id_Pais As Integer, ByVal Bloqueo As Integer) As Boolean
        Return CapaDatos.FederacionCD.Mantenedor_Federacion(Codigo, Descripcion, Id_Pais, Bloqueo, 3)
    End Function
    ''' <summary>
    ''' Id_Institucion is the first argument. The Acronimo and Codigo_Auxiliar strings are forwarded
    ''' without trimming or empty checks, so any blank or null value reaches the data layer as is.
    ''' </summary>
    Public Shared Function Cooperativa(ByVal Id_Institucion As Integer, ByVal Descripcion As String, ByVal Id_Tipo_Cooperativa As Integer, ByVal Id_Federacion As Integer, ByVal Id_pais As Integer, ByVal Permitir_Bloqueo As Integer, ByVal Acronimo As String, ByVal Codigo_Auxiliar As String) As Boolean
        Return CapaDatos.CooperativaCD.Mantenedor_Cooperativas(Id_Institucion, Descripcion, Id_Tipo_Cooperativa, Id_Federacion, Id_pais, Permitir_Bloqueo, Acronimo, Codigo_Auxiliar, 3)
    End Function
    ''' <summary>
    ''' Keeps the same order as Mantenedor_Tipo_Cooperativa: id, description, country, then 3.
    ''' </summary>
    Public Shared Function Tipo_Cooperativa(ByVal Id_Tipo_Cooperativa As Integer, ByVal Descripcion As String, ByVal Id_pais As Integer) As Boolean
        Return CapaDatos.Tipo_CooperativaCD.Mantenedor_Tipo_Cooperativa(Id_Tipo_Cooperativa, Descripcion, Id_pais, 3)
    End Function
    ''' <summary>
    ''' Sucursal puts Id_Federacion before Id_Cooperativa. Cooperativa puts Id_Tipo_Cooperativa
    ''' before Id_Federacion. Both are Integers, so swapping them at a call site compiles silently.
    ''' </summary>
    Public Shared Function Sucursal(ByVal Id_Sucursal As Integer, ByVal Descripcion As String, ByVal Id_Federacion As Integer, ByVal Id_Cooperativa As Integer, ByVal Id_pais As Integer, ByVal Permitir_Bloqueo As Integer, ByVal Acronimo As String, ByVal Codigo_Auxiliar As String) As Boolean
        Return CapaDatos.SucursalCD.Mantenedor_Sucursal(Id_Sucursal, Descripcion, Id_Federacion, Id_Cooperativa, Id_pais, Permitir_Bloqueo, Acronimo, Codigo_Auxiliar, 3)
    End Function
    ''' <summary>
    ''' Modificado_Usuario sits third, between Descripcion and Id_Pais. Plantilla_Vigente and
    ''' Id_Tipo_Cuadratura follow in that order before the trailing 3.
    ''' </summary>
    Public Shared Function Plantilla(ByVal Id_Plantilla As Integer, ByVal Descripcion As String, ByVal Modificado_Usuario As Integer, ByVal Id_Pais As Integer, ByVal Plantilla_Vigente As Integer, ByVal Id_Tipo_Cuadratura As Integer) As Boolean
        Return CapaDatos.PlantillaCD.Mantenedor_Plantilla(Id_Plantilla, Descripcion, Modificado_Usuario, Id_Pais, Plantilla_Vigente, Id_Tipo_Cuadratura, 3)
    End Function
    ''' <summary>
    ''' The record key Id_Cuenta is a String here, unlike the Integer keys above, and it is
    ''' forwarded without conversion.
    ''' </summary>
    Public Shared Function Cuenta(ByVal Id_Cuenta As String, ByVal Descripcion As String, ByVal Tipo As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Boolean
        Return CapaDatos.CuentasCD.Mantenedor_Cuentas(Id_Cuenta, Descripcion, Tipo, Id_Plantilla, Id_Pais, 3)
    End Function
    ''' <summary>
    ''' Id_Tipo_Cooperativa is passed after Id_Pais. That order differs from Cuenta, which otherwise
    ''' has the same leading parameters.
    ''' </summary>
    Public Shared Function Variable(ByVal Id_Variable As String, ByVal Descripcion As String, ByVal Tipo As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer, ByVal Id_Tipo_Cooperativa As Integer) As Boolean
        Return CapaDatos.VariableCD.Mantenedor_Variables(Id_Variable, Descripcion, Tipo, Id_Plantilla, Id_pais, Id_Tipo_Cooperativa, 3)
    End Function
    ''' <summary>
    ''' Forwards the Integer key, description, template and country, then 3.
    ''' </summary>
    Public Shared Function Respuesta(ByVal Id_Respuesta As Integer, ByVal Descripcion As String, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Boolean
        Return CapaDatos.RespuestaCD.Mantenedor_Respuesta(Id_Respuesta, Descripcion, Id_Plantilla, Id_Pais, 3)
    End Function

    ''' <summary>
    ''' Unlike its neighbours, this calls IndicadorCD.Eliminar with only the key, template and
    ''' country. No description and no operation code 3 are sent.
    ''' </summary>
    Public Shared Function Indicador(ByVal Id_Indicador As String, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Boolean
        Return CapaDatos.IndicadorCD.Eliminar(Id_Indicador, Id_Plantilla, Id_Pais)
    End Function
    ''' <summary>
    ''' The first parameter is forwarded as the first argument of Mantenedor_VarTemp. Formula is a
    ''' free string passed through untouched.
    ''' </summary>
    Public Shared Function VarTemp(ByVal Id_Cuenta As String, ByVal Descripcion As String, ByVal Formula As String, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Boolean
        Return CapaDatos.VarTempCD.Mantenedor_VarTemp(Id_Cuenta, Descripcion, Formula, Id_Plantilla, Id_Pais, 3)
    End Function
    ''' <summary>
    ''' Valor is a String, so the caller must format any numeric value before calling.
    ''' </summary>
    Public Shared Function Parametro(ByVal Id_Parametro As Integer, ByVal Descripcion As String, ByVal Valor As String, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Boolean
        Return CapaDatos.ParametroCD.Mantenedor_Parametro(Id_Parametro, Descripcion, Valor, Id_Plantilla, Id_Pais, 3)
    End Function
    ''' <summary>
    ''' Periodo comes before Mes, and this routine takes no Incluir_Evaluacion. The six VarPromedio
    ''' and VarAcumulado functions below place Incluir_Evaluacion between Periodo and Mes.
    ''' </summary>
    Public Shared Function VarPeriodo_Anterior(ByVal Id_VarPeriodo_Anterior As String, ByVal Descripcion As String, ByVal Id_Origen As String, ByVal Periodo As Integer, ByVal Mes As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Boolean
        Return CapaDatos.VarPeriodo_AnteriorCD.Mantenedor_Variable_Periodo_Anterior(Id_VarPeriodo_Anterior, Descripcion, Id_Origen, Periodo, Mes, Id_Plantilla, Id_Pais, 3)
    End Function
    ''' <summary>
    ''' This and the next five functions share one layout: key, Descripcion, Id_Origen, Periodo,
    ''' Incluir_Evaluacion, Mes, Id_Plantilla, Id_Pais, then 3. Periodo, Incluir_Evaluacion and Mes
    ''' are adjacent Integers, so a wrong order at a call site is not caught at compile time.
    ''' </summary>
    Public Shared Function VarPromedio_Cuenta(ByVal Id_VarPromedio_Cuenta As String, ByVal Descripcion As String, ByVal Id_Origen As String, ByVal Periodo As Integer, ByVal Incluir_Evaluacion As Integer, ByVal Mes As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Boolean
        Return CapaDatos.VarPromedio_CuentaCD.Mantenedor_VarPromedio_Cuenta(Id_VarPromedio_Cuenta, Descripcion, Id_Origen, Periodo, Incluir_Evaluacion, Mes, Id_Plantilla, Id_Pais, 3)
    End Function
    ''' <summary>
    ''' Same layout as VarPromedio_Cuenta, sent to VarPromedio_VariableCD.
    ''' </summary>
    Public Shared Function VarPromedio_Variable(ByVal Id_VarPromedio_Variable As String, ByVal Descripcion As String, ByVal Id_Origen As String, ByVal Periodo As Integer, ByVal Incluir_Evaluacion As Integer, ByVal Mes As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Boolean
        Return CapaDatos.VarPromedio_VariableCD.Mantenedor_VarPromedio_Variable(Id_VarPromedio_Variable, Descripcion, Id_Origen, Periodo, Incluir_Evaluacion, Mes, Id_Plantilla, Id_Pais, 3)
    End Function
    ''' <summary>
    ''' Same layout as VarPromedio_Cuenta, sent to VarPromedio_VarTempCD.
    ''' </summary>
    Public Shared Function VarPromedio_VarTemp(ByVal Id_VarPromedio_VarTemp As String, ByVal Descripcion As String, ByVal Id_Origen As String, ByVal Periodo As Integer, ByVal Incluir_Evaluacion As Integer, ByVal Mes As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Boolean
        Return CapaDatos.VarPromedio_VarTempCD.Mantenedor_VarPromedio_VarTemp(Id_VarPromedio_VarTemp, Descripcion, Id_Origen, Periodo, Incluir_Evaluacion, Mes, Id_Plantilla, Id_Pais, 3)
    End Function

    ''' <summary>
    ''' Same layout as the VarPromedio functions, sent to VarAcumulado_CuentaCD.
    ''' </summary>
    Public Shared Function VarAcumulado_Cuenta(ByVal Id_VarAcumulado_Cuenta As String, ByVal Descripcion As String, ByVal Id_Origen As String, ByVal Periodo As Integer, ByVal Incluir_Evaluacion As Integer, ByVal Mes As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Boolean
        Return CapaDatos.VarAcumulado_CuentaCD.Mantenedor_VarAcumulado_Cuenta(Id_VarAcumulado_Cuenta, Descripcion, Id_Origen, Periodo, Incluir_Evaluacion, Mes, Id_Plantilla, Id_Pais, 3)
    End Function
    ''' <summary>
    ''' Same layout, sent to VarAcumulado_VariableCD.
    ''' </summary>
    Public Shared Function VarAcumulado_Variable(ByVal Id_VarAcumulado_Variable As String, ByVal Descripcion As String, ByVal Id_Origen As String, ByVal Periodo As Integer, ByVal Incluir_Evaluacion As Integer, ByVal Mes As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Boolean
        Return CapaDatos.VarAcumulado_VariableCD.Mantenedor_VarAcumulado_Variable(Id_VarAcumulado_Variable, Descripcion, Id_Origen, Periodo, Incluir_Evaluacion, Mes, Id_Plantilla, Id_Pais, 3)
    End Function
    ''' <summary>
    ''' Same layout, sent to VarAcumulado_VarTempCD.
    ''' </summary>
    Public Shared Function VarAcumulado_VarTemp(ByVal Id_VarAcumulado_VarTemp As String, ByVal Descripcion As String, ByVal Id_Origen As String, ByVal Periodo As Integer, ByVal Incluir_Evaluacion As Integer, ByVal Mes As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Boolean
        Return CapaDatos.VarAcumulado_VarTempCD.Mantenedor_VarAcumulado_VarTemp(Id_VarAcumulado_VarTemp, Descripcion, Id_Origen, Periodo, Incluir_Evaluacion, Mes, Id_Plantilla, Id_Pais, 3)
    End Function

    ''' <summary>
    ''' Forwards the String key, description, template and country, then 3.
    ''' </summary>
    Public Shared Function Variable_Global(ByVal Id_Variable_Global As String, ByVal Descripcion As String, ByVal Id_plantilla As Integer, ByVal Id_Pais As Integer) As Boolean
        Return CapaDatos.Variable_GlobalCD.Mantenedor_Variable_Global(Id_Variable_Global, Descripcion, Id_plantilla, Id_Pais, 3)
    End Function
    ''' <summary>
    ''' Takes only a Long id and calls Borra_Evaluacion directly. No template, country or operation
    ''' code is involved.
    ''' </summary>
    Public Shared Function Evaluacion(ByVal Id_Evaluacion As Long) As Boolean
        Return CapaDatos.EvaluacionCD.Borra_Evaluacion(Id_Evaluacion)
    End Function
    ''' <summary>
    ''' Texto and Seleccionador are strings forwarded as given. Estado and Id_Tipo_Mensaje go
    ''' between them in this order, with 3 last.
    ''' </summary>
    Public Shared Function Mensaje(ByVal Id_Mensaje As Integer, ByVal Descripcion As String, ByVal Texto As String, ByVal Id_Tipo_Mensaje As Integer, ByVal Estado As Integer, ByVal Id_Pais As Integer, ByVal Seleccionador As String) As Boolean
        Return CapaDatos.MensajeCD.Mantenedor_Mensaje(Id_Mensaje, Descripcion, Texto, Id_Tipo_Mensaje, Estado, Id_Pais, Seleccionador, 3)
    End Function
    ''' <summary>
    ''' Estado comes after Id_Pais here, not before the template as in Mensaje.
    ''' </summary>
    Public Shared Function Informe_Dinamico(ByVal Id_Informe_Dinamico As Integer, ByVal Descripcion As String, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer, ByVal Estado As Integer) As Boolean
        Return CapaDatos.Informe_DinamicoCD.Mantenedor_Informe_Dinamico(Id_Informe_Dinamico, Descripcion, Id_Plantilla, Id_Pais, Estado, 3)
    End Function
    ''' <summary>
    ''' Takes no template or country, only Id_Informe_Dinamico as the parent id. Codigo is a String
    ''' while Grupo and Orden are Integers.
    ''' </summary>
    Public Shared Function Detalle_Informe_Dinamico(ByVal Id_Detalle_Informe_Dinamico As Integer, ByVal Id_Informe_Dinamico As Integer, ByVal Texto As String, ByVal Grupo As Integer, ByVal Codigo As String, ByVal Orden As Integer) As Boolean
        Return CapaDatos.Detalle_Informe_DinamicoCD.Mantenedor_Detalle_Informe_Dinamico(Id_Detalle_Informe_Dinamico, Id_Informe_Dinamico, Texto, Grupo, Codigo, Orden, 3)
    End Function
    ''' <summary>
    ''' Id_Cubo is the parent id. Id_Codigo_Origen and Acronimo are strings passed unchanged.
    ''' </summary>
    Public Shared Function Detalle_Cubo(ByVal Id_Detalle_Cubo As Integer, ByVal Id_Cubo As Integer, ByVal Id_Codigo_Origen As String, ByVal Acronimo As String) As Boolean
        Return CapaDatos.Detalle_CuboCD.Mantenedor_Detalle_Cubo(Id_Detalle_Cubo, Id_Cubo, Id_Codigo_Origen, Acronimo, 3)
    End Function
    ''' <summary>
    ''' Returns the Collection that Mantenedor_Cubo produces, not a Boolean. Callers must read the
    ''' result from that Collection.
    ''' </summary>
    Public Shared Function Cubo(ByVal Id_Cubo As Integer, ByVal Cabecera As String, ByVal Separador As String, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.CuboCD.Mantenedor_Cubo(Id_Cubo, Cabecera, Separador, Id_Plantilla, Id_Pais, 3)
    End Function
    ''' <summary>
    ''' The three Msg strings and Id_Codigo are forwarded in order. Id_Usuario goes between
    ''' Id_Tipo_Marcador and Id_Plantilla.
    ''' </summary>
    Public Shared Function Marcador(ByVal Id_Marcador As String, ByVal Descripcion As String, ByVal Msg1 As String, ByVal Msg2 As String, ByVal Msg3 As String, ByVal Id_Codigo As String, ByVal Id_Tipo_Marcador As Integer, ByVal Id_Usuario As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Boolean
        Return CapaDatos.MarcadorCD.Mantenedor_Marcador(Id_Marcador, Descripcion, Msg1, Msg2, Msg3, Id_Codigo, Id_Tipo_Marcador, Id_Usuario, Id_Plantilla, Id_Pais, 3)
    End Function
    ''' <summary>
    ''' Unlike the other calls, 3 is the tenth argument, right after Email and before
    ''' Id_Tipo_Plantilla, not the last. Any parameter added or reordered must keep that position.
    ''' Passwd and every permission flag are forwarded as given.
    ''' </summary>
    Public Shared Function Usuario(ByVal Id_Usuario As Long, ByVal Login As String, ByVal Passwd As String, ByVal Id_Tipo_Usuario As Integer, ByVal Id_Institucion As Integer, ByVal Id_Pais As Integer, ByVal Nombre As String, ByVal Telefono As String, ByVal Email As String, ByVal Id_Tipo_Plantilla As Integer, ByVal Id_Plantilla As Integer, ByVal Estado As Integer, ByVal VistoBueno As Integer, ByVal Restriccion As Integer, ByVal CambioPassword As Integer, ByVal Bloqueo As Integer, ByVal Id_Plantilla_Multiple As String, ByVal Desbloquear As Integer, ByVal QuitarVistoBueno As Integer, ByVal EliminarEvaluacion As Integer, ByVal ModificarEvaluacion As Integer, ByVal CrearEvaluacion As Integer, ByVal Consolidacion As Integer, ByVal Marcador As Integer, ByVal IngresoMetasEstadosFinancieros As Integer, ByVal IngresoMetasIndicadores As Integer, ByVal VisualizarAdministracion As Integer, ByVal ExpectativasFinancieras As Integer) As Collection
        Return CapaDatos.UsuarioCD.Mantenedor_Usuario(Id_Usuario, Login, Passwd, Id_Tipo_Usuario, Id_Institucion, Id_Pais, Nombre, Telefono, Email, 3, Id_Tipo_Plantilla, Id_Plantilla, Estado, VistoBueno, Restriccion, CambioPassword, Bloqueo, Id_Plantilla_Multiple, Desbloquear, QuitarVistoBueno, EliminarEvaluacion, ModificarEvaluacion, CrearEvaluacion, Consolidacion, Marcador, IngresoMetasEstadosFinancieros, IngresoMetasIndicadores, VisualizarAdministracion, ExpectativasFinancieras)
    End Function
    ''' <summary>
    ''' All six date parameters are Strings and are not parsed or checked here. Any format rule
    ''' belongs to the data layer.
    ''' </summary>
    Public Shared Function Expectativas(ByVal Id_Expectativa As Integer, ByVal Descripcion As String, ByVal Comentario As String, ByVal Fecha_Creacion As String, ByVal Fecha_Espectativa As String, ByVal Fecha_Contable1 As String, ByVal Fecha_Contable2 As String, ByVal Fecha_Contable3 As String, ByVal Fecha_Contable4 As String, ByVal Id_Institucion As Integer, ByVal Id_Usuario As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.ExpectativasCD.Mantenedor_Expectativas(Id_Expectativa, Descripcion, Comentario, Fecha_Creacion, Fecha_Espectativa, Fecha_Contable1, Fecha_Contable2, Fecha_Contable3, Fecha_Contable4, Id_Institucion, Id_Usuario, Id_Plantilla, Id_Pais, 3)
    End Function
    ''' <summary>
    ''' Año goes between Fecha_Creacion and Id_Usuario, and Id_Tipo_Metas comes before Estado. The
    ''' result is a Collection.
    ''' </summary>
    Public Shared Function MetasMonitoreo(ByVal Id_MetasMonitoreo As Integer, ByVal Fecha_Creacion As String, ByVal Año As Integer, ByVal Id_Usuario As Integer, ByVal Id_Institucion As Integer, ByVal Id_Tipo_Metas As Integer, ByVal Estado As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.MetasMonitoreoCD.Mantenedor_MetasMonitoreo(Id_MetasMonitoreo, Fecha_Creacion, Año, Id_Usuario, Id_Institucion, Id_Tipo_Metas, Estado, Id_Plantilla, Id_Pais, 3)
    End Function

    ''' <summary>
    ''' Suma and Orden are adjacent Integers after Id_Tipo_Esquema, passed in that order.
    ''' </summary>
    Public Shared Function Esquema(ByVal Id_Esquema As Integer, ByVal Descripcion As String, ByVal Id_Codigo As String, ByVal Id_Tipo_Esquema As Integer, ByVal Suma As Integer, ByVal Orden As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Boolean
        Return CapaDatos.EsquemaCD.Mantenedor_Esquema(Id_Esquema, Descripcion, Id_codigo, Id_Tipo_Esquema, Suma, Orden, Id_Plantilla, Id_Pais, 3)
    End Function
    ''' <summary>
    ''' Takes no record key. The Double Desviacion and the Integer Periodos are forwarded with the
    ''' template and country.
    ''' </summary>
    Public Shared Function Volatilidad(ByVal Desviacion As Double, ByVal Periodos As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Boolean
        Return CapaDatos.VolatilidadCD.Mantenedor_Volatilidad(Desviacion, Periodos, Id_Plantilla, Id_Pais, 3)
    End Function
    ''' <summary>
    ''' Only the String indicator id, template and country are sent, plus 3.
    ''' </summary>
    Public Shared Function Esquema_MetasIndicador(ByVal Id_Indicador As String, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Boolean
        Return CapaDatos.Esquema_MetasIndicadorCD.Mantenedor_Esquema_MetasIndicador(Id_Indicador, Id_Plantilla, Id_Pais, 3)
    End Function
    ''' <summary>
    ''' Same layout as MetasMonitoreo without Id_Tipo_Metas. It also returns a Collection.
    ''' </summary>
    Public Shared Function MetasIndicador(ByVal Id_MetasIndicador As Integer, ByVal Fecha_Creacion As String, ByVal Año As Integer, ByVal Id_Usuario As Integer, ByVal Id_Institucion As Integer, ByVal Estado As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.MetasIndicadorCD.Mantenedor_MetasIndicador(Id_MetasIndicador, Fecha_Creacion, Año, Id_Usuario, Id_Institucion, Estado, Id_Plantilla, Id_Pais, 3)
    End Function
    ''' <summary>
    ''' Routed to Informe_CalificacionCD instead of a class named after this function. Formula is a
    ''' String and Porcentaje a Double, both forwarded unchanged.
    ''' </summary>
    Public Shared Function Ponderacion_Calificacion(ByVal Id_Indicador As String, ByVal Formula As String, ByVal Porcentaje As Double, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Boolean
        Return CapaDatos.Informe_CalificacionCD.Mantenedor_Ponderacion_Calificacion(Id_Indicador, Formula, Porcentaje, Id_Plantilla, Id_Pais, 3)
    End Function

End Class
