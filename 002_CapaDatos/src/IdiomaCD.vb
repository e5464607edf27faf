' Loads the text entries for one language by calling SP_CARGA_IDIOMA with the language id.
Imports ObjetosBD
Public Class IdiomaCD
    Public Shared Function Carga_Idioma(ByVal Id_Idioma As Integer) As Collection
        Dim cnn As String = StringConexion()
        Dim objetoConexion As New SqlClient.SqlConnection(cnn)
        Dim objetoComando As New SqlClient.SqlCommand
        Dim objetoIdioma As IdiomaOBD
        Dim objetoReader As SqlClient.SqlDataReader
        Dim objetoColeccion As New Collection
        Try
            objetoConexion.Open()
            objetoComando.Connection = objetoConexion
            objetoComando.CommandText = "SP_CARGA_IDIOMA " & Id_Idioma
            objetoReader = objetoComando.ExecuteReader()
            ' Each row becomes an IdiomaOBD pairing a Codigo with its Texto, added in the order
            ' the procedure returns them. An unknown id gives an empty Collection, and errors go
            ' to MensajeError and are rethrown.
            While objetoReader.Read()
                objetoIdioma = New IdiomaOBD
                objetoIdioma.Codigo = (objetoReader.Item("Codigo"))
                objetoIdioma.Texto = (objetoReader.Item("Texto"))
                objetoColeccion.Add(objetoIdioma)
            End While
        Catch ex As Exception
            MensajeError(objetoConexion.State, objetoComando.CommandText)
            Throw ex
        Finally
            objetoConexion.Close()
        End Try
        Return objetoColeccion
    End Function
End Class
