' Reads and writes per-account monthly values in SQL Server through two stored procedures.
' Listar_Detalle_MetasIndicador runs SP_LISTADO_DETALLE_METASINDICADOR and maps each row to a
' Detalle_MetasIndicadorOBD holding only Id_Cuenta and Valor. Mantenedor_Detalle_MetasIndicador
' sends twelve month values and an operation code to SP_MANTENEDOR_DETALLE_METASIndicador. Each
' call opens its own connection, passes its string argument as a parameter, writes the numbers
' into the command text, hands failures to MensajeError before rethrowing, and closes the
' connection in Finally.
Imports System.Data.SqlClient
Imports ObjetosBD

Public Class Detalle_MetasIndicadorCD
    Public Shared Function Listar_Detalle_MetasIndicador(ByVal Fecha As String, ByVal Id_Institucion As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Dim StringConn As String = StringConexion
        Dim Conn As SqlConnection = New SqlConnection(StringConn)
        Dim Comm As SqlCommand = New SqlCommand
        Dim Oberdetallemetasindicador As Detalle_MetasIndicadorOBD
        Dim Reader As SqlDataReader

        Dim coBardetallemetasindicador As New Collection

        Try
            Conn.Open()
            Comm.Connection = Conn
            ' The command is a text batch that calls the procedure with positional arguments. The
            ' date goes in as @Fecha and the three integers are written into the text, so
            ' Id_Institucion 4, Id_Plantilla 2, Id_Pais 1 gives "SP_LISTADO_DETALLE_METASINDICADOR
            ' @Fecha,4,2,1".
            Comm.CommandText = "SP_LISTADO_DETALLE_METASINDICADOR @Fecha," & Id_Institucion & "," & Id_Plantilla & "," & Id_Pais
            ' Nothing is sent as an empty string, so the @Fecha parameter always carries a value.
            Comm.Parameters.AddWithValue("@Fecha", If(Fecha, String.Empty))
            Reader = Comm.ExecuteReader

            Do While Reader.Read
                Oberdetallemetasindicador = New Detalle_MetasIndicadorOBD
                Oberdetallemetasindicador.Id_Cuenta = Reader.Item("Id_Cuenta")
                Oberdetallemetasindicador.Valor = Reader.Item("Valor")
                coBardetallemetasindicador.Add(Oberdetallemetasindicador)
            Loop
            ' If no rows come back, the loop never runs and an empty VB Collection (1-based) is
            ' returned.
            Return coBardetallemetasindicador
        Catch ex As Exception
            MensajeError(Conn.State, Comm.CommandText)
            Throw ex
        Finally
            ' This runs after the Return as well as after the rethrow, so every call releases its
            ' connection.
            Conn.Close()
        End Try

    End Function

    Public Shared Function Mantenedor_Detalle_MetasIndicador(ByVal Id_MetasIndicador As Integer, ByVal Id_Indicador As String, ByVal Enero As Double, ByVal Febrero As Double, ByVal Marzo As Double, ByVal Abril As Double, ByVal Mayo As Double, ByVal Junio As Double, ByVal Julio As Double, ByVal Agosto As Double, ByVal Septiembre As Double, ByVal Octubre As Double, ByVal Noviembre As Double, ByVal Diciembre As Double, ByVal TipoMantencion As Integer) As Boolean
        Dim StringConn As String = StringConexion
        Dim Conn As SqlConnection = New SqlConnection(StringConn)
        Dim Comm As SqlCommand = New SqlCommand
        Try
            Conn.Open()
            Comm.Connection = Conn
            ' Each Double is turned into text using the current culture, then any comma becomes a
            ' dot so SQL reads a decimal literal. Under a comma-decimal culture, 1234,5 becomes
            ' 1234.5.
            Comm.CommandText = "SP_MANTENEDOR_DETALLE_METASIndicador " & Id_MetasIndicador & ",@Id_Indicador," & Replace(Enero, ",", ".") & "," & Replace(Febrero, ",", ".") & "," & Replace(Marzo, ",", ".") & "," & Replace(Abril, ",", ".") & "," & Replace(Mayo, ",", ".") & "," & Replace(Junio, ",", ".") & "," & Replace(Julio, ",", ".") & "," & Replace(Agosto, ",", ".") & "," & Replace(Septiembre, ",", ".") & "," & Replace(Octubre, ",", ".") & "," & Replace(Noviembre, ",", ".") & "," & Replace(Diciembre, ",", ".") & "," & TipoMantencion
            Comm.Parameters.AddWithValue("@Id_Indicador", If(Id_Indicador, String.Empty))
            ' The row count is read as a Boolean. Any nonzero count, including -1 when counts are
            ' suppressed, returns True. A count of zero falls through to the default False.
            If Comm.ExecuteNonQuery Then
                Return True
            End If
        Catch ex As Exception
            MensajeError(Conn.State, Comm.CommandText)
            Throw ex
        Finally
            Conn.Close()
        End Try
    End Function

End Class
