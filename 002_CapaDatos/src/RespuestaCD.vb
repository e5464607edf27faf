' Lists and maintains the answer options of a template for one country, with each call using its
' own connection closed in Finally. Listar_Respuesta reads RESPUESTA sorted by description into
' RespuestaOBD objects. Mantenedor_Respuesta passes one answer to SP_MANTENEDOR_RESPUESTAS and
' reports whether any row was affected.
Imports ObjetosBD
Imports System.Data.SqlClient

Public Class RespuestaCD

    Public Shared Function Listar_Respuesta(ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Dim strConex As String = StringConexion
        Dim cn As New SqlConnection(strConex)
        Dim cmd As New SqlCommand
        Dim dr As SqlClient.SqlDataReader
        Dim Lista_Respuestas As New Collection
        Dim Respuesta As RespuestaOBD
        Try
            cn.Open()
            cmd.Connection = cn
            ' SELECT * returns every column, but only Id_Respuesta and Descripcion are copied, so
            ' those two must exist.
            cmd.CommandText = "SELECT * FROM RESPUESTA where id_plantilla=" & Id_Plantilla & " and id_pais=" & Id_Pais & " order by descripcion"

            dr = cmd.ExecuteReader

            While dr.Read()
                Respuesta = New RespuestaOBD
                Respuesta.Id_Respuesta = dr("Id_Respuesta")
                Respuesta.Descripcion = dr("Descripcion")
                Lista_Respuestas.Add(Respuesta)
            End While

        Catch ex As Exception
            MensajeError(cn.State, cmd.CommandText)
            Throw ex

        Finally
            cn.Close()
        End Try
        Return Lista_Respuestas
    End Function

    Public Shared Function Mantenedor_Respuesta(ByVal Id_Respuesta As Integer, ByVal Descripcion As String, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer, ByVal TipoMantencion As Integer) As Boolean
        Dim strConex As String = StringConexion
        Dim cn As New SqlConnection(strConex)
        Dim cmd As New SqlCommand
        Try
            cn.Open()
            cmd.Connection = cn
            ' TipoMantencion is the third positional argument here, right after the description.
            ' That differs from its place in SP_MANTENEDOR_PLANTILLA. A Nothing description is
            ' sent as an empty string.
            cmd.CommandText = "SP_MANTENEDOR_RESPUESTAS " & Id_Respuesta & ",@Descripcion," & TipoMantencion & "," & Id_Plantilla & "," & Id_Pais
            cmd.Parameters.AddWithValue("@Descripcion", If(Descripcion, String.Empty))
            If cmd.ExecuteNonQuery Then
                Return True
            End If

        Catch ex As Exception
            MensajeError(cn.State, cmd.CommandText)
            Throw ex

        Finally
            cn.Close()
        End Try

    End Function

End Class
