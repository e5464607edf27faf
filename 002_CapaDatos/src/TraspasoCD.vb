' Fills report tables by calling two stored procedures whose inputs mix inline integers with bound
' string parameters. Both methods open their own connection and treat any nonzero affected-row
' count as success. On failure they hand the connection state and command text to MensajeError
' before rethrowing, and they close the connection in Finally.
Imports System.Data.SqlClient
Public Class TraspasoCD

    Public Shared Function Carga_Tabla_Informe_Evaluacion_Graficos(ByVal Id_Evaluaciones As String, ByVal Codigos As String, ByVal Id_Pais As Integer, ByVal Id_Usuario As Integer) As Boolean
        Dim certificado_ok As Boolean
        Dim StrConn As String = StringConexion
        Dim Conex As New SqlConnection(StrConn)
        Dim Comando As New SqlCommand
        Try
            Conex.Open()
            Comando.Connection = Conex
            ' The evaluation ids and codes arrive as single strings and are passed through
            ' unchanged, so any list format they carry is set by the caller and the procedure. The
            ' two integers follow by position.
            Comando.CommandText = "SP_CARGA_TABLA_INFORME_EVALUACION_GRAFICOS  @Id_Evaluaciones,@Codigos," & Id_Pais & "," & Id_Usuario
            Comando.Parameters.AddWithValue("@Id_Evaluaciones", If(Id_Evaluaciones, String.Empty))
            Comando.Parameters.AddWithValue("@Codigos", If(Codigos, String.Empty))
            Dim filas As Integer = Comando.ExecuteNonQuery
            If filas <> 0 Then
                certificado_ok = True
            End If
        Catch ex As Exception
            MensajeError(Conex.State, Comando.CommandText)
            Throw ex
        Finally
            Conex.Close()
        End Try
        Return certificado_ok
    End Function
    Public Shared Function Carga_Tabla_Informe_Ranging(ByVal Id_Usuario As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer, ByVal Fecha_contable As String, ByVal Instituciones As String, ByVal Ind1 As String, ByVal Ind2 As String, ByVal Ind3 As String, ByVal Ind4 As String, ByVal Ind5 As String, ByVal Ord1 As String, ByVal Ord2 As String, ByVal Ord3 As String, ByVal Ord4 As String, ByVal Ord5 As String, ByVal Mejores As Integer, ByVal Peores As Integer) As Boolean
        Dim certificado_ok As Boolean


        Dim StrConn As String = StringConexion
        Dim Conex As New SqlConnection(StrConn)
        Dim Comando As New SqlCommand
        Try
            Conex.Open()
            Comando.Connection = Conex
            Comando.CommandText = "SP_CARGA_TABLA_INFORME_RANKING  " & Id_Usuario & "," & Id_Plantilla & "," & Id_Pais & ",@Fecha_contable,@Instituciones,@Ind1,@Ind2,@Ind3,@Ind4,@Ind5,@Ord1,@Ord2,@Ord3,@Ord4,@Ord5," & Mejores & "," & Peores
            ' The date travels as text, so its format is whatever the caller supplies. Each
            ' Nothing string becomes empty, so every placeholder has a value.
            Comando.Parameters.AddWithValue("@Fecha_contable", If(Fecha_contable, String.Empty))
            Comando.Parameters.AddWithValue("@Instituciones", If(Instituciones, String.Empty))
            Comando.Parameters.AddWithValue("@Ind1", If(Ind1, String.Empty))
            Comando.Parameters.AddWithValue("@Ind2", If(Ind2, String.Empty))
            Comando.Parameters.AddWithValue("@Ind3", If(Ind3, String.Empty))
            Comando.Parameters.AddWithValue("@Ind4", If(Ind4, String.Empty))
            Comando.Parameters.AddWithValue("@Ind5", If(Ind5, String.Empty))
            Comando.Parameters.AddWithValue("@Ord1", If(Ord1, String.Empty))
            Comando.Parameters.AddWithValue("@Ord2", If(Ord2, String.Empty))
            Comando.Parameters.AddWithValue("@Ord3", If(Ord3, String.Empty))
            Comando.Parameters.AddWithValue("@Ord4", If(Ord4, String.Empty))
            Comando.Parameters.AddWithValue("@Ord5", If(Ord5, String.Empty))
            ' The result is True even when ExecuteNonQuery yields -1 because no row counts were
            ' reported. It is False only for exactly 0.
            Dim filas As Integer = Comando.ExecuteNonQuery
            If filas <> 0 Then
                certificado_ok = True
            End If
        Catch ex As Exception
            MensajeError(Conex.State, Comando.CommandText)
            Throw ex
        Finally
            Conex.Close()
        End Try
        Return certificado_ok
    End Function

End Class
