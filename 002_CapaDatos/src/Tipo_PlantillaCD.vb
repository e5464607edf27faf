' Loads every Tipo_Plantilla row, ordered by Id_Tipo_Plantilla, into a collection of
' Tipo_PlantillaOBD objects with id and description. On failure it passes the connection state and
' SQL to MensajeError and rethrows, and Finally always closes the connection.
Imports ObjetosBD
Imports System.Data.SqlClient
Public Class Tipo_PlantillaCD

    Public Shared Function Listar_Tipo_Plantilla() As Collection
        Dim StrConn As String = StringConexion
        Dim Conex As New SqlConnection(StrConn)
        Dim Comando As New SqlCommand
        Dim Resultados As SqlDataReader
        Dim Lista_Tipo_Palntilla As New Collection
        Dim ObjTipoP As Tipo_PlantillaOBD
        Try
            Conex.Open()
            Comando.Connection = Conex
            Comando.CommandText = "SELECT * FROM Tipo_Plantilla ORDER BY Id_Tipo_Plantilla"
            Resultados = Comando.ExecuteReader
            While Resultados.Read
                ObjTipoP = New Tipo_PlantillaOBD
                ObjTipoP.Id_Tipo_Plantilla = Resultados.Item("Id_Tipo_Plantilla")
                ObjTipoP.Descripcion = Resultados.Item("Descripcion")
                ' Objects are added in query order, so the collection's first item (index 1) has
                ' the lowest id.
                Lista_Tipo_Palntilla.Add(ObjTipoP)
            End While
        Catch ex As Exception
            MensajeError(Conex.State, Comando.CommandText)
            Throw ex
        Finally
            Conex.Close()
        End Try
        Return Lista_Tipo_Palntilla
    End Function

End Class
