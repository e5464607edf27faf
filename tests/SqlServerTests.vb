' The error path of the program's data classes, through the SQL Server stand-in (stubs/SqlServer):
' MensajeError shows the faulty statement, or the connection message when the login fails, and the
' SqlException reaches the caller.
Public Class SqlServerTests
    Public Sub New()
        Conecta()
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
