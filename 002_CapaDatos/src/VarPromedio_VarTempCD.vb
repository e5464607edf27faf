' Reads and maintains the Varpromedio_Vartemp rows filtered by Id_Plantilla and Id_Pais. Each
' public method opens a fresh SqlConnection built from StringConexion, runs one command and closes
' the connection in Finally. Listar_VarPromedio_VarTemp maps result rows onto
' VarPromedio_VarTempOBD objects. Mantenedor_VarPromedio_VarTemp passes every field and the
' TipoMantencion code to SP_MANTENEDOR_PROMEDIO_VARTEMP and reports whether rows were affected.
' Errors go to MensajeError and are then rethrown to the caller.
Imports System.Data.SqlClient
Imports ObjetosBD
Imports System

Public Class VarPromedio_VarTempCD
    Public Shared Function Listar_VarPromedio_VarTemp(ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Dim cn As SqlConnection
        Dim cmd As SqlCommand
        Dim dr As SqlDataReader
        Dim varPromedio_vartemp As VarPromedio_VarTempOBD
        Dim Lista_VarPromedio_VarTemp As New Collection

        Dim sConn As String
        sConn = StringConexion
        cn = New SqlConnection(sConn)
        cmd = New SqlCommand
        Try
            cn.Open()
            cmd.Connection = cn
            cmd.CommandText = "Select Id_Varpromedio_Vartemp, Id_Origen, Descripcion, Periodo,Incluir_Evaluacion,Mes from Varpromedio_Vartemp where id_plantilla=@Id_Plantilla and id_pais=@Id_Pais order by Id_Varpromedio_VarTemp"
            cmd.Parameters.AddWithValue("@Id_Plantilla", Id_Plantilla)
            cmd.Parameters.AddWithValue("@Id_Pais", Id_Pais)
            dr = cmd.ExecuteReader()
            ' Rows arrive sorted by Id_Varpromedio_Vartemp, so callers get the Collection in that
            ' order, starting at index 1.
            While dr.Read
                varpromedio_vartemp = New VarPromedio_VarTempOBD
                varpromedio_vartemp.Id_VarPromedio_VarTemp = dr("Id_Varpromedio_Vartemp")
                varpromedio_vartemp.Descripcion = dr("Descripcion")
                varpromedio_vartemp.Id_Origen = dr("Id_Origen")
                varpromedio_vartemp.Periodo = dr("Periodo")
                varpromedio_vartemp.Incluir_Evaluacion = dr("Incluir_Evaluacion")
                varpromedio_vartemp.Mes = dr("Mes")
                Lista_VarPromedio_VarTemp.Add(varpromedio_vartemp)
            End While
        Catch ex As Exception
            MensajeError(CInt(cn.State), cmd.CommandText)
            Throw ex
        Finally
            cn.Close()
        End Try
        Return Lista_VarPromedio_VarTemp
    End Function

    Public Shared Function Mantenedor_VarPromedio_VarTemp(ByVal Id_VarPromedio_VarTemp As String, ByVal Descripcion As String, ByVal Id_Origen As String, _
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
            ' Placeholders bind by position in this EXEC text. Their order, not the order of the
            ' Parameters calls below, decides which procedure argument receives each value.
            cmd.CommandText = "SP_MANTENEDOR_PROMEDIO_VARTEMP @Id_VarPromedio_VarTemp,@Descripcion,@Id_Origen,@Periodo,@Incluir_Evaluacion,@Mes," & _
                              "@TipoMantencion,@Id_Plantilla,@Id_Pais"
            ' If() replaces a Nothing string with an empty one, because a parameter whose value is
            ' null is not sent and the procedure would report it as a missing argument.
            cmd.Parameters.AddWithValue("@Id_VarPromedio_VarTemp", If(Id_VarPromedio_VarTemp, ""))
            cmd.Parameters.AddWithValue("@Descripcion", If(Descripcion, ""))
            cmd.Parameters.AddWithValue("@Id_Origen", If(Id_Origen, ""))
            cmd.Parameters.AddWithValue("@Periodo", Periodo)
            cmd.Parameters.AddWithValue("@Incluir_Evaluacion", Incluir_Evaluacion)
            cmd.Parameters.AddWithValue("@Mes", Mes)
            cmd.Parameters.AddWithValue("@TipoMantencion", TipoMantencion)
            cmd.Parameters.AddWithValue("@Id_Plantilla", Id_Plantilla)
            cmd.Parameters.AddWithValue("@Id_Pais", Id_Pais)
            ' ExecuteNonQuery returns the affected row count, and VB converts it to Boolean. A
            ' count of 0 leaves flag False, while 3 or -1 (no count reported) sets it True.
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
