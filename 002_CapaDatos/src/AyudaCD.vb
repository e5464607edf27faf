' Reads and saves help entries (description, link, status) in the AYUDA table for each country.
' Each call opens its own SqlConnection from StringConexion, so Conexion.Datos_Conexion must have
' run first. The list methods turn each row into an AyudaOBD in ascending Id_Ayuda order. On
' failure each method passes the connection state and SQL text to MensajeError and rethrows, and
' Finally closes the connection.
Imports System.Data.SqlClient
Imports ObjetosBD
Public Class AyudaCD
    Public Shared Function Listar_Ayuda(ByVal Id_Pais As Integer) As Collection
        Dim StrConex As String = StringConexion
        Dim Sql As New SqlConnection(StrConex)
        Dim SqlCmd As New SqlCommand
        Dim Dr As SqlDataReader
        Dim Col As New Collection
        Dim p_ayuda As AyudaOBD
        Try
            Sql.Open()
            SqlCmd.Connection = Sql
            ' There is no filter on Estado, so hidden entries are returned as well, each with its
            ' Estado, unlike Listar_Ayuda_Visibles.
            SqlCmd.CommandText = "SELECT Estado,Descripcion,Url FROM AYUDA WHERE Id_Pais=" & Id_Pais & " " & _
                                 "order by Id_Ayuda"
            Dr = SqlCmd.ExecuteReader
            While Dr.Read
                p_ayuda = New AyudaOBD
                p_ayuda.Estado = Dr("Estado")
                p_ayuda.Descripcion = Dr("Descripcion")
                p_ayuda.Url = Dr("Url")
                Col.Add(p_ayuda)
            End While
        Catch ex As Exception
            Call MensajeError(Sql.State, SqlCmd.CommandText)
            Throw ex
        Finally
            Sql.Close()
        End Try
        Return Col
    End Function

    Public Shared Function Mantenedor_Ayuda(ByVal Id_Ayuda As Integer, ByVal Descripcion As String, ByVal Url As String, ByVal Id_Pais As Integer, ByVal Estado As Integer) As Boolean
        Dim StrConex As String = StringConexion
        Dim Sql As New SqlConnection(StrConex)
        Dim SqlCmd As New SqlCommand
        Dim Filas As Integer
        Try
            Sql.Open()
            SqlCmd.Connection = Sql
            ' The ids and Estado are put into the procedure call text as numbers. The two text
            ' values are sent as parameters, and a Nothing argument becomes an empty string so
            ' each parameter has a value.
            SqlCmd.CommandText = "SP_MANTENEDOR_AYUDA " & Id_Ayuda & ",@Descripcion,@Url," & Id_Pais & "," & Estado
            SqlCmd.Parameters.AddWithValue("@Descripcion", If(Descripcion, ""))
            SqlCmd.Parameters.AddWithValue("@Url", If(Url, ""))
            Filas = SqlCmd.ExecuteNonQuery
            ' A nonzero count gives True, including the -1 returned when the procedure turns off
            ' row counts. Zero falls past End Try and returns the Boolean default, False.
            If Filas Then Return True
        Catch ex As Exception
            Call MensajeError(Sql.State, SqlCmd.CommandText)
            Throw ex
        Finally
            Sql.Close()
        End Try
    End Function

    Public Shared Function Listar_Ayuda_Visibles(ByVal Id_Pais As Integer) As Collection
        Dim StrConex As String = StringConexion
        Dim Sql As New SqlConnection(StrConex)
        Dim SqlCmd As New SqlCommand
        Dim Dr As SqlDataReader
        Dim Col As New Collection
        Dim p_ayuda As AyudaOBD
        Try
            Sql.Open()
            SqlCmd.Connection = Sql
            ' Only rows with Estado=1 are read, and Estado is left unset on each object, so this
            ' list suits display rather than editing.
            SqlCmd.CommandText = "SELECT Descripcion,Url FROM AYUDA WHERE Estado=1 and Id_pais=" & Id_Pais & "  Order by id_ayuda"
            Dr = SqlCmd.ExecuteReader
            While Dr.Read
                p_ayuda = New AyudaOBD
                p_ayuda.Descripcion = Dr("Descripcion")
                p_ayuda.Url = Dr("Url")
                Col.Add(p_ayuda)
            End While
        Catch ex As Exception
            Call MensajeError(Sql.State, SqlCmd.CommandText)
            Throw ex
        Finally
            Sql.Close()
        End Try
        Return Col
    End Function

End Class
