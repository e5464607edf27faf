' Loads user types into a collection of Tipo_UsuarioOBD objects with id and description. On
' failure it reports the connection state and SQL through MensajeError and rethrows, and the
' connection is closed in Finally whether or not the query succeeds.
Imports ObjetosBD
Imports System.Data.SqlClient
Public Class Tipo_UsuarioCD
    Public Shared Function Listar_Tipo_Usuario() As Collection
        Dim StrConn As String = StringConexion
        Dim Conex As New SqlConnection(StrConn)
        Dim Comando As New SqlCommand
        Dim Resultados As SqlDataReader
        Dim Lista_Tipo_Usuario As New Collection
        Dim ObjTipoUsu As Tipo_UsuarioOBD
        Try
            Conex.Open()
            Comando.Connection = Conex
            ' Only types with id 1 or 2 are returned. They are sorted by description rather than
            ' id, so position in the collection does not follow the id.
            Comando.CommandText = "select * from tipo_usuario where id_tipo_usuario in (1,2) order by descripcion"
            Resultados = Comando.ExecuteReader
            While Resultados.Read
                ObjTipoUsu = New Tipo_UsuarioOBD
                ObjTipoUsu.Id_Tipo_Usuario = Resultados.Item("Id_Tipo_Usuario")
                ObjTipoUsu.Descripcion = Resultados.Item("Descripcion")
                Lista_Tipo_Usuario.Add(ObjTipoUsu)
            End While
        Catch ex As Exception
            MensajeError(Conex.State, Comando.CommandText)
            Throw ex
        Finally
            Conex.Close()
        End Try
        Return Lista_Tipo_Usuario
    End Function
End Class
