' Maintenance procedures (002_CapaDatos/sql/04_mantenedores.sql) through the program's own
' CapaNegocio and CapaDatos classes, against MariaDB behind the SQL Server stand-in. All rows go
' to country 77 (and templates 77x), apart from the rest of the data.
Public Class MantenedoresTests
    Const P As Integer = 77

    Public Sub New()
        CapaDatos.Conexion.Datos_Conexion("alerta", "alerta", "127.0.0.1,1433", "AlertaTemprana", 1)
    End Sub

    Private Shared Function Filas(Of T)(ByVal Lista As Collection, ByVal Fila As Func(Of T, String)) As List(Of String)
        Return Lista.Cast(Of T)().Select(Fila).ToList()
    End Function

    ' Inserts, edits and deletes one row, reading the listing back after each step.
    Private Shared Sub Ciclo(Of T)(ByVal Listar As Func(Of Collection), ByVal Fila As Func(Of T, String),
                                   ByVal Antes As String, ByVal Despues As String,
                                   ByVal Agregar As Action, ByVal Modificar As Action, ByVal Eliminar As Action)
        Agregar()
        Assert.Contains(Antes, Filas(Listar(), Fila))
        Modificar()
        Dim Ahora = Filas(Listar(), Fila)
        Assert.Contains(Despues, Ahora)
        Assert.DoesNotContain(Antes, Ahora)
        Eliminar()
        Assert.DoesNotContain(Despues, Filas(Listar(), Fila))
    End Sub

    Private Shared Function Federacion(ByVal Nombre As String) As Integer
        AgregarCN.Federacion(0, Nombre, P, 0)
        Return ListarCN.Federacion(P).Cast(Of InstitucionOBD)().Single(Function(x) x.Descripcion = Nombre).Id_Institucion
    End Function

    <Fact>
    Public Sub Federaciones_cooperativas_y_sucursales()
        Ciclo(Of InstitucionOBD)(Function() ListarCN.Federacion(P), Function(x) x.Descripcion & "/" & x.Permitir_Bloqueo,
            "Fed M/1", "Fed M2/0",
            Sub() AgregarCN.Federacion(0, "Fed M", P, 1),
            Sub() ModificarCN.Federacion(Federacion_Id("Fed M"), "Fed M2", P, 0),
            Sub() EliminarCN.Federacion(Federacion_Id("Fed M2"), "", P, 0))

        Dim Fed = Federacion("Fed C")
        Dim Coop As Integer
        Ciclo(Of InstitucionOBD)(Function() ListarCN.Cooperativas(P, Fed, 0, 0, 1),
            Function(x) x.Descripcion & "/" & x.Descripcion_Federacion & "/" & x.Acronimo & "/" & x.Codigo_Auxiliar,
            "Coop M/Fed C/CM/X1", "Coop M2/Fed C/CM2/X2",
            Sub() CapaDatos.CooperativaCD.Mantenedor_Cooperativas(0, "Coop M", 0, Fed, P, 1, "CM", "X1", 1),
            Sub()
                Coop = ListarCN.Cooperativas(P, Fed, 0, 0, 1).Cast(Of InstitucionOBD)().Single().Id_Institucion
                ModificarCN.Cooperativa(Coop, "Coop M2", 0, Fed, P, 0, "CM2", "X2")
            End Sub,
            Sub() EliminarCN.Cooperativa(Coop, "", 0, 0, P, 0, "", ""))

        Dim Suc As Integer
        Ciclo(Of InstitucionOBD)(Function() ListarCN.Sucursales(P, Fed, 0, 0, 1),
            Function(x) x.Descripcion_Sucursal & "/" & x.Id_Cooperativa & "/" & x.Acronimo,
            "Suc M/" & Coop & "/SM", "Suc M2/" & Coop & "/SM2",
            Sub() CapaDatos.SucursalCD.Mantenedor_Sucursal(0, "Suc M", Fed, Coop, P, 0, "SM", "", 1),
            Sub()
                Suc = ListarCN.Sucursales(P, Fed, 0, 0, 1).Cast(Of InstitucionOBD)().Single().Id_Institucion
                ModificarCN.Sucursal(Suc, "Suc M2", Fed, Coop, P, 0, "SM2", "")
            End Sub,
            Sub() EliminarCN.Sucursal(Suc, "", 0, 0, P, 0, "", ""))
        EliminarCN.Federacion(Fed, "", P, 0)
    End Sub

    Private Shared Function Federacion_Id(ByVal Nombre As String) As Integer
        Return ListarCN.Federacion(P).Cast(Of InstitucionOBD)().Single(Function(x) x.Descripcion = Nombre).Id_Institucion
    End Function

    ' UI/AdmTipoCooperativa.vb counts the institutions of a type before deleting it; the procedure
    ' itself keeps a type that an institution still uses.
    <Fact>
    Public Sub Tipo_de_cooperativa_en_uso_no_se_borra()
        AgregarCN.Tipo_Cooperativa(0, "Tipo M", P)
        Dim Tipo = ListarCN.Tipo_Cooperativas(P).Cast(Of Tipo_CooperativaOBD)().Single(Function(x) x.Descripcion = "Tipo M").Id_Tipo_Cooperativa
        ModificarCN.Tipo_Cooperativa(Tipo, "Tipo M2", P)
        CapaDatos.CooperativaCD.Mantenedor_Cooperativas(0, "Coop Tipo", Tipo, 0, P, 0, "", "", 1)
        Dim Coop = ListarCN.Cooperativas(P, 0, Tipo, 0, 1).Cast(Of InstitucionOBD)().Single()
        Assert.Equal("Tipo M2", Coop.Descripcion_TipoCooperativas)
        Assert.Equal(1, CType(ValidarCN.Numero_Evaluaciones_por_Tipo_Cooperativa(Tipo, P)(1), Tipo_CooperativaOBD).Contador)

        EliminarCN.Tipo_Cooperativa(Tipo, "", P)
        Assert.Contains("Tipo M2", Filas(Of Tipo_CooperativaOBD)(ListarCN.Tipo_Cooperativas(P), Function(x) x.Descripcion))

        EliminarCN.Cooperativa(Coop.Id_Institucion, "", 0, 0, P, 0, "", "")
        EliminarCN.Tipo_Cooperativa(Tipo, "", P)
        Assert.DoesNotContain("Tipo M2", Filas(Of Tipo_CooperativaOBD)(ListarCN.Tipo_Cooperativas(P), Function(x) x.Descripcion))
    End Sub

    <Fact>
    Public Sub Plantillas()
        Dim Id As Integer
        Ciclo(Of PlantillaOBD)(Function() ListarCN.Plantilla(P), Function(x) x.Descripcion & "/" & x.Plantilla_Vigente & "/" & x.Id_Tipo_Cuadratura,
            "Plant M/0/2", "Plant M2/1/1",
            Sub() CapaDatos.PlantillaCD.Mantenedor_Plantilla(0, "Plant M", 1, P, 0, 2, 1),
            Sub()
                Id = ListarCN.Plantilla(P).Cast(Of PlantillaOBD)().Single(Function(x) x.Descripcion = "Plant M").Id_Plantilla
                ModificarCN.Plantilla(Id, "Plant M2", 1, P, 1, 1)
            End Sub,
            Sub() EliminarCN.Plantilla(Id, "", 1, P, 0, 0))
    End Sub

    ' The code tables of a template: the user types the key.
    <Fact>
    Public Sub Cuentas_respuestas_variables_y_parametros()
        Const T As Integer = 771
        Ciclo(Of CuentaOBD)(Function() ListarCN.Cuentas(T, P), Function(x) x.Id_Cuenta & "/" & x.Descripcion & "/" & x.Tipo,
            "A101/Caja/1", "A101/Caja 2/2",
            Sub() AgregarCN.Cuenta("A101", "Caja", 1, T, P), Sub() ModificarCN.Cuenta("A101", "Caja 2", 2, T, P),
            Sub() EliminarCN.Cuenta("A101", "", 0, T, P))
        Ciclo(Of RespuestaOBD)(Function() ListarCN.Respuestas(T, P), Function(x) x.Id_Respuesta & "/" & x.Descripcion,
            "7/Si", "7/No",
            Sub() AgregarCN.Respuesta(7, "Si", T, P), Sub() ModificarCN.Respuesta(7, "No", T, P),
            Sub() EliminarCN.Respuesta(7, "", T, P))
        Ciclo(Of VariableOBD)(Function() ListarCN.Variables(T, P), Function(x) x.Id_Variable & "/" & x.Descripcion & "/" & x.Id_Tipo_Variable & "/" & x.Id_Tipo_Cooperativa,
            "V1/Socios/1/0", "V1/Socios 2/2/3",
            Sub() CapaDatos.VariableCD.Mantenedor_Variables("V1", "Socios", 1, T, P, 0, 1),
            Sub() ModificarCN.Variable("V1", "Socios 2", 2, T, P, 3), Sub() EliminarCN.Variable("V1", "", 0, T, P, 0))
        Ciclo(Of VarTempOBD)(Function() ListarCN.VarTemp(T, P), Function(x) x.Id_VarTemp & "/" & x.Descripcion & "/" & x.Formula,
            "VT1/Temp/A101+1", "VT1/Temp 2/A101*2",
            Sub() CapaDatos.VarTempCD.Mantenedor_VarTemp("VT1", "Temp", "A101+1", T, P, 1),
            Sub() ModificarCN.VarTemp("VT1", "Temp 2", "A101*2", T, P), Sub() EliminarCN.VarTemp("VT1", "", "", T, P))
        Ciclo(Of Variable_GlobalOBD)(Function() ListarCN.Variable_Global(T, P), Function(x) x.Id_Variable_Global & "/" & x.Descripcion,
            "VG1/Tasa", "VG1/Tasa 2",
            Sub() CapaDatos.Variable_GlobalCD.Mantenedor_Variable_Global("VG1", "Tasa", T, P, 1),
            Sub() ModificarCN.Variable_Global("VG1", "Tasa 2", T, P), Sub() EliminarCN.Variable_Global("VG1", "", T, P))

        ' Several accounts stand under parameter 1; the delete takes the one whose value it names.
        AgregarCN.Parametro(1, "Resultado del Ejercicio", "I401", T, P)
        AgregarCN.Parametro(1, "Resultado del Ejercicio", "I402", T, P)
        EliminarCN.Parametro(1, "", "I401", T, P)
        Assert.Equal({"I402"}, Filas(Of ParametroOBD)(ListarCN.Parametro(T, P), Function(x) x.Valor))
        EliminarCN.Parametro(1, "", "I402", T, P)
        Assert.Empty(ListarCN.Parametro(T, P))
    End Sub

    ' The previous-period, accumulated and average definitions (origin code, Periodo, Incluir_Evaluacion, Mes).
    <Fact>
    Public Sub Variables_de_periodo_acumuladas_y_promedio()
        Const T As Integer = 772
        Ciclo(Of VarPeriodo_AnteriorOBD)(Function() ListarCN.VarPeriodo_Anterior(T, P), Function(x) x.Id_VarPeriodo_Anterior & "/" & x.Descripcion & "/" & x.Id_Origen & "/" & x.Periodo & "/" & x.Mes,
            "PA1/Ant/A101/1/0", "PA1/Ant 2/A102/2/12",
            Sub() CapaDatos.VarPeriodo_AnteriorCD.Mantenedor_Variable_Periodo_Anterior("PA1", "Ant", "A101", 1, 0, T, P, 1),
            Sub() ModificarCN.VarPeriodo_Anterior("PA1", "Ant 2", "A102", 2, 12, T, P),
            Sub() EliminarCN.VarPeriodo_Anterior("PA1", "", "", 0, 0, T, P))
        Ciclo(Of VarAcumulado_VariableOBD)(Function() ListarCN.VarAcumulado_Variable(T, P), Function(x) x.Id_VarAcumulado_Variable & "/" & x.Descripcion & "/" & x.Id_Origen & "/" & x.Periodo & "/" & x.Incluir_Evaluacion & "/" & x.Mes,
            "AV1/Acu/V1/3/1/0", "AV1/Acu 2/V2/4/0/6",
            Sub() CapaDatos.VarAcumulado_VariableCD.Mantenedor_VarAcumulado_Variable("AV1", "Acu", "V1", 3, 1, 0, T, P, 1),
            Sub() ModificarCN.VarAcumulado_Variable("AV1", "Acu 2", "V2", 4, 0, 6, T, P),
            Sub() EliminarCN.VarAcumulado_Variable("AV1", "", "", 0, 0, 0, T, P))
        Ciclo(Of VarAcumulado_VarTempOBD)(Function() ListarCN.VarAcumulado_VarTemp(T, P), Function(x) x.Id_VarAcumulado_VarTemp & "/" & x.Descripcion & "/" & x.Id_Origen & "/" & x.Periodo & "/" & x.Incluir_Evaluacion & "/" & x.Mes,
            "AT1/Acu/VT1/3/1/0", "AT1/Acu 2/VT2/4/0/6",
            Sub() CapaDatos.VarAcumulado_VarTempCD.Mantenedor_VarAcumulado_VarTemp("AT1", "Acu", "VT1", 3, 1, 0, T, P, 1),
            Sub() ModificarCN.VarAcumulado_VarTemp("AT1", "Acu 2", "VT2", 4, 0, 6, T, P),
            Sub() EliminarCN.VarAcumulado_VarTemp("AT1", "", "", 0, 0, 0, T, P))
        Ciclo(Of VarPromedio_CuentaOBD)(Function() ListarCN.VarPromedio_Cuenta(T, P), Function(x) x.Id_VarPromedio_Cuenta & "/" & x.Descripcion & "/" & x.Id_Origen & "/" & x.Periodo & "/" & x.Incluir_Evaluacion & "/" & x.Mes,
            "PC1/Pro/A101/3/1/0", "PC1/Pro 2/A102/4/0/6",
            Sub() CapaDatos.VarPromedio_CuentaCD.Mantenedor_VarPromedio_Cuenta("PC1", "Pro", "A101", 3, 1, 0, T, P, 1),
            Sub() ModificarCN.VarPromedio_Cuenta("PC1", "Pro 2", "A102", 4, 0, 6, T, P),
            Sub() EliminarCN.VarPromedio_Cuenta("PC1", "", "", 0, 0, 0, T, P))
        Ciclo(Of VarPromedio_VariableOBD)(Function() ListarCN.VarPromedio_Variable(T, P), Function(x) x.Id_VarPromedio_Variable & "/" & x.Descripcion & "/" & x.Id_Origen & "/" & x.Periodo & "/" & x.Incluir_Evaluacion & "/" & x.Mes,
            "PV1/Pro/V1/3/1/0", "PV1/Pro 2/V2/4/0/6",
            Sub() CapaDatos.VarPromedio_VariableCD.Mantenedor_VarPromedio_Variable("PV1", "Pro", "V1", 3, 1, 0, T, P, 1),
            Sub() ModificarCN.VarPromedio_Variable("PV1", "Pro 2", "V2", 4, 0, 6, T, P),
            Sub() EliminarCN.VarPromedio_Variable("PV1", "", "", 0, 0, 0, T, P))
        Ciclo(Of VarPromedio_VarTempOBD)(Function() ListarCN.VarPromedio_VarTemp(T, P), Function(x) x.Id_VarPromedio_VarTemp & "/" & x.Descripcion & "/" & x.Id_Origen & "/" & x.Periodo & "/" & x.Incluir_Evaluacion & "/" & x.Mes,
            "PT1/Pro/VT1/3/1/0", "PT1/Pro 2/VT2/4/0/6",
            Sub() CapaDatos.VarPromedio_VarTempCD.Mantenedor_VarPromedio_VarTemp("PT1", "Pro", "VT1", 3, 1, 0, T, P, 1),
            Sub() ModificarCN.VarPromedio_VarTemp("PT1", "Pro 2", "VT2", 4, 0, 6, T, P),
            Sub() EliminarCN.VarPromedio_VarTemp("PT1", "", "", 0, 0, 0, T, P))
    End Sub

    ' Rows without an operation code (or saved with code 1 when edited) are written in place.
    <Fact>
    Public Sub Ayuda_zscore_volatilidad_y_valores_globales_se_reescriben()
        Const T As Integer = 773
        AgregarCN.Ayuda(2, "Manual", "http://a", P, 1)
        AgregarCN.Ayuda(2, "Manual 2", "http://b", P, 0)
        Assert.Equal({"0/Manual 2/http://b"}, Filas(Of AyudaOBD)(ListarCN.Ayuda(P), Function(x) x.Estado & "/" & x.Descripcion & "/" & x.Url))

        CapaDatos.ZscoreCD.Mantenedor_Zscore("Z", "A101/2", T, P)
        CapaDatos.ZscoreCD.Mantenedor_Zscore("Z2", "A101/3", T, P)
        Assert.Equal({"Z2/A101/3"}, Filas(Of ZscoreOBD)(ListarCN.Zscore(T, P), Function(x) x.Descripcion & "/" & x.Formula))

        CapaDatos.VolatilidadCD.Mantenedor_Volatilidad(1.5, 3, T, P, 1)
        CapaDatos.VolatilidadCD.Mantenedor_Volatilidad(2.25, 4, T, P, 2)
        Dim Vol = ListarCN.Volatilidad(T, P).Cast(Of VolatilidadOBD)().Single()
        Assert.Equal(2.25, CDbl(Vol.Desviacion))
        Assert.Equal(4, Vol.Periodos)
        EliminarCN.Volatilidad(0, 0, T, P)
        Assert.Empty(ListarCN.Volatilidad(T, P))

        CapaDatos.Variable_GlobalCD.Mantenedor_Variable_Global("VG1", "Tasa", T, P, 1)
        ModificarCN.Detalle_Variable_Globa("VG1", "20240131", 1.5, T, P)
        ModificarCN.Detalle_Variable_Globa("VG1", "20240131", 2.5, T, P)
        Dim Fecha = CType(ListarCN.Listar_Fechas_Detalle_Variable_Global(T, P)(1), Detalle_Variable_GlobalOBD)
        Assert.Equal("31-01-2024", Fecha.Fecha)
        Dim Valor = ListarCN.Listar_Detalle_Variable_Global(Fecha.Fecha_Contable, T, P).Cast(Of Detalle_Variable_GlobalOBD)().Single()
        Assert.Equal("VG1", Valor.Id_Variable_Global)
        Assert.Equal(2.5, Valor.Valor)
        ' Deleting the variable takes its values with it.
        EliminarCN.Variable_Global("VG1", "", T, P)
        Assert.Empty(ListarCN.Listar_Fechas_Detalle_Variable_Global(T, P))
    End Sub
End Class
