' Loads every tipo_institucion row, ordered by id_tipo_institucion, into a collection of
' Tipo_InstitucionOBD objects with id and description. On failure it reports the connection state
' and SQL through MensajeError and rethrows, and it closes the connection in Finally either way.
Imports ObjetosBD
Imports System.Data.SqlClient
Public Class Tipo_InstitucionCD
    Public Shared Function Listar_Tipo_Institucion() As Collection
        Dim StrConn As String = StringConexion
        Dim Conex As New SqlConnection(StrConn)
        Dim Comando As New SqlCommand
        Dim Resultados As SqlDataReader
        Dim Lista_Tipo_Institucion As New Collection
        Dim ObjTipoI As Tipo_InstitucionOBD
        Try
            Conex.Open()
            Comando.Connection = Conex
            Comando.CommandText = "select * from tipo_institucion order by id_tipo_institucion"
            Resultados = Comando.ExecuteReader
            While Resultados.Read
                ObjTipoI = New Tipo_InstitucionOBD
                ' Columns are read by name; a missing column makes Item throw inside the Try.
                ObjTipoI.Id_Tipo_Institucion = Resultados.Item("Id_Tipo_Institucion")
                ObjTipoI.Descripcion = Resultados.Item("Descripcion")
                Lista_Tipo_Institucion.Add(ObjTipoI)
            End While
        Catch ex As Exception
            MensajeError(Conex.State, Comando.CommandText)
            Throw ex
        Finally
            Conex.Close()
        End Try
        Return Lista_Tipo_Institucion
    End Function
End Class
