' Lists, maintains and looks up federation records held in the institucion table, one shared
' method per statement. Each method opens its own connection from StringConexion, runs one
' command, and closes the connection in Finally. On failure, each method reports the state and
' command text to MensajeError and rethrows.
Imports ObjetosBD

Public Class FederacionCD

    ''' <summary>
    ''' Federations are the institucion rows of the given country with Id_Tipo_Institucion equal to
    ''' 1, returned in id order with id, description and Permitir_Bloqueo.
    ''' </summary>
    Public Shared Function Listar_Federaciones(ByVal Id_Pais As Integer) As Collection
        Dim cnn As String = StringConexion()
        Dim objetoConexion As New SqlClient.SqlConnection(cnn)
        Dim objetoComando As New SqlClient.SqlCommand
        Dim objetoFederacion As InstitucionOBD
        Dim objetoReader As SqlClient.SqlDataReader
        Dim objetoColeccion As New Collection
        Try
            objetoConexion.Open()
            objetoComando.Connection = objetoConexion
            objetoComando.CommandText = "select id_institucion,descripcion,Permitir_Bloqueo from institucion where Id_Tipo_Institucion=1 and id_pais=" & Id_Pais & " order by id_institucion"
            objetoReader = objetoComando.ExecuteReader()
            While objetoReader.Read()
                objetoFederacion = New InstitucionOBD
                objetoFederacion.Id_Institucion = (objetoReader.Item("Id_Institucion"))
                objetoFederacion.Descripcion = (objetoReader.Item("Descripcion"))
                objetoFederacion.Permitir_Bloqueo = (objetoReader.Item("Permitir_Bloqueo"))
                objetoColeccion.Add(objetoFederacion)
            End While
        Catch ex As Exception
            MensajeError(objetoConexion.State, objetoComando.CommandText)
            Throw ex
        Finally
            objetoConexion.Close()
        End Try
        Return objetoColeccion
    End Function
    ''' <summary>
    ''' Runs SP_MANTENEDOR_FEDERACION with the arguments in positional order, and Tipo_Mantencion is
    ''' left for the procedure to interpret.
    ''' </summary>
    Public Shared Function Mantenedor_Federacion(ByVal Codigo As Integer, ByVal Descripcion As String, ByVal Id_Pais As Integer, ByVal Bloqueo As Integer, ByVal Tipo_Mantencion As Integer) As Boolean
        Dim cnn As String = StringConexion()
        Dim objetoConexion As New SqlClient.SqlConnection(cnn)
        Dim objetoComando As New SqlClient.SqlCommand
        Dim insercion As Integer
        Try
            objetoConexion.Open()
            objetoComando.Connection = objetoConexion
            objetoComando.CommandText = "SP_MANTENEDOR_FEDERACION " & Codigo & ",@Descripcion," & Id_Pais & "," & Bloqueo & "," & Tipo_Mantencion
            objetoComando.Parameters.AddWithValue("@Descripcion", If(Descripcion, String.Empty))
            ' ExecuteNonQuery returns the affected row count, or -1 when the procedure reports no
            ' count, and -1 counts as success in the test below.
            insercion = objetoComando.ExecuteNonQuery()
            ' When the count is 0, control leaves Try without a Return, so the function ends with
            ' the Boolean default False.
            If insercion <> 0 Then
                Return True
            End If
        Catch ex As Exception
            MensajeError(objetoConexion.State, objetoComando.CommandText)
            Throw ex
        Finally
            objetoConexion.Close()
        End Try
    End Function
    ''' <summary>
    ''' Returns the federation that the given institution points to through its id_federacion
    ''' column, limited to the same country.
    ''' </summary>
    Public Shared Function Listar_Federaciones_Asociada_Cooperativa(ByVal Id_Institucion As Integer, ByVal Id_Pais As Integer) As Collection
        Dim cnn As String = StringConexion()
        Dim objetoConexion As New SqlClient.SqlConnection(cnn)
        Dim objetoComando As New SqlClient.SqlCommand
        Dim objetoFederacion As InstitucionOBD
        Dim objetoReader As SqlClient.SqlDataReader
        Dim objetoColeccion As New Collection
        Try
            objetoConexion.Open()
            objetoComando.Connection = objetoConexion
            ' If the institution is missing or its id_federacion is NULL, the IN list matches
            ' nothing and an empty Collection is returned. SELECT * is used, but only three
            ' columns are copied.
            objetoComando.CommandText = "select * from institucion where id_pais=" & Id_Pais & " and id_institucion in (select id_federacion from institucion where id_institucion=" & Id_Institucion & " and id_pais=" & Id_Pais & ")"
            objetoReader = objetoComando.ExecuteReader()
            While objetoReader.Read()
                objetoFederacion = New InstitucionOBD
                objetoFederacion.Id_Institucion = (objetoReader.Item("Id_Institucion"))
                objetoFederacion.Descripcion = (objetoReader.Item("Descripcion"))
                objetoFederacion.Permitir_Bloqueo = (objetoReader.Item("Permitir_Bloqueo"))
                objetoColeccion.Add(objetoFederacion)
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
