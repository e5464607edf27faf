' The error path of the program's data classes, through the SQL Server stand-in (stubs/SqlServer):
' MensajeError shows the faulty statement, or the connection message when the login fails, and the
' SqlException reaches the caller.
Public Class SqlServerTests
    Public Sub New()
        Conecta()
    End Sub

    ' A batch of the form Evaluaciones.vb sends (statements apart by spaces) counts its rows.
    <Fact>
    Public Sub Lote_cuenta_las_filas_afectadas()
        Sql("delete from Paso_Detalle_Evaluacion_VarTemp where Id_Usuario = @0", 93)
        Dim Lote As String = " Insert Paso_Detalle_Evaluacion_VarTemp (Id_Evaluacion,Id_VarTemp,Valor,Id_Usuario) Values (-93,'VT1',1.5,93)" &
                             " delete Paso_Detalle_Evaluacion_VarTemp where Id_Usuario=93"
        Assert.True(CapaDatos.EjecutarSentenciaCD.EjecutarSentencia(Lote))
        Assert.False(CapaDatos.EjecutarSentenciaCD.EjecutarSentencia(" delete Paso_Detalle_Evaluacion_VarTemp where Id_Usuario=93"))
    End Sub

    <Fact>
    Public Sub Errores_de_sql_se_muestran_y_llegan_al_catch()
        Dim Ex As SqlException = Nothing
        Assert.Equal({"Query Error:" & vbCrLf & vbCrLf & "delete Tabla_Inexistente"},
                     Haz(Sub() Ex = Assert.Throws(Of SqlException)(Sub() EjecutarSentenciaCN.EjecutarSentencia("delete Tabla_Inexistente"))))
        Assert.Contains("tabla_inexistente", Ex.Message.ToLowerInvariant())

        Conecta("otra")
        Try
            Assert.Equal({"No se ha podido conectar al servidor. Contacte al administrador."},
                         Haz(Sub() Ex = Assert.Throws(Of SqlException)(Sub() ListarCN.Ayuda(93))))
            Assert.Equal(18456, Ex.Number)
        Finally
            Conecta()
        End Try
    End Sub
End Class
