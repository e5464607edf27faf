
''' <summary>
''' Data access for the program's users. Each call opens its own connection, reports a failure
''' through MensajeError, rethrows it, and closes the connection.
''' </summary>
Public Class UsuarioCD
    ''' <summary>
    ''' Returns the user with this login, with its password, state, permissions, country and
    ''' institution, or an empty collection when there is none. The caller compares the password.
    ''' </summary>
    Public Shared Function Validacion_Login(ByVal Login As String) As Collection
        ' The connection is created closed and nothing reaches the server until Open inside the
        ' Try, so an unreachable server fails there and is reported and rethrown like any other
        ' error.
        Dim cnn As New SqlConnection(StringConexion)
        Dim cms As New SqlCommand
        Dim lista_Usuarios As New Collection
        Dim dr As SqlDataReader
        Try
            cnn.Open()
            cms.Connection = cnn
            ' A procedure name as the first statement of a text batch runs without EXEC; the
            ' command stays of type Text and @Login is bound by name to the parameter added next.
            cms.CommandText = "SP_VALIDACION_LOGIN @Login"
            ' A Nothing login is sent as an empty string so the parameter always carries a value.
            cms.Parameters.AddWithValue("@Login", If(Login, ""))
            dr = cms.ExecuteReader
            ' Every row read becomes one user through Lee_Usuario; no row leaves the collection
            ' empty, and several rows for one login give several items in the order the server
            ' returns them.
            Do While dr.Read
                lista_Usuarios.Add(Lee_Usuario(dr))
            Loop
        Catch ex As Exception
            ' If Open itself fails, CommandText has not been set yet, so the report shows the
            ' Closed state and no procedure name; any later failure shows the open state and the
            ' full call text.
            MensajeError(cnn.State, cms.CommandText)
            ' The exception goes on to the caller, so a failed read never hands back a partial
            ' collection.
            Throw ex
        Finally
            cnn.Close()
        End Try
        ' Collection items are numbered from 1, so the first user is lista_Usuarios(1).
        Return lista_Usuarios
    End Function

    ''' <summary>
    ''' Lists the users of a country by name. Id_Tipo_Usuario and Id_Tipo_Institucion 0 and Estado
    ''' -1 leave that filter out.
    ''' </summary>
    Public Shared Function Listado_Usuarios(ByVal Id_Pais As Integer, ByVal Id_Tipo_Usuario As Integer, ByVal Id_Tipo_Institucion As Integer, ByVal Estado As Integer) As Collection
        Dim cnn As New SqlConnection(StringConexion)
        Dim cms As New SqlCommand
        Dim lista_Usuarios As New Collection
        Dim dr As SqlDataReader
        Try
            cnn.Open()
            cms.Connection = cnn
            ' Example: Listado_Usuarios(3, 0, 0, -1) sends 3,0,0,-1 and so asks for every user of
            ' country 3 with no user-type, institution-type or state filter.
            cms.CommandText = "SP_LISTADO_USUARIOS @Id_Pais,@Id_Tipo_Usuario,@Id_Tipo_Institucion,@Estado"
            cms.Parameters.AddWithValue("@Id_Pais", Id_Pais)
            cms.Parameters.AddWithValue("@Id_Tipo_Usuario", Id_Tipo_Usuario)
            cms.Parameters.AddWithValue("@Id_Tipo_Institucion", Id_Tipo_Institucion)
            cms.Parameters.AddWithValue("@Estado", Estado)
            dr = cms.ExecuteReader
            Do While dr.Read
                ' Rows map through the same Lee_Usuario as the login check, so both procedures
                ' must keep returning the full set of user columns.
                lista_Usuarios.Add(Lee_Usuario(dr))
            Loop
        Catch ex As Exception
            MensajeError(cnn.State, cms.CommandText)
            Throw ex
        Finally
            cnn.Close()
        End Try
        Return lista_Usuarios
    End Function

    ''' <summary>
    ''' One user row as SP_VALIDACION_LOGIN and SP_LISTADO_USUARIOS both return it.
    ''' </summary>
    Private Shared Function Lee_Usuario(ByVal dr As SqlDataReader) As UsuarioOBD
        ' dr must already stand on a row (Read returned True). Each column is looked up by name
        ' and converted to the property's type on assignment, so a missing column, or a DBNull in
        ' a column bound to a string or number, throws and ends the caller's loop in its Catch.
        Dim Usuario As New UsuarioOBD
        Usuario.Id_Usuario = dr.Item("Id_Usuario")
        Usuario.Login = dr.Item("Login")
        Usuario.Passwd = dr.Item("Passwd")
        Usuario.Id_Tipo_Usuario = dr.Item("Id_Tipo_Usuario")
        Usuario.Descripcion_TipoUsuario = dr.Item("Descripcion_TipoUsuario")
        Usuario.Id_Institucion = dr.Item("Id_Institucion")
        Usuario.Descripcion_Institucion = dr.Item("Descripcion_Institucion")
        Usuario.Id_Tipo_Institucion = dr.Item("Id_Tipo_Institucion")
        Usuario.Descripcion_TipoInstitucion = dr.Item("Descripcion_TipoInstitucion")
        Usuario.Id_Pais = dr.Item("Id_Pais")
        Usuario.Descripcion_Pais = dr.Item("Descripcion_Pais")
        Usuario.Puntodecimal = dr.Item("Puntodecimal")
        Usuario.Nombre = dr.Item("Nombre")
        Usuario.Telefono = dr.Item("Telefono")
        Usuario.Email = dr.Item("Email")
        Usuario.Id_Tipo_Plantilla = dr.Item("Id_Tipo_Plantilla")
        ' Id_Plantilla_Multiple is read here like the template ids above, but Mantenedor_Usuario
        ' sends it back to the server as a String.
        Usuario.Id_Plantilla = dr.Item("Id_Plantilla")
        Usuario.Id_Plantilla_Multiple = dr.Item("Id_Plantilla_Multiple")
        Usuario.Estado = dr.Item("Estado")
        Usuario.VistoBueno = dr.Item("VistoBueno")
        Usuario.Restriccion = dr.Item("Restriccion")
        Usuario.CambioPassword = dr.Item("CambioPassword")
        Usuario.Bloqueo = dr.Item("Bloqueo")
        Usuario.Desbloquear = dr.Item("Desbloquear")
        Usuario.QuitarVistoBueno = dr.Item("QuitarVistoBueno")
        Usuario.EliminarEvaluacion = dr.Item("EliminarEvaluacion")
        Usuario.ModificarEvaluacion = dr.Item("ModificarEvaluacion")
        Usuario.CrearEvaluacion = dr.Item("CrearEvaluacion")
        Usuario.Consolidacion = dr.Item("Consolidacion")
        Usuario.Marcador = dr.Item("Marcador")
        Usuario.IngresoMetasEstadosFinancieros = dr.Item("IngresoMetasEstadosFinancieros")
        Usuario.IngresoMetasIndicadores = dr.Item("IngresoMetasIndicadores")
        Usuario.VisualizarAdministracion = dr.Item("VisualizarAdministracion")
        Usuario.ExpectativasFinancieras = dr.Item("ExpectativasFinancieras")
        Return Usuario
    End Function

    ''' <summary>
    ''' Adds (1), modifies (2) or deletes (3) a user; the action code is the tenth argument. Returns
    ''' the user's id, the new one on an add, in Id_Usuario.
    ''' </summary>
    Public Shared Function Mantenedor_Usuario(ByVal Id_Usuario As Long, ByVal Login As String, ByVal Passwd As String, ByVal Id_Tipo_Usuario As Integer, ByVal Id_Institucion As Integer, ByVal Id_Pais As Integer, ByVal Nombre As String, ByVal Telefono As String, ByVal Email As String, ByVal TipoMantencion As Integer, _
        ByVal Id_Tipo_Plantilla As Integer, ByVal Id_Plantilla As Integer, ByVal Estado As Integer, ByVal VistoBueno As Integer, ByVal Restriccion As Integer, ByVal CambioPassword As Integer, ByVal Bloqueo As Integer, ByVal Id_Plantilla_Multiple As String, _
        ByVal Desbloquear As Integer, ByVal QuitarVistoBueno As Integer, ByVal EliminarEvaluacion As Integer, ByVal ModificarEvaluacion As Integer, ByVal CrearEvaluacion As Integer, ByVal Consolidacion As Integer, ByVal Marcador As Integer, _
        ByVal IngresoMetasEstadosFinancieros As Integer, ByVal IngresoMetasIndicadores As Integer, ByVal VisualizarAdministracion As Integer, ByVal ExpectativasFinancieras As Integer) As Collection
        Dim cnn As New SqlConnection(StringConexion)
        Dim cms As New SqlCommand
        Dim lista_Usuarios As New Collection
        Dim dr As SqlDataReader
        Dim Usuario As UsuarioOBD
        ' The arguments bind by position, so the values keep the procedure's parameter order.
        Dim Valores() As Object = {Id_Usuario, Login, Passwd, Id_Tipo_Usuario, Id_Institucion, Id_Pais, Nombre, Telefono, Email, TipoMantencion, _
            Id_Tipo_Plantilla, Id_Plantilla, Estado, VistoBueno, Restriccion, CambioPassword, Bloqueo, Id_Plantilla_Multiple, _
            Desbloquear, QuitarVistoBueno, EliminarEvaluacion, ModificarEvaluacion, CrearEvaluacion, Consolidacion, Marcador, _
            IngresoMetasEstadosFinancieros, IngresoMetasIndicadores, VisualizarAdministracion, ExpectativasFinancieras}
        Dim i As Integer
        Try
            cnn.Open()
            cms.Connection = cnn
            ' The trailing space keeps the procedure name apart from the first placeholder the
            ' loop appends.
            cms.CommandText = "SP_MANTENEDOR_USUARIO "
            ' With the 29 values above, i runs 0 to 28 and the text grows to SP_MANTENEDOR_USUARIO
            ' @P0,@P1,...,@P28; TipoMantencion, the tenth value, becomes @P9.
            For i = 0 To Valores.Length - 1
                ' The comma goes only before the second and later placeholders, so the list has no
                ' leading or trailing comma.
                cms.CommandText &= IIf(i = 0, "", ",") & "@P" & i
                ' Numbers are boxed and never Nothing; only Nothing strings such as Login, Passwd,
                ' Nombre, Telefono, Email or Id_Plantilla_Multiple are replaced by an empty
                ' string.
                cms.Parameters.AddWithValue("@P" & i, If(Valores(i), ""))
            Next
            dr = cms.ExecuteReader
            Do While dr.Read
                Usuario = New UsuarioOBD
                ' Only Id_Usuario is read from each returned row; every other property of the new
                ' object keeps its default, and a procedure that returns no row yields an empty
                ' collection.
                Usuario.Id_Usuario = dr.Item("Id_Usuario")
                lista_Usuarios.Add(Usuario)
            Loop
        Catch ex As Exception
            MensajeError(cnn.State, cms.CommandText)
            Throw ex
        Finally
            cnn.Close()
        End Try
        Return lista_Usuarios
    End Function

    ''' <summary>
    ''' Stores the user's new password and clears the must-change-password flag.
    ''' </summary>
    Public Shared Function Cambio_Password(ByVal Id_Usuario As Integer, ByVal Id_Pais As Integer, ByVal Password As String) As Boolean
        Dim cnn As New SqlConnection(StringConexion)
        Dim cms As New SqlCommand
        Dim actualizo As Boolean
        Try
            cnn.Open()
            cms.Connection = cnn
            cms.CommandText = "SP_CAMBIO_PASSWORD @Id_Usuario,@Id_Pais,@Password"
            cms.Parameters.AddWithValue("@Id_Usuario", Id_Usuario)
            cms.Parameters.AddWithValue("@Id_Pais", Id_Pais)
            ' A Nothing password is sent as an empty string so the parameter always carries a
            ' value.
            cms.Parameters.AddWithValue("@Password", If(Password, ""))
            ' ExecuteNonQuery returns the affected row count, which If converts to Boolean: 0
            ' gives False, while 1 or more, and the -1 the server reports when row counts are
            ' switched off, give True.
            If cms.ExecuteNonQuery Then
                actualizo = True
            End If
        Catch ex As Exception
            MensajeError(cnn.State, cms.CommandText)
            Throw ex
        Finally
            cnn.Close()
        End Try
        ' actualizo stays False unless the count was nonzero; a failure never reaches this line
        ' because it is rethrown.
        Return actualizo
    End Function

    ''' <summary>
    ''' Lists the evaluations the user created, newest period first.
    ''' </summary>
    Public Shared Function Listado_Evaluacion_por_Usuario(ByVal Id_Usuario As Integer, ByVal Id_Pais As Integer) As Collection
        Dim cnn As New SqlConnection(StringConexion)
        Dim cms As New SqlCommand
        Dim lista_Evaluaciones As New Collection
        Dim dr As SqlDataReader
        Dim Evaluacion As EvaluacionOBD
        Try
            cnn.Open()
            cms.Connection = cnn
            cms.CommandText = "SP_LISTADO_EVALUACION_POR_USUARIO @Id_Usuario,@Id_Pais"
            cms.Parameters.AddWithValue("@Id_Usuario", Id_Usuario)
            cms.Parameters.AddWithValue("@Id_Pais", Id_Pais)
            dr = cms.ExecuteReader
            Do While dr.Read
                Evaluacion = New EvaluacionOBD
                ' Only the id, description and accounting date are filled; the rest of each
                ' EvaluacionOBD keeps 0 or Nothing.
                Evaluacion.Id_Evaluacion = dr.Item("Id_Evaluacion")
                Evaluacion.Descripcion = dr.Item("Descripcion")
                ' Fecha_Contable is a string property, so whatever type the column has is
                ' converted to its text form under the current culture.
                Evaluacion.Fecha_Contable = dr.Item("Fecha_Contable")
                lista_Evaluaciones.Add(Evaluacion)
            Loop
        Catch ex As Exception
            MensajeError(cnn.State, cms.CommandText)
            Throw ex
        Finally
            cnn.Close()
        End Try
        Return lista_Evaluaciones
    End Function

End Class
