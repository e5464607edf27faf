' Reads and writes Z-score entries, each a description and a formula, stored per template and
' country. Listar loads the matching ZSCORE rows into a Collection of ZscoreOBD objects, and
' Mantenedor_Zscore sends one entry to a stored procedure. Each call opens and closes its own
' connection. On an error, MensajeError gets the connection state and the SQL text, and then the
' exception is rethrown.
Imports System.Data.SqlClient
Imports ObjetosBD
Public Class ZscoreCD
    Public Shared Function Listar(ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Dim db As String = StringConexion
        Dim cn As New SqlConnection(db)
        Dim cm As New SqlCommand
        Dim dr As SqlDataReader
        Dim MiZscoreOBD As ZscoreOBD
        Dim Salida As New Collection
        Try
            cn.Open()
            cm.Connection = cn
            cm.CommandText = "SELECT * FROM ZSCORE WHERE Id_Plantilla=" & Id_Plantilla & " and Id_Pais=" & Id_Pais
            dr = cm.ExecuteReader
            ' Each row becomes one ZscoreOBD in the order the reader returns them. If no rows
            ' match, the collection stays empty.
            While dr.Read
                MiZscoreOBD = New ZscoreOBD
                MiZscoreOBD.Descripcion = dr("Descripcion")
                MiZscoreOBD.Formula = dr("Formula")
                Salida.Add(MiZscoreOBD)
            End While
        Catch ex As Exception
            MensajeError(cn.State, cm.CommandText)
            Throw ex
        Finally
            cn.Close()
        End Try
        Return Salida
    End Function

    Public Shared Function Mantenedor_Zscore(ByVal Descripcion As String, ByVal Formula As String, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Boolean
        Dim db As String = StringConexion
        Dim cn As New SqlConnection(db)
        Dim cm As New SqlCommand
        Try
            cn.Open()
            cm.Connection = cn
            ' The two text values go in as named parameters, while the integer ids are joined
            ' straight into the command text.
            cm.CommandText = "SP_MANTENEDOR_ZSCORE @Descripcion,@Formula," & Id_Plantilla & "," & Id_Pais
            ' If(…, "") sends Nothing as an empty string, so the parameter still carries a value.
            cm.Parameters.AddWithValue("@Descripcion", If(Descripcion, ""))
            cm.Parameters.AddWithValue("@Formula", If(Formula, ""))
            ' As in the volatility writer, a nonzero row count returns True, and zero rows falls
            ' through to the default False.
            If cm.ExecuteNonQuery Then Return True
        Catch ex As Exception
            MensajeError(cn.State, cm.CommandText)
            Throw ex
        Finally
            cn.Close()
        End Try
    End Function
End Class
