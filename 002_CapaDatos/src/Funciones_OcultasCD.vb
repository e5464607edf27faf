' Reports whether a DETALLE_FUNCIONES_OCULTAS row exists for the given Id_Funciones_Ocultas and
' country.
Imports ObjetosBD
Public Class Funciones_OcultasCD

    Public Shared Function Funciones_Ocultas(ByVal Id_Funciones_Ocultas As Integer, ByVal Id_Pais As Integer) As Boolean
        Dim cnn As String = StringConexion()
        Dim objetoConexion As New SqlClient.SqlConnection(cnn)
        Dim objetoComando As New SqlClient.SqlCommand
        Dim objetoReader As SqlClient.SqlDataReader
        Dim objetoColeccion As New Collection

        Try
            objetoConexion.Open()
            objetoComando.Connection = objetoConexion
            objetoComando.CommandText = "SELECT * FROM DETALLE_FUNCIONES_OCULTAS where Id_Funciones_Ocultas=" & Id_Funciones_Ocultas & " and Id_Pais=" & Id_Pais
            objetoReader = objetoComando.ExecuteReader()
            ' Returning from inside Try on the first row still runs Finally, so the connection is
            ' closed. An empty result skips the loop and falls through to False.
            While objetoReader.Read()
                Return True
            End While
        Catch ex As Exception
            MensajeError(objetoConexion.State, objetoComando.CommandText)
            Throw ex
        Finally
            objetoConexion.Close()
        End Try
        Return False
    End Function
End Class
