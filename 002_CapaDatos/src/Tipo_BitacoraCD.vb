' Loads every row of Tipo_bitacora, ordered by id_tipo_bitacora, into a collection of
' Tipo_BitacoraOBD objects holding id and description. On error it reports the connection state
' and SQL through MensajeError and rethrows, and it closes the connection in Finally either way.
Imports ObjetosBD
Imports System.Data.SqlClient
Public Class Tipo_BitacoraCD

    Public Shared Function Listar_Tipo_Bitacora() As Collection
        Dim StrConn As String = StringConexion
        Dim Conex As New SqlConnection(StrConn)
        Dim Comando As New SqlCommand
        Dim Resultados As SqlDataReader
        Dim Lista_Tipo_Bitacora As New Collection
        Dim ObjTipoB As Tipo_BitacoraOBD
        Try
            Conex.Open()
            Comando.Connection = Conex
            Comando.CommandText = "select * from Tipo_bitacora order by id_tipo_bitacora"
            Resultados = Comando.ExecuteReader
            While Resultados.Read
                ObjTipoB = New Tipo_BitacoraOBD
                ObjTipoB.Id_Tipo_Bitacora = Resultados.Item("Id_Tipo_Bitacora")
                ObjTipoB.Descripcion = Resultados.Item("Descripcion")
                Lista_Tipo_Bitacora.Add(ObjTipoB)
            End While
        Catch ex As Exception
            MensajeError(Conex.State, Comando.CommandText)
            Throw ex
        Finally
            Conex.Close()
        End Try
        ' An empty table yields an empty collection, not Nothing.
        Return Lista_Tipo_Bitacora
    End Function

End Class
