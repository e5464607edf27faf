' Read-only facade over the data layer: each Shared function takes filter values and passes them,
' in the same order, to one method of a CapaDatos class. It then returns that method's Collection
' unchanged. Nothing here validates, caches, reorders, catches or keeps state, so empty results,
' bad identifiers and data-layer exceptions reach the caller exactly as produced. The code imposes
' no call order between functions. Evaluation identifiers are Long, indicator, cube and marker
' keys are String, and most other identifiers are Integer.
Imports CapaDatos
Imports System.Collections.ObjectModel
Imports ObjetosBD
''' <summary>
''' The class has no fields and every member is Shared, so callers use ListarCN directly and share
''' no state through it; nothing here opens connections or transactions.
''' </summary>
Public Class ListarCN

#Region "Estructura_Organizacional"
    ''' <summary>
    ''' FederacionCD also backs Listar_Federaciones_Asociada_Cooperativa, which takes an institution
    ''' id before the country id.
    ''' </summary>
    Public Shared Function Federacion(ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.FederacionCD.Listar_Federaciones(Id_Pais)
    End Function

    ''' <summary>
    ''' All five Integers are positional and of one type, so a swapped pair still compiles;
    ''' Cooperativas(1, 2, 3, 0, 1) reaches Listar_Cooperativas with Permitir_Bloqueo = 0 and Orden
    ''' = 1, and CooperativaCD decides what those values mean.
    ''' </summary>
    Public Shared Function Cooperativas(ByVal Id_Pais As Integer, ByVal Id_federacion As Integer, ByVal Id_Tipo_Cooperativa As Integer, ByVal Permitir_Bloqueo As Integer, ByVal Orden As Integer) As Collection
        Return CapaDatos.CooperativaCD.Listar_Cooperativas(Id_Pais, Id_federacion, Id_Tipo_Cooperativa, Permitir_Bloqueo, Orden)
    End Function

    Public Shared Function Tipo_Cooperativas(ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.Tipo_CooperativaCD.Listar_Tipo_Cooperativas(Id_Pais)
    End Function

    ''' <summary>
    ''' Same five-slot shape as Cooperativas, but the third slot is Id_Cooperativa rather than a
    ''' type id; both are Integer, so the compiler cannot tell them apart.
    ''' </summary>
    Public Shared Function Sucursales(ByVal Id_Pais As Integer, ByVal Id_federacion As Integer, ByVal Id_Cooperativa As Integer, ByVal Permitir_Bloqueo As Integer, ByVal Orden As Integer) As Collection
        Return CapaDatos.SucursalCD.Listar_Sucursales(Id_Pais, Id_federacion, Id_Cooperativa, Permitir_Bloqueo, Orden)
    End Function
#End Region


    Public Shared Function Listar_Cooperativas_por_Pais(ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.CooperativaCD.Listar_Cooperativas_por_Pais(Id_Pais)
    End Function

    ''' <summary>
    ''' Federation comes before country here, the reverse of Cooperativas, which starts with
    ''' Id_Pais; positional callers must keep this order or use named arguments.
    ''' </summary>
    Public Shared Function Listar_Cooperativas_por_Federacion(ByVal Id_Federacion As Integer, ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.CooperativaCD.Listar_Cooperativas_por_Federacion(Id_Federacion, Id_Pais)
    End Function

    ''' <summary>
    ''' No parameter, so no country filter is passed for the log types.
    ''' </summary>
    Public Shared Function Listar_Tipo_Bitacora() As Collection
        Return CapaDatos.Tipo_BitacoraCD.Listar_Tipo_Bitacora()
    End Function


    ''' <summary>
    ''' Calls BitacoraCD.Listar_Fechas with no country argument, while Listar_Fechas_Max_Min on the
    ''' same class does take Id_pais.
    ''' </summary>
    Public Shared Function Listar_Fechas_Bitacora() As Collection
        Return CapaDatos.BitacoraCD.Listar_Fechas()
    End Function

    ''' <summary>
    ''' Dia and Fecha_Aux are Integers, not Date values, and go through without conversion, so
    ''' callers must use the encoding that BitacoraCD reads.
    ''' </summary>
    Public Shared Function Bitacora(ByVal Dia As Integer, ByVal Fecha_Aux As Integer, ByVal Id_Tipo_Bitacora As Integer, ByVal Id_Pais As Integer, ByVal Orden As Integer) As Collection
        Return CapaDatos.BitacoraCD.Listar_Bitacora(Dia, Fecha_Aux, Id_Tipo_Bitacora, Id_Pais, Orden)

    End Function


    Public Shared Function Listar_Fechas_Max_Min(ByVal Id_pais As Integer) As Collection
        Return CapaDatos.BitacoraCD.Listar_Fechas_Max_Min(Id_pais)
    End Function

    ''' <summary>
    ''' AyudaCD serves two wrappers with the same single country argument: this one through
    ''' Listar_Ayuda and Listar_Ayuda_Visibles through a separate method.
    ''' </summary>
    Public Shared Function Ayuda(ByVal Id_pais As Integer) As Collection
        Return CapaDatos.AyudaCD.Listar_Ayuda(Id_pais)
    End Function

    ''' <summary>
    ''' Unfiltered and read from Tipo_CuadraturaCD; Listar_Tipo_Cuadratura instead asks PlantillaCD
    ''' with a template and country, so the two come from different data classes.
    ''' </summary>
    Public Shared Function Tipo_Cuadratura() As Collection
        Return CapaDatos.Tipo_CuadraturaCD.Listar_Tipo_Cuadratura()
    End Function
#Region "Plantilla"


    ''' <summary>
    ''' Id_Pais has no As clause, so it is Object and the file compiles only with Option Strict Off;
    ''' matching it to Listar_Plantilla's parameter type happens at run time, not at compile time.
    ''' </summary>
    Public Shared Function Plantilla(ByVal Id_Pais) As Collection
        Return CapaDatos.PlantillaCD.Listar_Plantilla(Id_Pais)
    End Function

   

    ''' <summary>
    ''' Listar_Cuentas_por_Tipo adds a leading Tipo, and Listar_Valores_Cuentas_por_Tipo swaps
    ''' template and country for an evaluation id, all on CuentasCD.
    ''' </summary>
    Public Shared Function Cuentas(ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.CuentasCD.Listar_Cuentas(Id_Plantilla, Id_Pais)
    End Function

    ''' <summary>
    ''' VariableCD backs four wrappers: this one and Listar_Variables_Indicador_Base take template
    ''' and country, Listar_Variables_Evaluacion takes an evaluation id and
    ''' Listar_Variables_Nueva_Evaluacion takes institution, template and country.
    ''' </summary>
    Public Shared Function Variables(ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.VariableCD.Listar_Variables(Id_Plantilla, Id_Pais)
    End Function

    ''' <summary>
    ''' Targets RespuestaCD.Listar_Respuesta, with singular naming on the data side.
    ''' </summary>
    Public Shared Function Respuestas(ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.RespuestaCD.Listar_Respuesta(Id_Plantilla, Id_Pais)
    End Function

    ''' <summary>
    ''' Id_Indicador is a String key placed after the two Integer ids; it goes through as given,
    ''' with no trimming and no check for Nothing or empty text.
    ''' </summary>
    Public Shared Function Indicadores(ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer, ByVal Id_Indicador As String) As Collection
        Return CapaDatos.IndicadorCD.Listar_Indicadores(Id_Plantilla, Id_Pais, Id_Indicador)
    End Function

    Public Shared Function Listar_Variables_Indicador_Base(ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.VariableCD.Listar_Variables_Indicador_Base(Id_Plantilla, Id_Pais)
    End Function

    ''' <summary>
    ''' The indicator key comes first here but last in Indicadores; both are Strings, while template
    ''' and country remain Integers in the same relative order.
    ''' </summary>
    Public Shared Function Ponderaciones(ByVal Id_Indicador As String, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.Ponderacion_IndicadorCD.Listar_Ponderaciones(Id_Indicador, Id_Plantilla, Id_Pais)
    End Function

    ''' <summary>
    ''' Tipo is the leading Integer, followed by template and country, all of one type, so the order
    ''' Tipo, Id_Plantilla, Id_Pais must be kept.
    ''' </summary>
    Public Shared Function Listar_Cuentas_por_Tipo(ByVal Tipo As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.CuentasCD.Listar_Cuentas_por_Tipo(Tipo, Id_Plantilla, Id_Pais)
    End Function

    ''' <summary>
    ''' This and the next nine wrappers, through Parametro, share the signature (Id_Plantilla,
    ''' Id_Pais), and each forwards to its own CapaDatos class.
    ''' </summary>
    Public Shared Function VarTemp(ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.VarTempCD.Listar_VarTemp(Id_Plantilla, Id_Pais)
    End Function

    ''' <summary>
    ''' VarPeriodo_AnteriorCD also serves Calcula_Variable_Periodo_Anterior, which takes only an
    ''' evaluation id.
    ''' </summary>
    Public Shared Function VarPeriodo_Anterior(ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.VarPeriodo_AnteriorCD.Listar_VarPeriodo_Anterior(Id_Plantilla, Id_Pais)
    End Function

    Public Shared Function VarPromedio_Cuenta(ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.VarPromedio_CuentaCD.Listar_VarPromedio_Cuenta(Id_Plantilla, Id_Pais)
    End Function

    Public Shared Function VarPromedio_Variable(ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.VarPromedio_VariableCD.Listar_VarPromedio_Variable(Id_Plantilla, Id_Pais)
    End Function
    ''' <summary>
    ''' Together with VarPromedio_Cuenta and VarPromedio_Variable, this completes a trio whose
    ''' members each read from a separate CapaDatos class with identical arguments.
    ''' </summary>
    Public Shared Function VarPromedio_VarTemp(ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.VarPromedio_VarTempCD.Listar_VarPromedio_VarTemp(Id_Plantilla, Id_Pais)
    End Function
    ''' <summary>
    ''' Forwards to Listar_Variables_Globales on Variable_GlobalCD; the two Detalle_Variable_Global
    ''' wrappers below use Detalle_Variable_GlobalCD, a different class.
    ''' </summary>
    Public Shared Function Variable_Global(ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.Variable_GlobalCD.Listar_Variables_Globales(Id_Plantilla, Id_Pais)
    End Function

    ''' <summary>
    ''' The accumulated trio, Cuenta, Variable and VarTemp, mirrors the averaged trio above, one
    ''' CapaDatos class per wrapper.
    ''' </summary>
    Public Shared Function VarAcumulado_Cuenta(ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.VarAcumulado_CuentaCD.Listar_VarAcumulado_Cuenta(Id_Plantilla, Id_Pais)
    End Function
    Public Shared Function VarAcumulado_Variable(ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.VarAcumulado_VariableCD.Listar_VarAcumulado_Variable(Id_Plantilla, Id_Pais)
    End Function
    Public Shared Function VarAcumulado_VarTemp(ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.VarAcumulado_VarTempCD.Listar_VarAcumulado_VarTemp(Id_Plantilla, Id_Pais)
    End Function
    Public Shared Function Parametro(ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.ParametroCD.Listar_Parametro(Id_Plantilla, Id_Pais)
    End Function
    ''' <summary>
    ''' Takes only template and country; Listar_Detalle_Variable_Global on the same class adds a
    ''' leading Fecha_Contable.
    ''' </summary>
    Public Shared Function Listar_Fechas_Detalle_Variable_Global(ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.Detalle_Variable_GlobalCD.Listar_Fechas_Detalle_Variable_Global(Id_Plantilla, Id_Pais)
    End Function
    ''' <summary>
    ''' Fecha_Contable is a String, so this layer does no date parsing or culture conversion; the
    ''' text reaches the data layer exactly as supplied.
    ''' </summary>
    Public Shared Function Listar_Detalle_Variable_Global(ByVal Fecha_Contable As String, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.Detalle_Variable_GlobalCD.Listar_Detalle_Variable_Global(Fecha_Contable, Id_Plantilla, Id_Pais)
    End Function
    ''' <summary>
    ''' Although it sits in the template region, it takes only the country id and reads from
    ''' VerificacionErroresCD.
    ''' </summary>
    Public Shared Function Listar_Errores(ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.VerificacionErroresCD.Listar_Errores(Id_Pais)
    End Function
#End Region


    Public Shared Function Listar_Federaciones_Asociada_Cooperativa(ByVal Id_Institucion As Integer, ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.FederacionCD.Listar_Federaciones_Asociada_Cooperativa(Id_Institucion, Id_Pais)
    End Function

    ''' <summary>
    ''' NuevaEvaluacion is an Integer, not a Boolean, and reaches PlantillaCD unchanged, after the
    ''' user and country ids.
    ''' </summary>
    Public Shared Function Listar_Plantilla_Usuario(ByVal Id_Usuario As Integer, ByVal Id_Pais As Integer, ByVal NuevaEvaluacion As Integer) As Collection
        Return CapaDatos.PlantillaCD.Listar_Plantilla_Usuario(Id_Usuario, Id_Pais, NuevaEvaluacion)
    End Function

    Public Shared Function Tipo_Institucion() As Collection
        Return CapaDatos.Tipo_InstitucionCD.Listar_Tipo_Institucion()
    End Function

    Public Shared Function Tipo_Evaluacion() As Collection
        Return CapaDatos.Tipo_EvaluacionCD.Listar_Tipo_Evaluacion()
    End Function
#Region "Evaluaciones"
    ''' <summary>
    ''' Years come from EvaluacionCD per country, while Lista_Evaluaciones takes Año and Mes as
    ''' separate Integers.
    ''' </summary>
    Public Shared Function Lista_Años_Evaluaciones(ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.EvaluacionCD.Lista_Años_Evaluaciones(Id_Pais)
    End Function
    ''' <summary>
    ''' Eleven Integers go through by position; Lista_Evaluaciones(1, 7, 2, …) reaches EvaluacionCD
    ''' with Id_Tipo_Evaluacion = 1, Id_usuario = 7 and Id_pais = 2, and any swap among them
    ''' compiles silently.
    ''' </summary>
    Public Shared Function Lista_Evaluaciones(ByVal Id_Tipo_Evaluacion As Integer, ByVal Id_usuario As Integer, ByVal Id_pais As Integer, ByVal Estado As Integer, ByVal Año As Integer, ByVal Mes As Integer, ByVal Id_Tipo_Cooperativa As Integer, ByVal Id_Federacion As Integer, ByVal VistoBueno As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Tipo_Institucion As Integer) As Collection

        Return CapaDatos.EvaluacionCD.Lista_Evaluaciones(Id_Tipo_Evaluacion, Id_usuario, Id_pais, Estado, Año, Mes, Id_Tipo_Cooperativa, Id_Federacion, VistoBueno, Id_Plantilla, Id_Tipo_Institucion)

    End Function

    Public Shared Function Listar_Tipo_Cuadratura(ByVal Id_Plantilla As Integer, ByVal Id_pais As Integer) As Collection
        Return CapaDatos.PlantillaCD.Listar_Tipo_Cuadratura(Id_Plantilla, Id_pais)
    End Function

    ''' <summary>
    ''' Id_Evaluacion is Long and Tipo follows it, the reverse of Listar_Cuentas_por_Tipo, where
    ''' Tipo leads.
    ''' </summary>
    Public Shared Function Listar_Valores_Cuentas_por_Tipo(ByVal Id_Evaluacion As Long, ByVal Tipo As Integer) As Collection
        Return CapaDatos.CuentasCD.Listar_Valores_Cuentas_por_Tipo(Id_Evaluacion, Tipo)
    End Function

    Public Shared Function Listar_Variables_Evaluacion(ByVal Id_Evaluacion As Long) As Collection
        Return CapaDatos.VariableCD.Listar_Variables_Evaluacion(Id_Evaluacion)
    End Function

    ''' <summary>
    ''' Needs no evaluation id; the order is institution, template, country.
    ''' </summary>
    Public Shared Function Listar_Variables_Nueva_Evaluacion(ByVal Id_Institucion As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.VariableCD.Listar_Variables_Nueva_Evaluacion(Id_Institucion, Id_Plantilla, Id_Pais)
    End Function


    Public Shared Function Listar_Respuesta_Evaluacion(ByVal Id_Evaluacion As Long, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.EvaluacionCD.Listar_Respuesta_Evaluacion(Id_Evaluacion, Id_Plantilla, Id_Pais)
    End Function


    Public Shared Function Listar_Antecedentes_Evaluacion(ByVal Id_Evaluacion As Long, ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.EvaluacionCD.Listar_Antecedentes_Evaluacion(Id_Evaluacion, Id_Pais)
    End Function

    ''' <summary>
    ''' Only the evaluation id; the Tipo-filtered variant on the same CuentasCD is
    ''' Listar_Valores_Cuentas_por_Tipo.
    ''' </summary>
    Public Shared Function Listar_Valores_Cuentas_por_Evaluacion(ByVal Id_Evaluacion As Long) As Collection
        Return CapaDatos.CuentasCD.Listar_Valores_Cuentas_por_Evaluacion(Id_Evaluacion)
    End Function


    ''' <summary>
    ''' No arithmetic happens in this function; it returns whatever
    ''' VarPeriodo_AnteriorCD.Calcula_Variable_Periodo_Anterior produces for the evaluation.
    ''' </summary>
    Public Shared Function Calcula_Variable_Periodo_Anterior(ByVal Id_Evaluacion As Long) As Collection
        Return CapaDatos.VarPeriodo_AnteriorCD.Calcula_Variable_Periodo_Anterior(Id_Evaluacion)
    End Function

    ''' <summary>
    ''' Runs on VariableCD, whereas Listar_Valores_Variables_Extras reads from Variable_ExtraCD, a
    ''' separate class.
    ''' </summary>
    Public Shared Function Calcula_Variables_Extras(ByVal Id_Evaluacion As Long) As Collection
        Return CapaDatos.VariableCD.Calcula_Variables_Extras(Id_Evaluacion)
    End Function


    ''' <summary>
    ''' SubTipo is the second argument here, and Listar_Indicador_Modulo names a similar argument
    ''' Id_SubTipo and puts it third.
    ''' </summary>
    Public Shared Function Carga_Indices_Evaluacion(ByVal Id_Evaluacion As Long, ByVal SubTipo As Integer) As Collection
        Return CapaDatos.EvaluacionCD.Carga_Indices_Evaluacion(Id_Evaluacion, SubTipo)
    End Function


    ''' <summary>
    ''' The arguments are Long, Integer and String in that order; an Integer in the first slot
    ''' widens to Long without loss.
    ''' </summary>
    Public Shared Function Muestra_Analisis_por_Indicador(ByVal Id_Evaluacion As Long, ByVal Id_Tipo_Evaluacion As Integer, ByVal Id_Indicador As String) As Collection
        Return CapaDatos.EvaluacionCD.Muestra_Analisis_por_Indicador(Id_Evaluacion, Id_Tipo_Evaluacion, Id_Indicador)
    End Function

    Public Shared Function Carga_Indicadores_para_Arbol(ByVal Id_Evaluacion As Long, ByVal Id_Indicador As String) As Collection
        Return CapaDatos.EvaluacionCD.Carga_Indicadores_para_Arbol(Id_Evaluacion, Id_Indicador)
    End Function


    ''' <summary>
    ''' Id_Usuario is last here, while Intituciones, Marcadores and Listar_Plantilla_Usuario put the
    ''' user id first.
    ''' </summary>
    Public Shared Function Fechas_Evaluaciones_Instituciones(ByVal Id_institucion As Integer, ByVal Id_plantilla As Integer, ByVal id_pais As Integer, ByVal Id_Tipo_Evaluacion As Integer, ByVal Id_Usuario As Integer) As Collection
        Return CapaDatos.EvaluacionCD.Fechas_Evaluaciones_Instituciones(Id_institucion, Id_plantilla, id_pais, Id_Tipo_Evaluacion, Id_Usuario)

    End Function
#End Region


    ''' <summary>
    ''' Forwards to the generically named ZscoreCD.Listar, with template before country.
    ''' </summary>
    Public Shared Function Zscore(ByVal Id_plantilla As Integer, ByVal Id_pais As Integer) As Collection
        Return CapaDatos.ZscoreCD.Listar(Id_plantilla, Id_pais)
    End Function

    ''' <summary>
    ''' Tipo_Listado is an Integer selector passed straight on; InstitucionCD also serves
    ''' Listar_Instituciones_Consolidacion.
    ''' </summary>
    Public Shared Function Intituciones(ByVal Id_Usuario As Integer, ByVal Id_Pais As Integer, ByVal Tipo_Listado As Integer) As Collection
        Return CapaDatos.InstitucionCD.Listar(Id_Usuario, Id_Pais, Tipo_Listado)
    End Function

    Public Shared Function Listar_Valores_VarTemp(ByVal Id_Evaluacion As Long) As Collection
        Return CapaDatos.VarTempCD.Listar_Valores_VarTemp(Id_Evaluacion)
    End Function

    Public Shared Function Listar_Valores_Variables_Extras(ByVal Id_Evaluacion As Long) As Collection
        Return CapaDatos.Variable_ExtraCD.Listar_Valores_Variables_Extras(Id_Evaluacion)
    End Function

#Region "Informes"

    Public Shared Function Listar_Indicadores_Numericos(ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.IndicadorCD.Listar_Indicadores_Numericos(Id_Plantilla, Id_Pais)
    End Function

    Public Shared Function Listado_Fecha_Evaluaciones(ByVal Id_plantilla As Integer, ByVal Id_pais As Integer) As Collection
        Return CapaDatos.EvaluacionCD.Listado_Fecha_Evaluaciones(Id_plantilla, Id_pais)
    End Function

    ''' <summary>
    ''' Fecha is a String in fourth position between Integers; under Option Strict Off an Integer
    ''' placed there converts implicitly instead of being rejected.
    ''' </summary>
    Public Shared Function Listado_Informe_Distintas_Instituciones(ByVal Id_Usuario As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer, ByVal Fecha As String, ByVal Id_Tipo_Cooperativa As Integer, ByVal Id_Federacion As Integer) As Collection
        Return CapaDatos.EvaluacionCD.Listado_Informe_Distintas_Instituciones(Id_Usuario, Id_Plantilla, Id_Pais, Fecha, Id_Tipo_Cooperativa, Id_Federacion)
    End Function

    ''' <summary>
    ''' Estado is the third Integer, after template and country.
    ''' </summary>
    Public Shared Function Informe_Dinamico(ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer, ByVal Estado As Integer) As Collection
        Return CapaDatos.Informe_DinamicoCD.Listar(Id_Plantilla, Id_Pais, Estado)
    End Function


    ''' <summary>
    ''' Fecha_Contable leads and Id_Usuario closes the list, the opposite of
    ''' Listado_Informe_Distintas_Instituciones, where the user id leads.
    ''' </summary>
    Public Shared Function Listar_Instituciones_Consolidacion(ByVal Fecha_Contable As String, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer, ByVal Id_Tipo_Cooperativa As Integer, ByVal Id_Federacion As Integer, ByVal Id_Usuario As Integer) As Collection
        Return CapaDatos.InstitucionCD.Listar_Instituciones_Consolidacion(Fecha_Contable, Id_Plantilla, Id_Pais, Id_Tipo_Cooperativa, Id_Federacion, Id_Usuario)
    End Function


#End Region

    ''' <summary>
    ''' The date String leads, and TipoListado is a trailing Integer selector.
    ''' </summary>
    Public Shared Function Listado_Reevaluacion(ByVal Fecha As String, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer, ByVal TipoListado As Integer) As Collection
        Return CapaDatos.EvaluacionCD.Listado_Reevaluacion(Fecha, Id_Plantilla, Id_Pais, TipoListado)
    End Function
   

    ''' <summary>
    ''' MensajeCD backs five wrappers here: Tipo_Mensaje, Mensaje, both Listado_Mensajes_ listings
    ''' and Busca_Mensaje.
    ''' </summary>
    Public Shared Function Tipo_Mensaje() As Collection
        Return CapaDatos.MensajeCD.Listar_Tipo_Mensaje()
    End Function

    Public Shared Function Mensaje(ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.MensajeCD.Listar_Mensaje(Id_Pais)
    End Function


    ''' <summary>
    ''' The users and institutions variants take the same (Id_Pais, Id_Mensaje) pair and differ only
    ''' in the MensajeCD method called.
    ''' </summary>
    Public Shared Function Listado_Mensajes_Usuarios(ByVal Id_Pais As Integer, ByVal Id_Mensaje As Integer) As Collection
        Return CapaDatos.MensajeCD.Listado_Mensajes_Usuarios(Id_Pais, Id_Mensaje)
    End Function

    Public Shared Function Listado_Mensajes_Instituciones(ByVal Id_Pais As Integer, ByVal Id_Mensaje As Integer) As Collection
        Return CapaDatos.MensajeCD.Listado_Mensajes_Instituciones(Id_Pais, Id_Mensaje)
    End Function

    Public Shared Function Listar_Ayuda_Visibles(ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.AyudaCD.Listar_Ayuda_Visibles(Id_Pais)
    End Function


    ''' <summary>
    ''' Reads from Sesion_UsuarioCD with the country id as the only filter.
    ''' </summary>
    Public Shared Function Listado_Usuarios_en_Linea(ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.Sesion_UsuarioCD.Listado_Usuarios_en_Linea(Id_Pais)
    End Function

    ''' <summary>
    ''' Takes only the report id, unlike Informe_Dinamico, which lists by template, country and
    ''' Estado.
    ''' </summary>
    Public Shared Function Detalle_Informe_Dinamico(ByVal Id_Informe_Dinamico As Integer) As Collection
        Return CapaDatos.Detalle_Informe_DinamicoCD.Listar(Id_Informe_Dinamico)
    End Function


    Public Shared Function Cubo(ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.CuboCD.Listar(Id_Plantilla, Id_Pais)
    End Function

    ''' <summary>
    ''' Id_Cubo is a String, while Cubo lists by Integer template and country.
    ''' </summary>
    Public Shared Function Detalle_Cubo(ByVal Id_Cubo As String) As Collection
        Return CapaDatos.Detalle_CuboCD.Listar(Id_Cubo)
    End Function

    ''' <summary>
    ''' Returns a Collection from CuboCD.Generacion_Archivo_Cubo; this function itself writes no
    ''' file.
    ''' </summary>
    Public Shared Function Generacion_Archivo_Cubo(ByVal Id_Evaluacion As Long, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.CuboCD.Generacion_Archivo_Cubo(Id_Evaluacion, Id_Plantilla, Id_Pais)
    End Function

    Public Shared Function Marcadores(ByVal Id_Usuario As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.MarcadorCD.Listar_Marcadores(Id_Usuario, Id_Plantilla, Id_Pais)
    End Function

    ''' <summary>
    ''' Id_usuario is last here but first in Marcadores, although both call MarcadorCD.
    ''' </summary>
    Public Shared Function Marcador(ByVal Id_Marcador As String, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer, ByVal Id_usuario As Integer) As Collection
        Return CapaDatos.MarcadorCD.Listar_Marcador(Id_Marcador, Id_Plantilla, Id_Pais, Id_usuario)
    End Function

    ''' <summary>
    ''' Two Long evaluation ids come first, followed by four Integers.
    ''' </summary>
    Public Shared Function Genera_Marcadores(ByVal Id_Evaluacion1 As Long, ByVal Id_Evaluacion2 As Long, ByVal Id_Institucion As Integer, ByVal Id_Usuario As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.MarcadorCD.Genera_Marcadores(Id_Evaluacion1, Id_Evaluacion2, Id_Institucion, Id_Usuario, Id_Plantilla, Id_Pais)
    End Function

    Public Shared Function Tipo_Usuario() As Collection
        Return CapaDatos.Tipo_UsuarioCD.Listar_Tipo_Usuario()
    End Function

    Public Shared Function Tipo_Plantilla() As Collection
        Return CapaDatos.Tipo_PlantillaCD.Listar_Tipo_Plantilla()
    End Function

    Public Shared Function Listar_Plantillas_Simples(ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.PlantillaCD.Listar_Plantillas_Simples(Id_Pais)
    End Function

    ''' <summary>
    ''' Maps to UsuarioCD.Listado_Usuarios with four Integer filters in the same order.
    ''' </summary>
    Public Shared Function Usuarios(ByVal Id_Pais As Integer, ByVal Id_Tipo_Usuario As Integer, ByVal Id_Tipo_Institucion As Integer, ByVal Estado As Integer) As Collection
        Return CapaDatos.UsuarioCD.Listado_Usuarios(Id_Pais, Id_Tipo_Usuario, Id_Tipo_Institucion, Estado)
    End Function


    Public Shared Function Listar_Sucursal_por_Cooperativa(ByVal Id_Cooperativa As Integer, ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.SucursalCD.Listar_Sucursal_por_Cooperativa(Id_Cooperativa, Id_Pais)
    End Function


    ''' <summary>
    ''' Fecha_Contable is a String, not a Date, and leads the three Integer ids.
    ''' </summary>
    Public Shared Function Busca_Evaluacion_Anterior(ByVal Fecha_Contable As String, ByVal Id_Institucion As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.EvaluacionCD.Busca_Evaluacion_Anterior(Fecha_Contable, Id_Institucion, Id_Plantilla, Id_Pais)
    End Function

    Public Shared Function Listar_Indicador_Modulo(ByVal Id_Evaluacion As Long, ByVal Id_Pais As Integer, ByVal Id_SubTipo As Integer) As Collection
        Return CapaDatos.IndicadorCD.Listar_Indicador_Modulo(Id_Evaluacion, Id_Pais, Id_SubTipo)
    End Function

    Public Shared Function Listar_Formula_Indicador(ByVal Id_Evaluacion As Long, ByVal Id_Indicador As String) As Collection
        Return CapaDatos.IndicadorCD.Listar_Formula_Indicador(Id_Evaluacion, Id_Indicador)
    End Function

    ''' <summary>
    ''' Reads from ExpectativasCD although it sits outside the Expectativas region.
    ''' </summary>
    Public Shared Function Listar_Valor_Indicador(ByVal Id_Evaluacion As Long, ByVal Id_Indicador As String) As Collection
        Return CapaDatos.ExpectativasCD.Listar_Valor_Indicador(Id_Evaluacion, Id_Indicador)
    End Function

#Region "Expectativas"

    ''' <summary>
    ''' Expectativas, MetasMonitoreo and MetasIndicador each take (Id_Usuario, Id_Pais) and differ
    ''' only in their CapaDatos class.
    ''' </summary>
    Public Shared Function Expectativas(ByVal Id_Usuario As Integer, ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.ExpectativasCD.Listar_Expectativas(Id_Usuario, Id_Pais)
    End Function


#End Region

#Region "Metas y Monitoreo"

    Public Shared Function MetasMonitoreo(ByVal Id_Usuario As Integer, ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.MetasMonitoreoCD.Listar_MetasMonitoreo(Id_Usuario, Id_Pais)
    End Function


    Public Shared Function Esquema(ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer, ByVal Id_Tipo_Esquema As Integer) As Collection
        Return CapaDatos.EsquemaCD.Listar_Esquema(Id_Plantilla, Id_Pais, Id_Tipo_Esquema)
    End Function

    ''' <summary>
    ''' Institution, template and country, the same order as Listar_Fechas_Metas_Indicadores on
    ''' MetasIndicadorCD.
    ''' </summary>
    Public Shared Function Listar_Fechas_Metas_Institucion(ByVal Id_Institucion As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.MetasMonitoreoCD.Listar_Fechas_Metas_Institucion(Id_Institucion, Id_Plantilla, Id_Pais)

    End Function
    ''' <summary>
    ''' Fecha is a String placed ahead of the three Integer ids, and it is forwarded to
    ''' Detalle_MetasMonitoreoCD.
    ''' </summary>
    Public Shared Function Listar_Detalle_MetasMonitoreo(ByVal Fecha As String, ByVal Id_Institucion As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.Detalle_MetasMonitoreoCD.Listar_Detalle_MetasMonitoreo(Fecha, Id_Institucion, Id_Plantilla, Id_Pais)
    End Function
#End Region

    Public Shared Function Volatilidad(ByVal Id_plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.VolatilidadCD.Listar_Volatilidad(Id_plantilla, Id_Pais)
    End Function
    Public Shared Function Esquema_MetasIndicador(ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.Esquema_MetasIndicadorCD.Listar_Esquema_MetasIndicador(Id_Plantilla, Id_Pais)
    End Function

#Region "Metas por Indicador"
    Public Shared Function MetasIndicador(ByVal Id_Usuario As Integer, ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.MetasIndicadorCD.Listar_MetasIndicador(Id_Usuario, Id_Pais)
    End Function

#End Region


    Public Shared Function Listar_Fechas_Metas_Indicadores(ByVal Id_Institucion As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.MetasIndicadorCD.Listar_Fechas_Metas_Indicadores(Id_Institucion, Id_Plantilla, Id_Pais)
    End Function

    Public Shared Function Busca_Mensaje(ByVal Id_Usuario As Integer, ByVal Id_Institucion As Integer, ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.MensajeCD.Busca_Mensaje(Id_Usuario, Id_Institucion, Id_Pais)
    End Function


    ''' <summary>
    ''' Uses Informe_CalificacionCD.Listar_Ponderaciones, not Ponderacion_IndicadorCD, which
    ''' Ponderaciones uses.
    ''' </summary>
    Public Shared Function Ponderacion_Calificacion(ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.Informe_CalificacionCD.Listar_Ponderaciones(Id_Plantilla, Id_Pais)
    End Function

    ''' <summary>
    ''' Id_Evaluaciones is one String passed unparsed, so any formatting it needs is up to the
    ''' caller.
    ''' </summary>
    Public Shared Function Listar_Indicadores_Calificacion(ByVal Id_Evaluaciones As String, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.Informe_CalificacionCD.Listado_Indicadores_Calificacion(Id_Evaluaciones, Id_Plantilla, Id_Pais)
    End Function

    Public Shared Function Listar_Indicadores_Fondo(ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.Indicador_FondoCD.Listado_Indicadores_Fondo(Id_Plantilla, Id_Pais)
    End Function

    Public Shared Function Tipo_Cuenta() As Collection
        Return CapaDatos.Tipo_CuentaCD.Listar_Tipo_Cuenta()
    End Function


    ''' <summary>
    ''' Four Long evaluation ids go through by position, so their order is kept exactly as the
    ''' caller gives it.
    ''' </summary>
    Public Shared Function Listar_Cuentas_Expectativas(ByVal Id_Evaluacion1 As Long, ByVal Id_Evaluacion2 As Long, ByVal Id_Evaluacion3 As Long, ByVal Id_Evaluacion4 As Long) As Collection
        Return CapaDatos.ExpectativasCD.Listar_Cuentas_Expectativas(Id_Evaluacion1, Id_Evaluacion2, Id_Evaluacion3, Id_Evaluacion4)
    End Function

    ''' <summary>
    ''' Adds Indicadores as one String after the four Long ids, forwarded without parsing.
    ''' </summary>
    Public Shared Function Listar_Indicadores_Expectativas(ByVal Id_Evaluacion1 As Long, ByVal Id_Evaluacion2 As Long, ByVal Id_Evaluacion3 As Long, ByVal Id_Evaluacion4 As Long, ByVal Indicadores As String) As Collection
        Return CapaDatos.ExpectativasCD.Listar_Indicadores_Expectativas(Id_Evaluacion1, Id_Evaluacion2, Id_Evaluacion3, Id_Evaluacion4, Indicadores)
    End Function

End Class
