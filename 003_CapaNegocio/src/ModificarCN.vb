''' <summary>
''' Forwards edits of existing records to CapaDatos. Each Shared function takes a record's fields
''' and passes them, in the same order, to one data-layer method. It returns that method's Boolean
''' or Collection unchanged. Most calls add the fixed value 2 as the last argument of a Mantenedor_
''' method; Usuario puts it tenth, and Ponderacion_Indicador, both Indicador functions,
''' Detalle_Variable_Globa and Cambio_Password add none. Only Ponderacion_Indicador changes its
''' input before forwarding. The class keeps no state, so calls need no order, and any exception
''' from the data layer reaches the caller.
''' </summary>
Public Class ModificarCN


    ''' <summary>
    ''' Passes all four inputs to Mantenedor_Federacion untouched, followed by the fixed 2. The
    ''' Boolean it returns is whatever the data layer reports, so a False here comes from CapaDatos
    ''' and not from any check in this method.
    ''' </summary>
    Public Shared Function Federacion(ByVal Codigo As Integer, ByVal Descripcion As String, ByVal Id_Pais As Integer, ByVal Bloqueo As Integer) As Boolean
        ' Ejecuta comando en la BD
        Return CapaDatos.FederacionCD.Mantenedor_Federacion(Codigo, Descripcion, Id_Pais, Bloqueo, 2)
    End Function

    ''' <summary>
    ''' Arguments are positional and several neighbours share a type: Id_Tipo_Cooperativa,
    ''' Id_Federacion and Id_pais are all Integer, and Acronimo and Codigo_Auxiliar are both String.
    ''' Swapping two of them still compiles and silently writes the wrong column, so any change must
    ''' keep this order matched to Mantenedor_Cooperativas.
    ''' </summary>
    Public Shared Function Cooperativa(ByVal Id_Institucion As Integer, ByVal Descripcion As String, ByVal Id_Tipo_Cooperativa As Integer, ByVal Id_Federacion As Integer, ByVal Id_pais As Integer, ByVal Permitir_Bloqueo As Integer, ByVal Acronimo As String, ByVal Codigo_Auxiliar As String) As Boolean
        ' Ejecuta comando en la BD
        Return CapaDatos.CooperativaCD.Mantenedor_Cooperativas(Id_Institucion, Descripcion, Id_Tipo_Cooperativa, Id_Federacion, Id_pais, Permitir_Bloqueo, Acronimo, Codigo_Auxiliar, 2)
    End Function

    ''' <summary>
    ''' Forwards the type's key, description and country, with the fixed 2 appended, and returns the
    ''' data layer's Boolean as is.
    ''' </summary>
    Public Shared Function Tipo_Cooperativa(ByVal Id_Tipo_Cooperativa As Integer, ByVal Descripcion As String, ByVal Id_pais As Integer) As Boolean
        ' Ejecuta comando en la BD
        Return CapaDatos.Tipo_CooperativaCD.Mantenedor_Tipo_Cooperativa(Id_Tipo_Cooperativa, Descripcion, Id_pais, 2)
    End Function


    ''' <summary>
    ''' Same shape as Cooperativa, with Id_Federacion placed before Id_Cooperativa. Both are
    ''' Integer, so their order against Mantenedor_Sucursal must be kept by hand; the compiler will
    ''' not catch a swap.
    ''' </summary>
    Public Shared Function Sucursal(ByVal Id_Sucursal As Integer, ByVal Descripcion As String, ByVal Id_Federacion As Integer, ByVal Id_Cooperativa As Integer, ByVal Id_pais As Integer, ByVal Permitir_Bloqueo As Integer, ByVal Acronimo As String, ByVal Codigo_Auxiliar As String) As Boolean
        ' Ejecuta comando en la BD
        Return CapaDatos.SucursalCD.Mantenedor_Sucursal(Id_Sucursal, Descripcion, Id_Federacion, Id_Cooperativa, Id_pais, Permitir_Bloqueo, Acronimo, Codigo_Auxiliar, 2)
    End Function

    ''' <summary>
    ''' Modificado_Usuario and Plantilla_Vigente are passed through as plain Integers. Nothing here
    ''' checks that the user exists or that the flag holds a particular value, so any such rule must
    ''' live in the data layer or the caller.
    ''' </summary>
    Public Shared Function Plantilla(ByVal Id_Plantilla As Integer, ByVal Descripcion As String, ByVal Modificado_Usuario As Integer, ByVal Id_Pais As Integer, ByVal Plantilla_Vigente As Integer, ByVal Id_Tipo_Cuadratura As Integer) As Boolean
        ' Ejecuta comando en la BD
        Return CapaDatos.PlantillaCD.Mantenedor_Plantilla(Id_Plantilla, Descripcion, Modificado_Usuario, Id_Pais, Plantilla_Vigente, Id_Tipo_Cuadratura, 2)
    End Function

    ''' <summary>
    ''' Unlike most keys in this class, Id_Cuenta is a String. The same holds for Variable, VarTemp
    ''' and the period, average and accumulated variants below, so callers pass codes as text rather
    ''' than numbers.
    ''' </summary>
    Public Shared Function Cuenta(ByVal Id_Cuenta As String, ByVal Descripcion As String, ByVal Tipo As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Boolean
        Return CapaDatos.CuentasCD.Mantenedor_Cuentas(Id_Cuenta, Descripcion, Tipo, Id_Plantilla, Id_Pais, 2)
    End Function

    ''' <summary>
    ''' Differs from Cuenta only by the extra Id_Tipo_Cooperativa, which is passed after Id_Pais and
    ''' just before the fixed 2.
    ''' </summary>
    Public Shared Function Variable(ByVal Id_Variable As String, ByVal Descripcion As String, ByVal Tipo As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer, ByVal Id_Tipo_Cooperativa As Integer) As Boolean
        Return CapaDatos.VariableCD.Mantenedor_Variables(Id_Variable, Descripcion, Tipo, Id_Plantilla, Id_Pais, Id_Tipo_Cooperativa, 2)
    End Function

    ''' <summary>
    ''' Forwards the answer's integer key, text, template and country, with 2 appended, and returns
    ''' the data layer's Boolean unchanged.
    ''' </summary>
    Public Shared Function Respuesta(ByVal Id_Respuesta As Integer, ByVal Descripcion As String, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Boolean
        Return CapaDatos.RespuestaCD.Mantenedor_Respuesta(Id_Respuesta, Descripcion, Id_Plantilla, Id_Pais, 2)
    End Function

    ''' <summary>
    ''' Turns six weight strings into integers before saving. An "X" marks an empty slot and becomes
    ''' -1, and every other string must convert to a number. For example
    ''' ("X","25","25","X","50","X") reaches Modificar as (-1,25,25,-1,50,-1). codigo, codigo_ind,
    ''' id_plantilla and id_pais pass through as given, and no mode value is added because Modificar
    ''' is called directly.
    ''' </summary>
    Public Shared Function Ponderacion_Indicador(ByVal ponderacion0 As String, ByVal ponderacion1 As String, ByVal ponderacion2 As String, ByVal ponderacion3 As String, ByVal ponderacion4 As String, ByVal ponderacion5 As String, ByVal codigo As String, ByVal codigo_ind As String, ByVal id_plantilla As Integer, ByVal id_pais As Integer) As Boolean
        ' R0 to R5 hold the six converted weights, one per slot, in the order they are passed to
        ' Modificar.
        Dim R0 As Integer
        Dim R1 As Integer
        Dim R2 As Integer
        Dim R3 As Integer
        Dim R4 As Integer
        Dim R5 As Integer
        ' IIf yields an Object, and the conversion to Integer happens on assignment. "25" gives
        ' 25, "2.5" gives 2 because VB rounds half to even, and a Nothing string compares unequal
        ' to "X" and converts to 0. An empty or non-numeric string throws InvalidCastException
        ' here, before the data layer is called. The same rules apply to the five lines below.
        R0 = IIf(ponderacion0 = "X", -1, ponderacion0)
        R1 = IIf(ponderacion1 = "X", -1, ponderacion1)
        R2 = IIf(ponderacion2 = "X", -1, ponderacion2)
        R3 = IIf(ponderacion3 = "X", -1, ponderacion3)
        R4 = IIf(ponderacion4 = "X", -1, ponderacion4)
        R5 = IIf(ponderacion5 = "X", -1, ponderacion5)
        ' The converted values go out in slot order 0 to 5, followed by the two codes, the
        ' template and the country. The Boolean from Modificar is returned without change.
        Return CapaDatos.Ponderacion_IndicadorCD.Modificar(R0, R1, R2, R3, R4, R5, codigo, codigo_ind, id_plantilla, id_pais)
    End Function


    ''' <summary>
    ''' Saves a derived indicator defined by six ranges, R0 to R5. Each range has a first comparison
    ''' operator and value, a logical operator, and a second comparison operator and value. The six
    ''' R*_Usar flags come after all the ranges, followed by template, country, preceding indicator,
    ''' Orden, Nuevo and the two Rango bounds. Nuevo is passed through instead of a fixed mode, so
    ''' the caller decides how Grabar_Derivado treats the record.
    ''' </summary>
    Public Shared Function Indicador_Derivado( _
    ByVal Id_Indicador As String, _
    ByVal Descripcion As String, _
    ByVal Comentario As String, _
    ByVal R0_Opcomparacion1 As Integer, _
    ByVal R0_Valor1 As Double, _
    ByVal R0_Oplogico1 As Integer, _
    ByVal R0_Opcomparacion2 As Integer, _
    ByVal R0_Valor2 As Double, _
    ByVal R1_OPComparacion1 As Integer, _
    ByVal R1_Valor1 As Double, _
    ByVal R1_Oplogico1 As Integer, _
    ByVal R1_OpComparacion2 As Integer, _
    ByVal R1_Valor2 As Double, _
    ByVal R2_OpComparacion1 As Integer, _
    ByVal R2_Valor1 As Double, _
    ByVal R2_Oplogico1 As Integer, _
    ByVal R2_Opcomparacion2 As Integer, _
    ByVal R2_Valor2 As Double, _
    ByVal R3_OpComparacion1 As Integer, _
    ByVal R3_Valor1 As Double, _
    ByVal R3_Oplogico1 As Integer, _
    ByVal R3_Opcomparacion2 As Integer, _
    ByVal R3_Valor2 As Double, _
    ByVal R4_OpComparacion1 As Integer, _
    ByVal R4_Valor1 As Double, _
    ByVal R4_Oplogico1 As Integer, _
    ByVal R4_Opcomparacion2 As Integer, _
    ByVal R4_Valor2 As Double, _
    ByVal R5_OpComparacion1 As Integer, _
    ByVal R5_Valor1 As Double, _
    ByVal R5_Oplogico1 As Integer, _
    ByVal R5_Opcomparacion2 As Integer, _
    ByVal R5_Valor2 As Double, _
    ByVal R0_Usar As Integer, _
    ByVal R1_Usar As Integer, _
    ByVal R2_Usar As Integer, _
    ByVal R3_Usar As Integer, _
    ByVal R4_Usar As Integer, _
    ByVal R5_Usar As Integer, _
    ByVal Id_Plantilla As Integer, _
    ByVal Id_Pais As Integer, _
    ByVal Id_Indicador_Presedente As String, _
    ByVal Orden As Integer, _
    ByVal Nuevo As Integer, _
    ByVal Rango1 As Double, _
    ByVal Rango2 As Double) As Boolean


        ' Every argument is forwarded in exactly the order declared above. Many neighbours share
        ' Integer or Double types, so adding, removing or reordering a parameter must be mirrored
        ' in Grabar_Derivado, or values shift into the wrong fields without a compile error.
        Return CapaDatos.IndicadorCD.Grabar_Derivado(Id_Indicador, Descripcion, Comentario, _
        R0_Opcomparacion1, _
        R0_Valor1, _
        R0_Oplogico1, _
        R0_Opcomparacion2, _
        R0_Valor2, _
        R1_OPComparacion1, _
        R1_Valor1, _
        R1_Oplogico1, _
        R1_OpComparacion2, _
        R1_Valor2, _
        R2_OpComparacion1, _
        R2_Valor1, _
        R2_Oplogico1, _
        R2_Opcomparacion2, _
        R2_Valor2, _
        R3_OpComparacion1, _
        R3_Valor1, _
        R3_Oplogico1, _
        R3_Opcomparacion2, _
        R3_Valor2, _
        R4_OpComparacion1, _
        R4_Valor1, _
        R4_Oplogico1, _
        R4_Opcomparacion2, _
        R4_Valor2, _
        R5_OpComparacion1, _
        R5_Valor1, _
        R5_Oplogico1, _
        R5_Opcomparacion2, _
        R5_Valor2, _
        R0_Usar, _
        R1_Usar, _
        R2_Usar, _
        R3_Usar, _
        R4_Usar, _
        R5_Usar, _
        Id_Plantilla, _
        Id_Pais, _
        Id_Indicador_Presedente, _
        Orden, _
        Nuevo, _
        Rango1, _
        Rango2)
    End Function

    ''' <summary>
    ''' Saves a base indicator with a formula, a question, EstadoDef and TipoRango, plus six ranges
    ''' R0 to R5. Unlike the derived form, each range begins with its own Usar flag and holds four
    ''' conditions. Each condition has a comparison operator, a text value, a variable code and an
    ''' answer id, and three logical operators join the four conditions. The result of Grabar_Base
    ''' is returned unchanged, and Nuevo is passed through rather than replaced by a fixed value.
    ''' The 127 arguments keep this exact positional order, so any change here must be made in the
    ''' same place in Grabar_Base.
    ''' </summary>
    Public Shared Function Indicador_Base( _
ByVal Id_Indicador As String, _
ByVal Descripcion As String, _
ByVal Comentario As String, _
ByVal Formula As String, _
ByVal Pregunta As String, _
ByVal EstadoDef As Integer, _
ByVal TipoRango As Integer, _
ByVal R0_Usar As Integer, _
ByVal R0_Opcomparacion1 As Integer, _
ByVal R0_Valor1 As String, _
ByVal R0_Variable1 As String, _
ByVal R0_Respuesta1 As Integer, _
ByVal R0_Oplogico1 As Integer, _
ByVal R0_Opcomparacion2 As Integer, _
ByVal R0_Valor2 As String, _
ByVal R0_Variable2 As String, _
ByVal R0_Respuesta2 As Integer, _
ByVal R0_Oplogico2 As Integer, _
ByVal R0_Opcomparacion3 As Integer, _
ByVal R0_Valor3 As String, _
ByVal R0_Variable3 As String, _
ByVal R0_Respuesta3 As Integer, _
ByVal R0_Oplogico3 As Integer, _
ByVal R0_Opcomparacion4 As Integer, _
ByVal R0_Valor4 As String, _
ByVal R0_Variable4 As String, _
ByVal R0_Respuesta4 As Integer, _
ByVal R1_Usar As Integer, _
ByVal R1_Opcomparacion1 As Integer, _
        ByVal R1_Valor1 As String, _
        ByVal R1_Variable1 As String, _
        ByVal R1_Respuesta1 As Integer, _
        ByVal R1_Oplogico1 As Integer, _
        ByVal R1_Opcomparacion2 As Integer, _
         ByVal R1_Valor2 As String, _
        ByVal R1_Variable2 As String, _
        ByVal R1_Respuesta2 As Integer, _
        ByVal R1_Oplogico2 As Integer, _
        ByVal R1_Opcomparacion3 As Integer, _
        ByVal R1_Valor3 As String, _
        ByVal R1_Variable3 As String, _
        ByVal R1_Respuesta3 As Integer, _
        ByVal R1_Oplogico3 As Integer, _
        ByVal R1_Opcomparacion4 As Integer, _
        ByVal R1_Valor4 As String, _
        ByVal R1_Variable4 As String, _
        ByVal R1_Respuesta4 As Integer, _
ByVal R2_Usar As Integer, _
        ByVal R2_Opcomparacion1 As Integer, _
        ByVal R2_Valor1 As String, _
         ByVal R2_Variable1 As String, _
        ByVal R2_Respuesta1 As Integer, _
        ByVal R2_Oplogico1 As Integer, _
        ByVal R2_Opcomparacion2 As Integer, _
        ByVal R2_Valor2 As String, _
         ByVal R2_Variable2 As String, _
        ByVal R2_Respuesta2 As Integer, _
        ByVal R2_Oplogico2 As Integer, _
       ByVal R2_Opcomparacion3 As Integer, _
        ByVal R2_Valor3 As String, _
         ByVal R2_Variable3 As String, _
        ByVal R2_Respuesta3 As Integer, _
        ByVal R2_Oplogico3 As Integer, _
           ByVal R2_Opcomparacion4 As Integer, _
        ByVal R2_Valor4 As String, _
         ByVal R2_Variable4 As String, _
        ByVal R2_Respuesta4 As Integer, _
ByVal R3_Usar As Integer, _
        ByVal R3_Opcomparacion1 As Integer, _
        ByVal R3_Valor1 As String, _
         ByVal R3_Variable1 As String, _
        ByVal R3_Respuesta1 As Integer, _
        ByVal R3_Oplogico1 As Integer, _
        ByVal R3_Opcomparacion2 As Integer, _
        ByVal R3_Valor2 As String, _
         ByVal R3_Variable2 As String, _
        ByVal R3_Respuesta2 As Integer, _
        ByVal R3_Oplogico2 As Integer, _
       ByVal R3_Opcomparacion3 As Integer, _
        ByVal R3_Valor3 As String, _
         ByVal R3_Variable3 As String, _
        ByVal R3_Respuesta3 As Integer, _
        ByVal R3_Oplogico3 As Integer, _
           ByVal R3_Opcomparacion4 As Integer, _
        ByVal R3_Valor4 As String, _
         ByVal R3_Variable4 As String, _
        ByVal R3_Respuesta4 As Integer, _
ByVal R4_Usar As Integer, _
        ByVal R4_Opcomparacion1 As Integer, _
        ByVal R4_Valor1 As String, _
         ByVal R4_Variable1 As String, _
        ByVal R4_Respuesta1 As Integer, _
        ByVal R4_Oplogico1 As Integer, _
        ByVal R4_Opcomparacion2 As Integer, _
        ByVal R4_Valor2 As String, _
         ByVal R4_Variable2 As String, _
        ByVal R4_Respuesta2 As Integer, _
        ByVal R4_Oplogico2 As Integer, _
       ByVal R4_Opcomparacion3 As Integer, _
        ByVal R4_Valor3 As String, _
         ByVal R4_Variable3 As String, _
        ByVal R4_Respuesta3 As Integer, _
        ByVal R4_Oplogico3 As Integer, _
           ByVal R4_Opcomparacion4 As Integer, _
        ByVal R4_Valor4 As String, _
         ByVal R4_Variable4 As String, _
        ByVal R4_Respuesta4 As Integer, _
ByVal R5_Usar As Integer, _
        ByVal R5_Opcomparacion1 As Integer, _
 ByVal R5_Valor1 As String, _
         ByVal R5_Variable1 As String, _
 ByVal R5_Respuesta1 As Integer, _
 ByVal R5_Oplogico1 As Integer, _
 ByVal R5_Opcomparacion2 As Integer, _
 ByVal R5_Valor2 As String, _
         ByVal R5_Variable2 As String, _
 ByVal R5_Respuesta2 As Integer, _
 ByVal R5_Oplogico2 As Integer, _
 ByVal R5_Opcomparacion3 As Integer, _
 ByVal R5_Valor3 As String, _
         ByVal R5_Variable3 As String, _
 ByVal R5_Respuesta3 As Integer, _
 ByVal R5_Oplogico3 As Integer, _
 ByVal R5_Opcomparacion4 As Integer, _
 ByVal R5_Valor4 As String, _
         ByVal R5_Variable4 As String, _
 ByVal R5_Respuesta4 As Integer, _
  ByVal Id_Plantilla As Integer, _
    ByVal Id_Pais As Integer, _
     ByVal Id_Indicador_Precedente As String, _
     ByVal Orden As Integer, _
    ByVal Nuevo As Integer, _
    ByVal Rango1 As Double, _
    ByVal Rango2 As Double) As Boolean

        ' Ejecuta comando en la BD
        Return CapaDatos.IndicadorCD.Grabar_Base(Id_Indicador, _
        Descripcion, Comentario, Formula, Pregunta, EstadoDef, TipoRango, _
        R0_Usar, R0_Opcomparacion1, R0_Valor1, R0_Variable1, R0_Respuesta1, R0_Oplogico1, R0_Opcomparacion2, R0_Valor2, R0_Variable2, R0_Respuesta2, R0_Oplogico2, R0_Opcomparacion3, R0_Valor3, R0_Variable3, R0_Respuesta3, R0_Oplogico3, R0_Opcomparacion4, R0_Valor4, R0_Variable4, R0_Respuesta4, _
        R1_Usar, R1_Opcomparacion1, R1_Valor1, R1_Variable1, R1_Respuesta1, R1_Oplogico1, R1_Opcomparacion2, R1_Valor2, R1_Variable2, R1_Respuesta2, R1_Oplogico2, R1_Opcomparacion3, R1_Valor3, R1_Variable3, R1_Respuesta3, R1_Oplogico3, R1_Opcomparacion4, R1_Valor4, R1_Variable4, R1_Respuesta4, _
        R2_Usar, R2_Opcomparacion1, R2_Valor1, R2_Variable1, R2_Respuesta1, R2_Oplogico1, R2_Opcomparacion2, R2_Valor2, R2_Variable2, R2_Respuesta2, R2_Oplogico2, R2_Opcomparacion3, R2_Valor3, R2_Variable3, R2_Respuesta3, R2_Oplogico3, R2_Opcomparacion4, R2_Valor4, R2_Variable4, R2_Respuesta4, _
        R3_Usar, R3_Opcomparacion1, R3_Valor1, R3_Variable1, R3_Respuesta1, R3_Oplogico1, R3_Opcomparacion2, R3_Valor2, R3_Variable2, R3_Respuesta2, R3_Oplogico2, R3_Opcomparacion3, R3_Valor3, R3_Variable3, R3_Respuesta3, R3_Oplogico3, R3_Opcomparacion4, R3_Valor4, R3_Variable4, R3_Respuesta4, _
        R4_Usar, R4_Opcomparacion1, R4_Valor1, R4_Variable1, R4_Respuesta1, R4_Oplogico1, R4_Opcomparacion2, R4_Valor2, R4_Variable2, R4_Respuesta2, R4_Oplogico2, R4_Opcomparacion3, R4_Valor3, R4_Variable3, R4_Respuesta3, R4_Oplogico3, R4_Opcomparacion4, R4_Valor4, R4_Variable4, R4_Respuesta4, _
        R5_Usar, R5_Opcomparacion1, R5_Valor1, R5_Variable1, R5_Respuesta1, R5_Oplogico1, R5_Opcomparacion2, R5_Valor2, R5_Variable2, R5_Respuesta2, R5_Oplogico2, R5_Opcomparacion3, R5_Valor3, R5_Variable3, R5_Respuesta3, R5_Oplogico3, R5_Opcomparacion4, R5_Valor4, R5_Variable4, R5_Respuesta4, _
        Id_Plantilla, Id_Pais, Id_Indicador_Precedente, Orden, Nuevo, Rango1, Rango2)

    End Function

    ''' <summary>
    ''' Forwards the temporary variable's code, description and formula text with template, country
    ''' and the fixed 2. The formula is not parsed or checked in this layer.
    ''' </summary>
    Public Shared Function VarTemp(ByVal Id_Cuenta As String, ByVal Descripcion As String, ByVal Formula As String, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Boolean
        Return CapaDatos.VarTempCD.Mantenedor_VarTemp(Id_Cuenta, Descripcion, Formula, Id_Plantilla, Id_Pais, 2)
    End Function

    ''' <summary>
    ''' Id_Origen names the source code as text, while Periodo and Mes are Integers forwarded as
    ''' given. No range check on the month happens here.
    ''' </summary>
    Public Shared Function VarPeriodo_Anterior(ByVal Id_VarPeriodo_Anterior As String, ByVal Descripcion As String, ByVal Id_Origen As String, ByVal Periodo As Integer, ByVal Mes As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Boolean
        Return CapaDatos.VarPeriodo_AnteriorCD.Mantenedor_Variable_Periodo_Anterior(Id_VarPeriodo_Anterior, Descripcion, Id_Origen, Periodo, Mes, Id_Plantilla, Id_Pais, 2)
    End Function

    ''' <summary>
    ''' Same parameter layout as the two functions that follow; only the data-layer method differs.
    ''' Incluir_Evaluacion sits between Periodo and Mes, and all three are Integer, so their order
    ''' must match Mantenedor_VarPromedio_Cuenta exactly.
    ''' </summary>
    Public Shared Function VarPromedio_Cuenta(ByVal Id_VarPromedio_Cuenta As String, ByVal Descripcion As String, ByVal Id_Origen As String, ByVal Periodo As Integer, ByVal Incluir_Evaluacion As Integer, ByVal Mes As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Boolean
        Return CapaDatos.VarPromedio_CuentaCD.Mantenedor_VarPromedio_Cuenta(Id_VarPromedio_Cuenta, Descripcion, Id_Origen, Periodo, Incluir_Evaluacion, Mes, Id_Plantilla, Id_Pais, 2)
    End Function


    ''' <summary>
    ''' Identical shape to VarPromedio_Cuenta, routed to Mantenedor_VarPromedio_Variable with the
    ''' fixed 2 last.
    ''' </summary>
    Public Shared Function VarPromedio_Variable(ByVal Id_VarPromedio_Variable As String, ByVal Descripcion As String, ByVal Id_Origen As String, ByVal Periodo As Integer, ByVal Incluir_Evaluacion As Integer, ByVal Mes As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Boolean
        Return CapaDatos.VarPromedio_VariableCD.Mantenedor_VarPromedio_Variable(Id_VarPromedio_Variable, Descripcion, Id_Origen, Periodo, Incluir_Evaluacion, Mes, Id_Plantilla, Id_Pais, 2)
    End Function

    ''' <summary>
    ''' Identical shape to VarPromedio_Cuenta, routed to Mantenedor_VarPromedio_VarTemp with the
    ''' fixed 2 last.
    ''' </summary>
    Public Shared Function VarPromedio_VarTemp(ByVal Id_VarPromedio_VarTemp As String, ByVal Descripcion As String, ByVal Id_Origen As String, ByVal Periodo As Integer, ByVal Incluir_Evaluacion As Integer, ByVal Mes As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Boolean
        Return CapaDatos.VarPromedio_VarTempCD.Mantenedor_VarPromedio_VarTemp(Id_VarPromedio_VarTemp, Descripcion, Id_Origen, Periodo, Incluir_Evaluacion, Mes, Id_Plantilla, Id_Pais, 2)
    End Function


    ''' <summary>
    ''' Mirrors VarPromedio_Cuenta argument for argument, including the Periodo, Incluir_Evaluacion
    ''' and Mes order, but targets the accumulated-value store.
    ''' </summary>
    Public Shared Function VarAcumulado_Cuenta(ByVal Id_VarAcumulado_Cuenta As String, ByVal Descripcion As String, ByVal Id_Origen As String, ByVal Periodo As Integer, ByVal Incluir_Evaluacion As Integer, ByVal Mes As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Boolean
        Return CapaDatos.VarAcumulado_CuentaCD.Mantenedor_VarAcumulado_Cuenta(Id_VarAcumulado_Cuenta, Descripcion, Id_Origen, Periodo, Incluir_Evaluacion, Mes, Id_Plantilla, Id_Pais, 2)
    End Function

    ''' <summary>
    ''' Same layout as VarAcumulado_Cuenta, routed to Mantenedor_VarAcumulado_Variable.
    ''' </summary>
    Public Shared Function VarAcumulado_Variable(ByVal Id_VarAcumulado_Variable As String, ByVal Descripcion As String, ByVal Id_Origen As String, ByVal Periodo As Integer, ByVal Incluir_Evaluacion As Integer, ByVal Mes As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Boolean
        Return CapaDatos.VarAcumulado_VariableCD.Mantenedor_VarAcumulado_Variable(Id_VarAcumulado_Variable, Descripcion, Id_Origen, Periodo, Incluir_Evaluacion, Mes, Id_Plantilla, Id_Pais, 2)
    End Function

    ''' <summary>
    ''' Same layout as VarAcumulado_Cuenta, routed to Mantenedor_VarAcumulado_VarTemp.
    ''' </summary>
    Public Shared Function VarAcumulado_VarTemp(ByVal Id_VarAcumulado_VarTemp As String, ByVal Descripcion As String, ByVal Id_Origen As String, ByVal Periodo As Integer, ByVal Incluir_Evaluacion As Integer, ByVal Mes As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Boolean
        Return CapaDatos.VarAcumulado_VarTempCD.Mantenedor_VarAcumulado_VarTemp(Id_VarAcumulado_VarTemp, Descripcion, Id_Origen, Periodo, Incluir_Evaluacion, Mes, Id_Plantilla, Id_Pais, 2)
    End Function


    ''' <summary>
    ''' One of the few calls here that adds no trailing 2. Fecha_Contable is forwarded as a String,
    ''' so its format is whatever the caller supplies, and Valor is a Double passed as is.
    ''' </summary>
    Public Shared Function Detalle_Variable_Globa(ByVal Id_Variable_Global As String, ByVal Fecha_Contable As String, ByVal Valor As Double, ByVal Id_plantilla As Integer, ByVal Id_Pais As Integer) As Boolean
        Return CapaDatos.Detalle_Variable_GlobalCD.Mantenedor_Detalle_Variable_Global(Id_Variable_Global, Fecha_Contable, Valor, Id_plantilla, Id_Pais)
    End Function

    ''' <summary>
    ''' Forwards the global variable's header fields with the fixed 2. Its dated values are edited
    ''' separately through Detalle_Variable_Globa.
    ''' </summary>
    Public Shared Function Variable_Global(ByVal Id_Variable_Global As String, ByVal Descripcion As String, ByVal Id_plantilla As Integer, ByVal Id_Pais As Integer) As Boolean
        Return CapaDatos.Variable_GlobalCD.Mantenedor_Variable_Global(Id_Variable_Global, Descripcion, Id_plantilla, Id_Pais, 2)
    End Function

    ''' <summary>
    ''' Seleccionador is a String passed just before the fixed 2. Estado and Id_Tipo_Mensaje are
    ''' Integers forwarded without checks.
    ''' </summary>
    Public Shared Function Mensaje(ByVal Id_Mensaje As Integer, ByVal Descripcion As String, ByVal Texto As String, ByVal Id_Tipo_Mensaje As Integer, ByVal Estado As Integer, ByVal Id_Pais As Integer, ByVal Seleccionador As String) As Boolean
        Return CapaDatos.MensajeCD.Mantenedor_Mensaje(Id_Mensaje, Descripcion, Texto, Id_Tipo_Mensaje, Estado, Id_Pais, Seleccionador, 2)
    End Function

    ''' <summary>
    ''' The new password is forwarded exactly as received, with no fixed mode value added. This
    ''' layer applies no transformation or length rule to it.
    ''' </summary>
    Public Shared Function Cambio_Password(ByVal Id_Usuario As Integer, ByVal Id_Pais As Integer, ByVal Password As String) As Boolean
        Return CapaDatos.UsuarioCD.Cambio_Password(Id_Usuario, Id_Pais, Password)
    End Function

    ''' <summary>
    ''' Updates a dynamic report's header; its lines are edited one at a time through
    ''' Detalle_Informe_Dinamico.
    ''' </summary>
    Public Shared Function Informe_Dinamico(ByVal Id_Informe_Dinamico As Integer, ByVal Descripcion As String, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer, ByVal Estado As Integer) As Boolean
        Return CapaDatos.Informe_DinamicoCD.Mantenedor_Informe_Dinamico(Id_Informe_Dinamico, Descripcion, Id_Plantilla, Id_Pais, Estado, 2)
    End Function

    ''' <summary>
    ''' Id_Informe_Dinamico ties the line to its report header. Grupo and Orden are Integers passed
    ''' as given, so this layer does not renumber or deduplicate them.
    ''' </summary>
    Public Shared Function Detalle_Informe_Dinamico(ByVal Id_Detalle_Informe_Dinamico As Integer, ByVal Id_Informe_Dinamico As Integer, ByVal Texto As String, ByVal Grupo As Integer, ByVal Codigo As String, ByVal Orden As Integer) As Boolean
        Return CapaDatos.Detalle_Informe_DinamicoCD.Mantenedor_Detalle_Informe_Dinamico(Id_Detalle_Informe_Dinamico, Id_Informe_Dinamico, Texto, Grupo, Codigo, Orden, 2)
    End Function

    ''' <summary>
    ''' Forwards a cube detail line with its parent Id_Cubo, origin code and acronym, plus the fixed
    ''' 2.
    ''' </summary>
    Public Shared Function Detalle_Cubo(ByVal Id_Detalle_Cubo As Integer, ByVal Id_Cubo As Integer, ByVal Id_Codigo_Origen As String, ByVal Acronimo As String) As Boolean
        Return CapaDatos.Detalle_CuboCD.Mantenedor_Detalle_Cubo(Id_Detalle_Cubo, Id_Cubo, Id_Codigo_Origen, Acronimo, 2)
    End Function

    ''' <summary>
    ''' Returns a Collection instead of a Boolean. Whatever Mantenedor_Cubo places in it reaches the
    ''' caller unchanged, so callers must read it the way CuboCD builds it.
    ''' </summary>
    Public Shared Function Cubo(ByVal Id_Cubo As Integer, ByVal Cabecera As String, ByVal Separador As String, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.CuboCD.Mantenedor_Cubo(Id_Cubo, Cabecera, Separador, Id_Plantilla, Id_Pais, 2)
    End Function

    ''' <summary>
    ''' Three free-text messages and the marker's code are forwarded in order, Msg1 to Msg3.
    ''' Id_Usuario is passed along with the rest, and the Boolean result comes straight from the
    ''' data layer.
    ''' </summary>
    Public Shared Function Marcador(ByVal Id_Marcador As String, ByVal Descripcion As String, ByVal Msg1 As String, ByVal Msg2 As String, ByVal Msg3 As String, ByVal Id_Codigo As String, ByVal Id_Tipo_Marcador As Integer, ByVal Id_Usuario As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Boolean
        Return CapaDatos.MarcadorCD.Mantenedor_Marcador(Id_Marcador, Descripcion, Msg1, Msg2, Msg3, Id_Codigo, Id_Tipo_Marcador, Id_Usuario, Id_Plantilla, Id_Pais, 2)
    End Function

    ''' <summary>
    ''' Returns the Collection from Mantenedor_Usuario unchanged. Id_Usuario is a Long here, while
    ''' other methods in this class use Integer.
    ''' </summary>
    Public Shared Function Usuario(ByVal Id_Usuario As Long, ByVal Login As String, ByVal Passwd As String, ByVal Id_Tipo_Usuario As Integer, ByVal Id_Institucion As Integer, ByVal Id_Pais As Integer, ByVal Nombre As String, ByVal Telefono As String, ByVal Email As String, ByVal Id_Tipo_Plantilla As Integer, ByVal Id_Plantilla As Integer, ByVal Estado As Integer, ByVal VistoBueno As Integer, ByVal Restriccion As Integer, ByVal CambioPassword As Integer, ByVal Bloqueo As Integer, ByVal Id_Plantilla_Multiple As String, ByVal Desbloquear As Integer, ByVal QuitarVistoBueno As Integer, ByVal EliminarEvaluacion As Integer, ByVal ModificarEvaluacion As Integer, ByVal CrearEvaluacion As Integer, ByVal Consolidacion As Integer, ByVal Marcador As Integer, ByVal IngresoMetasEstadosFinancieros As Integer, ByVal IngresoMetasIndicadores As Integer, ByVal VisualizarAdministracion As Integer, ByVal ExpectativasFinancieras As Integer) As Collection
        ' The fixed 2 is the tenth argument, between Email and Id_Tipo_Plantilla, not the last.
        ' The permission flags after it are consecutive Integers whose order must match
        ' Mantenedor_Usuario exactly, because a swap compiles silently.
        Return CapaDatos.UsuarioCD.Mantenedor_Usuario(Id_Usuario, Login, Passwd, Id_Tipo_Usuario, Id_Institucion, Id_Pais, Nombre, Telefono, Email, 2, Id_Tipo_Plantilla, Id_Plantilla, Estado, VistoBueno, Restriccion, CambioPassword, Bloqueo, Id_Plantilla_Multiple, Desbloquear, QuitarVistoBueno, EliminarEvaluacion, ModificarEvaluacion, CrearEvaluacion, Consolidacion, Marcador, IngresoMetasEstadosFinancieros, IngresoMetasIndicadores, VisualizarAdministracion, ExpectativasFinancieras)
    End Function


    ''' <summary>
    ''' Returns the data layer's Collection unchanged. Fecha_Creacion is a String and Año an
    ''' Integer, both forwarded without validation.
    ''' </summary>
    Public Shared Function MetasMonitoreo(ByVal Id_MetasMonitoreo As Integer, ByVal Fecha_Creacion As String, ByVal Año As Integer, ByVal Id_Usuario As Integer, ByVal Id_Institucion As Integer, ByVal Id_Tipo_Metas As Integer, ByVal Estado As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.MetasMonitoreoCD.Mantenedor_MetasMonitoreo(Id_MetasMonitoreo, Fecha_Creacion, Año, Id_Usuario, Id_Institucion, Id_Tipo_Metas, Estado, Id_Plantilla, Id_Pais, 2)
    End Function

    ''' <summary>
    ''' Twelve monthly Doubles from Enero to Diciembre follow the account code in calendar order,
    ''' then the fixed 2. Reordering the months would store each value under the wrong month without
    ''' any error.
    ''' </summary>
    Public Shared Function Detalle_MetasMonitoreo(ByVal Id_MetasMonitoreo As Integer, ByVal Id_Cuenta As String, ByVal Enero As Double, ByVal Febrero As Double, ByVal Marzo As Double, ByVal Abril As Double, ByVal Mayo As Double, ByVal Junio As Double, ByVal Julio As Double, ByVal Agosto As Double, ByVal Septiembre As Double, ByVal Octubre As Double, ByVal Noviembre As Double, ByVal Diciembre As Double) As Boolean
        Return CapaDatos.Detalle_MetasMonitoreoCD.Mantenedor_Detalle_MetasMonitoreo(Id_MetasMonitoreo, Id_Cuenta, Enero, Febrero, Marzo, Abril, Mayo, Junio, Julio, Agosto, Septiembre, Octubre, Noviembre, Diciembre, 2)
    End Function

    ''' <summary>
    ''' Same twelve-month layout as Detalle_MetasMonitoreo, keyed by an indicator code instead of an
    ''' account code.
    ''' </summary>
    Public Shared Function Detalle_MetasIndicador(ByVal Id_MetasIndicador As Integer, ByVal Id_Indicador As String, ByVal Enero As Double, ByVal Febrero As Double, ByVal Marzo As Double, ByVal Abril As Double, ByVal Mayo As Double, ByVal Junio As Double, ByVal Julio As Double, ByVal Agosto As Double, ByVal Septiembre As Double, ByVal Octubre As Double, ByVal Noviembre As Double, ByVal Diciembre As Double) As Boolean
        Return CapaDatos.Detalle_MetasIndicadorCD.Mantenedor_Detalle_MetasIndicador(Id_MetasIndicador, Id_Indicador, Enero, Febrero, Marzo, Abril, Mayo, Junio, Julio, Agosto, Septiembre, Octubre, Noviembre, Diciembre, 2)
    End Function

    ''' <summary>
    ''' Suma and Orden are Integers forwarded before template, country and the fixed 2. Nothing here
    ''' enforces unique or consecutive order values.
    ''' </summary>
    Public Shared Function Esquema(ByVal Id_Esquema As Integer, ByVal Descripcion As String, ByVal Id_Codigo As String, ByVal Id_Tipo_Esquema As Integer, ByVal Suma As Integer, ByVal Orden As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Boolean
        Return CapaDatos.EsquemaCD.Mantenedor_Esquema(Id_Esquema, Descripcion, Id_Codigo, Id_Tipo_Esquema, Suma, Orden, Id_Plantilla, Id_Pais, 2)
    End Function

End Class
