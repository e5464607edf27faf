' Serves Varpromedio_Variable rows scoped by Id_Plantilla and Id_Pais. One method lists them as
' VarPromedio_VariableOBD objects, and the other sends all field values together with
' TipoMantencion to SP_MANTENEDOR_PROMEDIO_VARIABLE. Each call owns its connection from Open to
' the Close in Finally. Any failure is passed to MensajeError with the connection state and
' command text, then rethrown.
Imports System.Data.SqlClient
Imports ObjetosBD
Imports System

Public Class VarPromedio_VariableCD
    Public Shared Function Listar_VarPromedio_Variable(ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Dim cn As SqlConnection
        Dim cmd As SqlCommand
        Dim dr As SqlDataReader
        Dim VarPromedio_Variable As VarPromedio_VariableOBD
        Dim Lista_VarPromedio_Variable As New Collection

        Dim sConn As String
        sConn = StringConexion
        cn = New SqlConnection(sConn)
        cmd = New SqlCommand
        Try
            cn.Open()
            cmd.Connection = cn
            cmd.CommandText = "Select Id_Varpromedio_Variable, Id_Origen, Descripcion, Periodo,Incluir_Evaluacion,Mes from Varpromedio_Variable where id_plantilla=@Id_Plantilla and id_pais=@Id_Pais order by Id_Varpromedio_Variable"
            cmd.Parameters.AddWithValue("@Id_Plantilla", Id_Plantilla)
            cmd.Parameters.AddWithValue("@Id_Pais", Id_Pais)
            dr = cmd.ExecuteReader()
            While dr.Read
                VarPromedio_Variable = New VarPromedio_VariableOBD
                ' The reader indexer matches names exactly first and then ignoring case. That is
                ' how "Id_VarPromedio_Variable" here and "mes" below still find the columns
                ' spelled differently in the SELECT.
                VarPromedio_Variable.Id_VarPromedio_Variable = dr("Id_VarPromedio_Variable")
                VarPromedio_Variable.Descripcion = dr("Descripcion")
                VarPromedio_Variable.Id_Origen = dr("Id_Origen")
                VarPromedio_Variable.Periodo = dr("Periodo")
                VarPromedio_Variable.Incluir_Evaluacion = dr("Incluir_Evaluacion")
                VarPromedio_Variable.Mes = dr("mes")
                Lista_VarPromedio_Variable.Add(VarPromedio_Variable)
            End While
        Catch ex As Exception
            ' When cn.Open fails, the state passed is 0 (Closed). cmd.CommandText is still empty
            ' at that point, because it is set only after Open succeeds.
            MensajeError(CInt(cn.State), cmd.CommandText)
            Throw ex
        Finally
            cn.Close()
        End Try
        Return Lista_VarPromedio_Variable
    End Function

    Public Shared Function Mantenedor_VarPromedio_Variable(ByVal Id_VarPromedio_Variable As String, ByVal Descripcion As String, ByVal Id_Origen As String, _
                                                           ByVal Periodo As Integer, ByVal Incluir_Evaluacion As Integer, ByVal Mes As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer, ByVal TipoMantencion As Integer) As Boolean
        Dim cn As SqlConnection
        Dim cmd As SqlCommand
        Dim flag As Boolean
        Dim sConn As String


        sConn = StringConexion
        cn = New SqlConnection(sConn)
        cmd = New SqlCommand
        Try
            cn.Open()
            cmd.Connection = cn
            ' This is positional EXEC text: @TipoMantencion sits seventh, after @Mes and before
            ' @Id_Plantilla, and the procedure receives its arguments in exactly this order.
            cmd.CommandText = "SP_MANTENEDOR_PROMEDIO_VARIABLE @Id_VarPromedio_Variable,@Descripcion,@Id_Origen,@Periodo,@Incluir_Evaluacion,@Mes," & _
                              "@TipoMantencion,@Id_Plantilla,@Id_Pais"
            ' Null strings are sent as empty strings so that the EXEC always supplies the three
            ' text arguments.
            cmd.Parameters.AddWithValue("@Id_VarPromedio_Variable", If(Id_VarPromedio_Variable, ""))
            cmd.Parameters.AddWithValue("@Descripcion", If(Descripcion, ""))
            cmd.Parameters.AddWithValue("@Id_Origen", If(Id_Origen, ""))
            cmd.Parameters.AddWithValue("@Periodo", Periodo)
            cmd.Parameters.AddWithValue("@Incluir_Evaluacion", Incluir_Evaluacion)
            cmd.Parameters.AddWithValue("@Mes", Mes)
            cmd.Parameters.AddWithValue("@TipoMantencion", TipoMantencion)
            cmd.Parameters.AddWithValue("@Id_Plantilla", Id_Plantilla)
            cmd.Parameters.AddWithValue("@Id_Pais", Id_Pais)
            ' flag stays False when no row was affected; a failure never returns False but throws
            ' instead.
            If cmd.ExecuteNonQuery Then
                flag = True
            End If
        Catch ex As Exception
            MensajeError(CInt(cn.State), cmd.CommandText)
            Throw ex
        Finally
            cn.Close()
        End Try
        Return flag
    End Function
End Class
