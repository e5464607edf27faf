' The database behind the SQL Server stand-in (stubs/SqlServer), through the program's own data
' classes: a procedure call with @parameters read back by inline SQL, the evaluation's batches and
' their row counts, a faulty statement and a wrong SQL password. The rows belong to country 93,
' evaluation -93 and user 93. These tests run alone, after the others: one of them points the
' shared connection string at a wrong password.
<CollectionDefinition("SqlServer solo", DisableParallelization:=True)>
Public Class SqlServerSolo
End Class

<Collection("SqlServer solo")>
Public Class SqlServerTests
    Const Pais As Integer = 93
    Const Eval As Long = -93
    Const Usuario As Integer = 93

    Public Sub New()
        CapaDatos.Conexion.Datos_Conexion("alerta", "alerta", "127.0.0.1,1433", "AlertaTemprana", 1)
    End Sub

    Private Shared Function Ejecutar(ByVal Sql As String) As Boolean
        Return CapaDatos.EjecutarSentenciaCD.EjecutarSentencia(Sql)
    End Function

    ' MensajeError shows a MsgBox before it rethrows. Its modal loop runs this thread's timers, so
    ' a timer made here closes the box.
    Private Shared Function Falla(ByVal Accion As Action) As System.Data.SqlClient.SqlException
        Using Reloj As New Windows.Forms.Timer With {.Interval = 100}
            AddHandler Reloj.Tick, Sub() Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form)().ToList().ForEach(Sub(F) F.Close())
            Reloj.Start()
            Return Assert.Throws(Of System.Data.SqlClient.SqlException)(Accion)
        End Using
    End Function

    <Fact>
    Public Sub Procedimiento_con_parametros_se_lee_con_sql_en_linea()
        Ejecutar("delete Ayuda where Id_Pais=" & Pais)
        Assert.True(AgregarCN.Ayuda(1, "Manual", "http://a/1", Pais, 1))
        Assert.True(AgregarCN.Ayuda(2, "Guía", "", Pais, 0))
        Assert.True(AgregarCN.Ayuda(1, "C:\Manual 'B'", "http://a/2", Pais, 0))
        Dim Filas = ListarCN.Ayuda(Pais).Cast(Of AyudaOBD)().Select(Function(A) A.Descripcion & "|" & A.Url & "|" & A.Estado)
        Assert.Equal({"C:\Manual 'B'|http://a/2|0", "Guía||0"}, Filas)
    End Sub

    <Fact>
    Public Sub Lotes_de_la_evaluacion_cuentan_filas()
        Ejecutar("delete Detalle_Evaluacion_VarTemp where Id_Evaluacion=" & Eval)
        Assert.True(Ejecutar(" Insert Detalle_Evaluacion_VarTemp (Id_Evaluacion,Id_VarTemp,Valor) Values (" & Eval & ",'VT1',0)" &
                             " Insert Detalle_Evaluacion_VarTemp (Id_Evaluacion,Id_VarTemp,Valor) Values (" & Eval & ",'VT2',0)"))
        Assert.True(Ejecutar(" Insert Paso_Detalle_Evaluacion_VarTemp (Id_Evaluacion,Id_VarTemp,Valor,Id_Usuario) Values (" & Eval & ",'VT1',1.5," & Usuario & ")"))
        Assert.True(Ejecutar("Update Detalle_Evaluacion_VarTemp  set Valor=P.Valor  from Paso_Detalle_Evaluacion_VarTemp P" &
                             " where  Detalle_Evaluacion_VarTemp.Id_VarTemp = P.Id_VarTemp and Detalle_Evaluacion_VarTemp.Id_Evaluacion = P.Id_Evaluacion and P.Id_Usuario=" & Usuario))
        Dim Valores = ListarCN.Listar_Valores_VarTemp(Eval).Cast(Of VarTempOBD)().OrderBy(Function(V) V.Id_VarTemp).Select(Function(V) V.Valor)
        Assert.Equal({1.5, 0.0}, Valores)
        Dim Borrar = "delete Paso_Detalle_Evaluacion_VarTemp where  Id_Usuario=" & Usuario & vbCrLf & " delete Detalle_Evaluacion_VarTemp where  Id_Evaluacion=" & Eval
        Assert.True(Ejecutar(Borrar))
        Assert.False(Ejecutar(Borrar))
    End Sub

    <Fact>
    Public Sub Sentencia_erronea_llega_al_catch()
        Dim Ex = Falla(Sub() Ejecutar("delete Tabla_Inexistente where Id_Pais=" & Pais))
        Assert.Contains("tabla_inexistente", Ex.Message.ToLowerInvariant())
    End Sub

    <Fact>
    Public Sub Clave_sql_erronea_no_conecta()
        CapaDatos.Conexion.Datos_Conexion("alerta", "otra", "127.0.0.1,1433", "AlertaTemprana", 1)
        Try
            Assert.Equal(18456, Falla(Sub() ListarCN.Ayuda(Pais)).Number)
        Finally
            CapaDatos.Conexion.Datos_Conexion("alerta", "alerta", "127.0.0.1,1433", "AlertaTemprana", 1)
        End Try
    End Sub
End Class
