' Loads every row of Tipo_Cuadratura, ordered by its id, into a collection of Tipo_CuadraturaOBD
' objects carrying id and description. On failure it hands the connection state and SQL to
' MensajeError and rethrows, and the connection is closed in Finally.
Imports ObjetosBD
Imports System.Data.SqlClient
Public Class Tipo_CuadraturaCD
    Public Shared Function Listar_Tipo_Cuadratura() As Collection
        Dim StrConn As String = StringConexion
        Dim Conex As New SqlConnection(StrConn)
        Dim Comando As New SqlCommand
        Dim Resultados As SqlDataReader
        Dim Lista_Tipo_Cuadratura As New Collection
        Dim ObjTipoCuadratura As Tipo_CuadraturaOBD
        Try
            Conex.Open()
            Comando.Connection = Conex
            Comando.CommandText = "select * from Tipo_Cuadratura order by Id_Tipo_Cuadratura"
            Resultados = Comando.ExecuteReader
            While Resultados.Read
                ObjTipoCuadratura = New Tipo_CuadraturaOBD
                ' Each value is read by column name, so renaming a column in the table makes Item
                ' throw for every row.
                ObjTipoCuadratura.Id_Tipo_Cuadratura = Resultados.Item("Id_Tipo_Cuadratura")
                ObjTipoCuadratura.Descripcion = Resultados.Item("Descripcion")
                Lista_Tipo_Cuadratura.Add(ObjTipoCuadratura)
            End While
        Catch ex As Exception
            MensajeError(Conex.State, Comando.CommandText)
            Throw ex
        Finally
            Conex.Close()
        End Try
        Return Lista_Tipo_Cuadratura
    End Function
End Class
