' Gives the evaluation screens their database access. Each Shared function opens its own
' SqlConnection on StringConexion, runs one SELECT or stored-procedure call, copies each returned
' row into a new ObjetosBD object, adds it to a Visual Basic Collection (indexed from 1) and
' closes the connection in Finally. Numbers are written straight into the command text, while
' strings go as named parameters, with Nothing sent as an empty string. No state is kept between
' calls, except the staging rows Graba_Paso_Detalle_Evaluacion writes per user for a later
' Graba_Evaluacion by the same user. On any error MensajeError gets the connection state and
' command text, and the exception is rethrown.
Imports System.Data.SqlClient
Public Class EvaluacionCD
    ''' <summary>
    ''' Counts the evaluations of one institution in one country. COUNT(*) always yields exactly one
    ''' row, so the result holds one EvaluacionOBD whose Contador is the count: three matching rows
    ''' give Contador = 3, and no match gives 0.
    ''' </summary>
    Public Shared Function Numero_Evaluaciones_por_Institucion(ByVal Id_Institucion As Integer, ByVal Id_Pais As Integer) As Collection
        Dim cadenaConexion As String = StringConexion

        ' The connection is created outside Try so that Finally can reach it; if Open fails, Close
        ' on a connection that never opened does nothing.
        Dim conexion As New SqlConnection(cadenaConexion)
        Dim comando As New SqlCommand
        Dim Lista As New Collection
        Dim Evaluacion As ObjetosBD.EvaluacionOBD
        Dim dr As SqlDataReader
        Try
            conexion.Open()
            comando.Connection = conexion
            ' CStr of an Integer gives plain digits, with a minus sign for negatives. Id_Pais 5
            ' and Id_Institucion 12 give "... WHERE ID_PAIS=5 AND ID_INSTITUCION=12".
            comando.CommandText = "SELECT Numero=COUNT(*) FROM EVALUACION WHERE ID_PAIS=" + CStr(Id_Pais) + " AND ID_INSTITUCION=" + CStr(Id_Institucion)
            dr = comando.ExecuteReader()
            While dr.Read
                Evaluacion = New ObjetosBD.EvaluacionOBD
                ' The alias Numero set in the SELECT is the name read here, so renaming one means
                ' renaming the other.
                Evaluacion.Contador = dr.Item("Numero")
                Lista.Add(Evaluacion)
            End While
        Catch ex As Exception
            ' MensajeError receives the connection state and the command text as far as it was
            ' built; the exception is then rethrown to the caller.
            MensajeError(conexion.State, comando.CommandText)
            Throw ex
        Finally
            ' Close runs on success and on failure alike, so no connection is left open by this
            ' function.
            conexion.Close()
        End Try
        ' Lista is returned even when empty; callers index it from 1 because it is a Visual Basic
        ' Collection.
        Return Lista
    End Function
    ''' <summary>
    ''' Same single-row count as Numero_Evaluaciones_por_Institucion, filtered by template instead
    ''' of institution.
    ''' </summary>
    Public Shared Function Numero_Evaluaciones_por_Plantilla(ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Dim cadenaConexion As String = StringConexion

        Dim conexion As New SqlConnection(cadenaConexion)
        Dim comando As New SqlCommand
        Dim Lista As New Collection
        Dim Evaluacion As ObjetosBD.EvaluacionOBD
        Dim dr As SqlDataReader
        Try
            conexion.Open()
            comando.Connection = conexion
            comando.CommandText = "SELECT Numero=COUNT(*) FROM EVALUACION WHERE ID_PAIS=" + CStr(Id_Pais) + " AND ID_PLANTILLA=" + CStr(Id_Plantilla)
            dr = comando.ExecuteReader()
            While dr.Read
                Evaluacion = New ObjetosBD.EvaluacionOBD
                Evaluacion.Contador = dr.Item("Numero")
                Lista.Add(Evaluacion)
            End While
        Catch ex As Exception
            MensajeError(conexion.State, comando.CommandText)
            Throw ex
        Finally
            conexion.Close()
        End Try
        Return Lista
    End Function
    ''' <summary>
    ''' Lists the distinct years of fecha_contable among a country's evaluations, newest first. Each
    ''' year becomes one EvaluacionOBD with only Fecha set.
    ''' </summary>
    Public Shared Function Lista_Años_Evaluaciones(ByVal Id_Pais As Integer) As Collection
        Dim cadenaConexion As String = StringConexion

        Dim conexion As New SqlConnection(cadenaConexion)
        Dim comando As New SqlCommand
        Dim Lista As New Collection
        Dim Evaluacion As ObjetosBD.EvaluacionOBD
        Dim dr As SqlDataReader
        Try
            conexion.Open()
            comando.Connection = conexion
            ' DISTINCT with ORDER BY is accepted here because the ordered expression is the same
            ' one that is selected.
            comando.CommandText = "select distinct anno=year(fecha_contable) from evaluacion where id_pais=" + CStr(Id_Pais) + " order by year(fecha_contable) desc"
            dr = comando.ExecuteReader()
            While dr.Read
                Evaluacion = New ObjetosBD.EvaluacionOBD
                ' Fecha receives the year number taken from the anno alias, not a full date.
                Evaluacion.Fecha = dr.Item("anno")
                Lista.Add(Evaluacion)
            End While
        Catch ex As Exception
            MensajeError(conexion.State, comando.CommandText)
            Throw ex
        Finally
            conexion.Close()
        End Try
        Return Lista
    End Function
    ''' <summary>
    ''' Runs SP_MUESTRA_EVALUACION with eleven filter values and maps each row into a full
    ''' EvaluacionOBD. The values are passed by position, so their order in the command text must
    ''' match the procedure's parameter list.
    ''' </summary>
    Public Shared Function Lista_Evaluaciones(ByVal Id_Tipo_Evaluacion As Integer, _
                                                     ByVal Id_usuario As Integer, _
                                                     ByVal Id_pais As Integer, _
                                                     ByVal Estado As Integer, _
                                                     ByVal Año As Integer, _
                                                     ByVal Mes As Integer, _
                                                     ByVal Id_Tipo_Cooperativa As Integer, _
                                                     ByVal Id_Federacion As Integer, _
                                                     ByVal VistoBueno As Integer, _
                                                     ByVal Id_Plantilla As Integer, _
                                                     ByVal Id_Tipo_Institucion As Integer) As Collection
        Dim cadenaConexion As String = StringConexion

        Dim conexion As New SqlConnection(cadenaConexion)
        Dim comando As New SqlCommand
        Dim Lista As New Collection
        Dim Evaluacion As ObjetosBD.EvaluacionOBD
        Dim dr As SqlDataReader
        Try
            conexion.Open()
            comando.Connection = conexion
            ' With the default CommandType.Text, a batch that starts with a procedure name runs it
            ' as EXEC. For example, 1, 2 and 3 as the first three values give
            ' "SP_MUESTRA_EVALUACION 1,2,3,...".
            comando.CommandText = "SP_MUESTRA_EVALUACION " & Id_Tipo_Evaluacion & "," & Id_usuario & "," & Id_pais & "," & Estado & "," & Año & "," & Mes & "," & Id_Tipo_Cooperativa & "," & Id_Federacion & "," & VistoBueno & "," & Id_Plantilla & "," & Id_Tipo_Institucion
            dr = comando.ExecuteReader()
            While dr.Read
                Evaluacion = New ObjetosBD.EvaluacionOBD
                Evaluacion.Id_Evaluacion = dr.Item("Id_Evaluacion")
                Evaluacion.Descripcion = dr.Item("Descripcion")
                Evaluacion.Fecha = dr.Item("Fecha")
                ' The columns Institucion_Descripcion, Texto_Estado and Texto_VistoBueno feed
                ' properties with other names; keep this mapping in step when either side changes.
                Evaluacion.NombreInstitucion = dr.Item("Institucion_Descripcion")
                Evaluacion.Id_Plantilla = dr.Item("Id_Plantilla")
                Evaluacion.DescripcionEstado = dr.Item("Texto_Estado")
                Evaluacion.TipoInstitucion = dr.Item("Tipo_Institucion")
                Evaluacion.DescripcionVistoBueno = dr.Item("Texto_VistoBueno")
                Evaluacion.Estado = dr.Item("Estado")
                Evaluacion.VistoBueno = dr.Item("VistoBueno")
                Evaluacion.Id_Institucion = dr.Item("Id_Institucion")
                Evaluacion.Contador = dr.Item("Contador")
                Evaluacion.Id_Tipo_Cuadratura = dr.Item("Id_Tipo_Cuadratura")
                Lista.Add(Evaluacion)
            End While
        Catch ex As Exception
            MensajeError(conexion.State, comando.CommandText)
            Throw ex
        Finally
            conexion.Close()
        End Try
        Return Lista
    End Function
    ''' <summary>
    ''' Runs SP_CAMBIA_ESTADO_EVALUACION for one evaluation and returns the rows it produces as
    ''' AuxiliaresOBD. The Numero column goes to NumeroEntero1, and Texto1 to Texto4 are copied as
    ''' they are.
    ''' </summary>
    Public Shared Function Cambia_Estado_Evaluacion(ByVal Id_Evaluacion As Long) As Collection
        Dim cadenaConexion As String = StringConexion

        Dim conexion As New SqlConnection(cadenaConexion)
        Dim comando As New SqlCommand
        Dim Lista As New Collection
        Dim Datos As ObjetosBD.AuxiliaresOBD
        Dim dr As SqlDataReader

        Try
            conexion.Open()
            comando.Connection = conexion
            ' Id_Evaluacion is a Long and is written into the call as its decimal digits.
            comando.CommandText = "SP_CAMBIA_ESTADO_EVALUACION " & Id_Evaluacion
            dr = comando.ExecuteReader()
            While dr.Read
                Datos = New ObjetosBD.AuxiliaresOBD
                Datos.NumeroEntero1 = dr.Item("Numero")
                Datos.Texto1 = dr.Item("Texto1")
                Datos.Texto2 = dr.Item("Texto2")
                Datos.Texto3 = dr.Item("Texto3")
                Datos.Texto4 = dr.Item("Texto4")
                Lista.Add(Datos)
            End While
        Catch ex As Exception
            MensajeError(conexion.State, comando.CommandText)
            Throw ex
        Finally
            conexion.Close()
        End Try
        Return Lista
    End Function
    ''' <summary>
    ''' Same pattern for SP_CAMBIA_VISTOBUENO_EVALUACION, but only Texto1 of each returned row is
    ''' kept.
    ''' </summary>
    Public Shared Function Cambia_VistoBueno_Evaluacion(ByVal Id_Evaluacion As Long) As Collection
        Dim cadenaConexion As String = StringConexion

        Dim conexion As New SqlConnection(cadenaConexion)
        Dim comando As New SqlCommand
        Dim Lista As New Collection
        Dim Datos As ObjetosBD.AuxiliaresOBD
        Dim dr As SqlDataReader
        Try
            conexion.Open()
            comando.Connection = conexion
            comando.CommandText = "SP_CAMBIA_VISTOBUENO_EVALUACION " & Id_Evaluacion
            dr = comando.ExecuteReader()
            While dr.Read
                Datos = New ObjetosBD.AuxiliaresOBD
                Datos.Texto1 = dr.Item("Texto1")
                Lista.Add(Datos)
            End While
        Catch ex As Exception
            MensajeError(conexion.State, comando.CommandText)
            Throw ex
        Finally
            conexion.Close()
        End Try
        Return Lista
    End Function
    ''' <summary>
    ''' Deletes through SP_BORRA_EVALUACION and returns True when ExecuteNonQuery reports a non-zero
    ''' count.
    ''' </summary>
    Public Shared Function Borra_Evaluacion(ByVal Id_Evaluacion As Long) As Boolean
        Dim cadenaConexion As String = StringConexion

        Dim conexion As New SqlConnection(cadenaConexion)
        Dim comando As New SqlCommand
        Try
            conexion.Open()
            comando.Connection = conexion
            comando.CommandText = "SP_BORRA_EVALUACION " & Id_Evaluacion
            ' The Integer from ExecuteNonQuery converts to Boolean with any non-zero value as
            ' True. One or more affected rows give True, and so does -1, which is reported when
            ' row counts are suppressed. A result of 0 skips the Return, so the function ends with
            ' its default value, False.
            If comando.ExecuteNonQuery() Then
                Return True
            End If
        Catch ex As Exception
            MensajeError(conexion.State, comando.CommandText)
            Throw ex
        Finally
            conexion.Close()
        End Try
    End Function
    ''' <summary>
    ''' Lists a template's questions with the answers of one evaluation through
    ''' SP_LISTADO_PREGUNTAS_NET, building one IndicadorOBD per row.
    ''' </summary>
    Public Shared Function Listar_Respuesta_Evaluacion(ByVal Id_Evaluacion As Long, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Dim cadenaConexion As String = StringConexion

        Dim conexion As New SqlConnection(cadenaConexion)
        Dim comando As New SqlCommand
        Dim Lista As New Collection
        Dim Indicador As ObjetosBD.IndicadorOBD
        Dim dr As SqlDataReader
        Try
            conexion.Open()
            comando.Connection = conexion
            comando.CommandText = "SP_LISTADO_PREGUNTAS_NET " & Id_Evaluacion & "," & Id_Plantilla & "," & Id_Pais
            dr = comando.ExecuteReader()
            While dr.Read
                Indicador = New ObjetosBD.IndicadorOBD
                Indicador.Id_Indicador = dr.Item("Id_Indicador")
                Indicador.Descripcion = dr.Item("Descripcion")
                Indicador.Pregunta = dr.Item("Pregunta")
                ' Descrip_Respuesta goes to Descripcion_Respuesta, Conjunto_Respuestas to
                ' Conjunto_Respuesta and NotaAux to Comentario; the column and property names
                ' differ.
                Indicador.Descripcion_Respuesta = dr.Item("Descrip_Respuesta")
                Indicador.Conjunto_Respuesta = dr.Item("Conjunto_Respuestas")
                Indicador.Comentario = dr.Item("NotaAux")
                Indicador.Respuesta = dr.Item("Respuesta")
                Lista.Add(Indicador)
            End While
        Catch ex As Exception
            MensajeError(conexion.State, comando.CommandText)
            Throw ex
        Finally
            conexion.Close()
        End Try
        Return Lista
    End Function
    ''' <summary>
    ''' Loads the header data of one evaluation from SP_CARGA_DATOS_EVALUACION: description,
    ''' observation, both dates, and the institution, template and user.
    ''' </summary>
    Public Shared Function Listar_Antecedentes_Evaluacion(ByVal Id_Evaluacion As Long, ByVal Id_Pais As Integer) As Collection
        Dim cadenaConexion As String = StringConexion

        Dim conexion As New SqlConnection(cadenaConexion)
        Dim comando As New SqlCommand
        Dim Lista As New Collection
        Dim Evaluacion As ObjetosBD.EvaluacionOBD
        Dim dr As SqlDataReader
        Try
            conexion.Open()
            comando.Connection = conexion
            comando.CommandText = "SP_CARGA_DATOS_EVALUACION " & Id_Evaluacion & "," & Id_Pais
            dr = comando.ExecuteReader()
            While dr.Read
                Evaluacion = New ObjetosBD.EvaluacionOBD
                Evaluacion.Descripcion = dr.Item("Descripcion")
                Evaluacion.Observacion = dr.Item("Observacion")
                Evaluacion.Fecha_Evaluacion = dr.Item("Fecha_evaluacion")
                Evaluacion.Fecha_Contable = dr.Item("Fecha_contable")
                Evaluacion.NombreInstitucion = dr.Item("NombreInstitucion")
                Evaluacion.Id_Institucion = dr.Item("Id_Institucion")
                ' The Plantilla and Usuario columns fill NombrePlantilla and NombreUsuario, while
                ' the template's id comes separately from Id_Plantilla.
                Evaluacion.NombrePlantilla = dr.Item("Plantilla")
                Evaluacion.NombreUsuario = dr.Item("Usuario")
                Evaluacion.Id_Plantilla = dr.Item("Id_Plantilla")
                Lista.Add(Evaluacion)
            End While
        Catch ex As Exception
            MensajeError(conexion.State, comando.CommandText)
            Throw ex
        Finally
            conexion.Close()
        End Try
        Return Lista
    End Function
    ''' <summary>
    ''' Asks SP_VALIDA_EVALUACION for evaluations matching the institution, accounting date, country
    ''' and template, and returns each one's Id_Evaluacion and Estado. An empty Collection means the
    ''' procedure returned no rows.
    ''' </summary>
    Public Shared Function Valida_Evaluacion(ByVal Id_Institucion As Long, ByVal Fecha_Contable As String, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Dim cadenaConexion As String = StringConexion

        Dim conexion As New SqlConnection(cadenaConexion)
        Dim comando As New SqlCommand
        Dim Lista As New Collection
        Dim Evaluacion As ObjetosBD.EvaluacionOBD
        Dim dr As SqlDataReader
        Try
            conexion.Open()
            comando.Connection = conexion
            ' The procedure receives the country before the template, the reverse of this method's
            ' parameter order. Fecha_Contable travels as @Fecha_Contable, named inside the text.
            comando.CommandText = "SP_VALIDA_EVALUACION " & Id_Institucion & ",@Fecha_Contable," & Id_Pais & "," & Id_Plantilla
            ' If(Fecha_Contable, "") sends an empty string in place of Nothing, because a
            ' SqlParameter whose value is Nothing is not sent to the server.
            comando.Parameters.AddWithValue("@Fecha_Contable", If(Fecha_Contable, ""))
            dr = comando.ExecuteReader()
            While dr.Read
                Evaluacion = New ObjetosBD.EvaluacionOBD
                Evaluacion.Id_Evaluacion = dr.Item("Id_Evaluacion")
                Evaluacion.Estado = dr.Item("Estado")
                Lista.Add(Evaluacion)
            End While
        Catch ex As Exception
            MensajeError(conexion.State, comando.CommandText)
            Throw ex
        Finally
            conexion.Close()
        End Try
        Return Lista
    End Function
    ''' <summary>
    ''' Saves an evaluation through SP_GRABA_EVALUACION and returns the Id_Evaluacion rows it
    ''' produces. The staging rows written by Graba_Paso_Detalle_Evaluacion for the same Id_Usuario
    ''' must be in place before this call.
    ''' </summary>
    Public Shared Function Graba_Evaluacion(ByVal Id_Usuario As Integer, ByVal Id_Institucion As Integer, ByVal Fecha_Evaluacion As String, ByVal Fecha_Contable As String, ByVal Descripcion As String, ByVal Observacion As String, ByVal TipoEval As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Dim cadenaConexion As String = StringConexion

        Dim conexion As New SqlConnection(cadenaConexion)
        Dim comando As New SqlCommand
        Dim Lista As New Collection
        Dim Evaluacion As ObjetosBD.EvaluacionOBD
        Dim dr As SqlDataReader

        Try
            conexion.Open()
            comando.Connection = conexion
            ' The positions are user, institution, both dates, description, observation, type,
            ' template and country. The four texts are parameters, and the numbers are inlined.
            comando.CommandText = "SP_GRABA_EVALUACION " & Id_Usuario & "," & Id_Institucion & ",@Fecha_Evaluacion,@Fecha_Contable,@Descripcion,@Observacion," & TipoEval & "," & Id_Plantilla & "," & Id_Pais
            ' The dates travel as strings in whatever format the caller built, not as DateTime
            ' values.
            comando.Parameters.AddWithValue("@Fecha_Evaluacion", If(Fecha_Evaluacion, ""))
            comando.Parameters.AddWithValue("@Fecha_Contable", If(Fecha_Contable, ""))
            comando.Parameters.AddWithValue("@Descripcion", If(Descripcion, ""))
            comando.Parameters.AddWithValue("@Observacion", If(Observacion, ""))

            dr = comando.ExecuteReader()
            While dr.Read
                Evaluacion = New ObjetosBD.EvaluacionOBD
                Evaluacion.Id_Evaluacion = dr.Item("Id_Evaluacion")
                Lista.Add(Evaluacion)
            End While
        Catch ex As Exception
            MensajeError(conexion.State, comando.CommandText)
            Throw ex
        Finally
            conexion.Close()
        End Try
        Return Lista
    End Function
    ''' <summary>
    ''' Stages the account values (Paso_Detalle_Evaluacion_CuentaOBD) and variables
    ''' (Paso_Detalle_Evaluacion_VariableOBD) of the evaluation the user saves next, in place of
    ''' the user's earlier staged rows; SP_GRABA_EVALUACION takes them.
    ''' </summary>
    Public Shared Function Graba_Paso_Detalle_Evaluacion(ByVal Id_Usuario As Integer, ByVal Cuentas As Collection, ByVal Variables As Collection) As Boolean
        Dim conexion As New SqlConnection(StringConexion)
        Dim comando As New SqlCommand
        Try
            conexion.Open()
            comando.Connection = conexion
            ' @Id_Usuario is added once and stays on the command for both deletes and for every
            ' insert below.
            comando.Parameters.AddWithValue("@Id_Usuario", Id_Usuario)
            ' Clearing this user's earlier staged rows first leaves the tables holding only the
            ' collections passed in this call; other users' rows are untouched.
            comando.CommandText = "DELETE FROM Paso_Detalle_Evaluacion_Cuenta WHERE Id_Usuario=@Id_Usuario"
            comando.ExecuteNonQuery()
            comando.CommandText = "DELETE FROM Paso_Detalle_Evaluacion_Variable WHERE Id_Usuario=@Id_Usuario"
            comando.ExecuteNonQuery()
            ' These placeholder values only create the parameters, with types inferred from 0L, ""
            ' and 0.0, so that the loops just overwrite Value for each row.
            comando.Parameters.AddWithValue("@Id_Evaluacion", 0L)
            comando.Parameters.AddWithValue("@Codigo", "")
            comando.Parameters.AddWithValue("@Valor", 0.0)
            ' The same @Codigo parameter carries Id_Cuenta here and Id_Variable in the second
            ' insert.
            comando.CommandText = "INSERT INTO Paso_Detalle_Evaluacion_Cuenta (Id_Usuario,Id_Evaluacion,Id_Cuenta,Valor) VALUES (@Id_Usuario,@Id_Evaluacion,@Codigo,@Valor)"
            ' Every item must be a Paso_Detalle_Evaluacion_CuentaOBD, or the loop raises
            ' InvalidCastException. An empty Collection inserts nothing, while Nothing raises
            ' NullReferenceException.
            For Each Cuenta As ObjetosBD.Paso_Detalle_Evaluacion_CuentaOBD In Cuentas
                comando.Parameters("@Id_Evaluacion").Value = Cuenta.Id_Evaluacion
                comando.Parameters("@Codigo").Value = Cuenta.Id_Cuenta
                comando.Parameters("@Valor").Value = Cuenta.Valor
                ' Each row is its own statement with no enclosing transaction. An error midway
                ' therefore leaves the deletes and the rows inserted so far in place, and the
                ' exception is rethrown.
                comando.ExecuteNonQuery()
            Next
            ' Only CommandText changes here; the parameters keep the last account's values until
            ' the first variable overwrites them.
            comando.CommandText = "INSERT INTO Paso_Detalle_Evaluacion_Variable (Id_Usuario,Id_Evaluacion,Id_Variable,Valor) VALUES (@Id_Usuario,@Id_Evaluacion,@Codigo,@Valor)"
            For Each Variable As ObjetosBD.Paso_Detalle_Evaluacion_VariableOBD In Variables
                comando.Parameters("@Id_Evaluacion").Value = Variable.Id_Evaluacion
                comando.Parameters("@Codigo").Value = Variable.Id_Variable
                comando.Parameters("@Valor").Value = Variable.Valor
                comando.ExecuteNonQuery()
            Next
            ' True is returned only after both loops finish. Any failure passes through Catch and
            ' is rethrown, so this function never returns False.
            Return True
        Catch ex As Exception
            MensajeError(conexion.State, comando.CommandText)
            Throw ex
        Finally
            conexion.Close()
        End Try
    End Function
    ''' <summary>
    ''' Loads index rows for one evaluation and SubTipo from SP_CARGA_INDICES_EVALUACION, copying
    ''' Descrip1 to Descrip4 into Texto1 to Texto4 of an AuxiliaresOBD.
    ''' </summary>
    Public Shared Function Carga_Indices_Evaluacion(ByVal Id_Evaluacion As Long, ByVal SubTipo As Integer) As Collection
        Dim cadenaConexion As String = StringConexion

        Dim conexion As New SqlConnection(cadenaConexion)
        Dim comando As New SqlCommand
        Dim Lista As New Collection
        Dim Indice As ObjetosBD.AuxiliaresOBD
        Dim dr As SqlDataReader
        Try

            conexion.Open()
            comando.Connection = conexion
            comando.CommandText = "SP_CARGA_INDICES_EVALUACION " & Id_Evaluacion & "," & SubTipo
            dr = comando.ExecuteReader()
            While dr.Read
                Indice = New ObjetosBD.AuxiliaresOBD
                Indice.Texto1 = dr.Item("Descrip1")
                Indice.Texto2 = dr.Item("Descrip2")
                Indice.Texto3 = dr.Item("Descrip3")
                Indice.Texto4 = dr.Item("Descrip4")
                Lista.Add(Indice)
            End While
        Catch ex As Exception
            MensajeError(conexion.State, comando.CommandText)
            Throw ex
        Finally
            conexion.Close()
        End Try
        Return Lista
    End Function
    ''' <summary>
    ''' Loads the analysis of an evaluation from SP_MUESTRA_ANALISIS_NET, one IndicadorOBD per row
    ''' with its value, EstadoSemaforo, levels, averages, ranges and notes. Id_Indicador is a
    ''' string, so it is bound as a parameter rather than inlined.
    ''' </summary>
    Public Shared Function Muestra_Analisis_por_Indicador(ByVal Id_Evaluacion As Long, ByVal Id_Tipo_Evaluacion As Integer, ByVal Id_Indicador As String) As Collection
        Dim cadenaConexion As String = StringConexion

        Dim conexion As New SqlConnection(cadenaConexion)
        Dim comando As New SqlCommand
        Dim Lista As New Collection
        Dim Indicador As ObjetosBD.IndicadorOBD
        Dim dr As SqlDataReader
        Try
            conexion.Open()
            comando.Connection = conexion
            ' The placeholder @Id_Indicador is bound on the next line; If(..., "") turns Nothing
            ' into an empty string rather than an unsent parameter.
            comando.CommandText = "SP_MUESTRA_ANALISIS_NET " & Id_Evaluacion & "," & Id_Tipo_Evaluacion & ",@Id_Indicador"
            comando.Parameters.AddWithValue("@Id_Indicador", If(Id_Indicador, ""))
            dr = comando.ExecuteReader()
            While dr.Read
                Indicador = New ObjetosBD.IndicadorOBD
                Indicador.Id_Indicador = dr.Item("Id_Indicador")
                Indicador.Descripcion = dr.Item("Descripcion")
                Indicador.Comentario = dr.Item("Comentario")
                Indicador.Valor = dr.Item("Valor")
                Indicador.EstadoSemaforo = dr.Item("EstadoSemaforo")
                Indicador.Nivel1 = dr.Item("Nivel1")
                Indicador.Nivel2 = dr.Item("Nivel2")
                Indicador.Nivel3 = dr.Item("Nivel3")
                Indicador.Nivel4 = dr.Item("Nivel4")
                Indicador.Tipo = dr.Item("Tipo")
                Indicador.Subtipo = dr.Item("Subtipo")

                ' The column Promedio_General fills Promedio_Sector, and the column
                ' Promedio_Sector fills Promedio_Tipo_Institucion. The names cross over, so follow
                ' the column and not the property name when editing.
                Indicador.Promedio_Sector = dr.Item("Promedio_General")
                Indicador.Promedio_Tipo_Institucion = dr.Item("Promedio_Sector")

                Indicador.TipoRango = dr.Item("TipoRango")
                Indicador.Texto_Respuesta = dr.Item("Texto_Respuesta")
                Indicador.Inst_Prom_Sector = dr.Item("Inst_Prom_Sector")
                Indicador.Inst_Prom_Tipo_Institucion = dr.Item("Inst_Prom_Tipo_Institucion")
                Indicador.Fecha_Formato = dr.Item("Fecha_Formato")
                ' The columns RANGO_VERDE1 and RANGO_VERDE2 land in the generic Rango1 and Rango2.
                Indicador.Rango1 = dr.Item("RANGO_VERDE1")
                Indicador.Rango2 = dr.Item("RANGO_VERDE2")
                Indicador.Nota = dr.Item("Nota")
                Indicador.TextoSemaforo = dr.Item("TextoSemaforo")


                Lista.Add(Indicador)
            End While
        Catch ex As Exception
            MensajeError(conexion.State, comando.CommandText)
            Throw ex
        Finally
            conexion.Close()
        End Try
        Return Lista
    End Function
    ''' <summary>
    ''' Loads indicator rows from SP_CARGA_INDICADORES_PARA_ARBOL for an evaluation and an
    ''' Id_Indicador string, keeping the description, Nivel1 to Nivel4 and Nivel of each row.
    ''' </summary>
    Public Shared Function Carga_Indicadores_para_Arbol(ByVal Id_Evaluacion As Long, ByVal Id_Indicador As String) As Collection
        Dim cadenaConexion As String = StringConexion

        Dim conexion As New SqlConnection(cadenaConexion)
        Dim comando As New SqlCommand
        Dim Lista As New Collection
        Dim Indicador As ObjetosBD.IndicadorOBD
        Dim dr As SqlDataReader
        Try
            conexion.Open()
            comando.Connection = conexion
            comando.CommandText = "SP_CARGA_INDICADORES_PARA_ARBOL " & Id_Evaluacion & ",@Id_Indicador"
            comando.Parameters.AddWithValue("@Id_Indicador", If(Id_Indicador, ""))
            dr = comando.ExecuteReader()
            While dr.Read
                Indicador = New ObjetosBD.IndicadorOBD
                Indicador.Id_Indicador = dr.Item("Id_Indicador")
                Indicador.Descripcion = dr.Item("Descripcion")
                Indicador.Nivel1 = dr.Item("Nivel1")
                Indicador.Nivel2 = dr.Item("Nivel2")
                Indicador.Nivel3 = dr.Item("Nivel3")
                Indicador.Nivel4 = dr.Item("Nivel4")
                Indicador.Nivel = dr.Item("Nivel")
                Lista.Add(Indicador)
            End While
        Catch ex As Exception
            MensajeError(conexion.State, comando.CommandText)
            Throw ex
        Finally
            conexion.Close()
        End Try
        Return Lista
    End Function
    ''' <summary>
    ''' Lists evaluations of one institution and template for a country, evaluation type and user.
    ''' Each result keeps Id_Evaluacion and a display text.
    ''' </summary>
    Public Shared Function Fechas_Evaluaciones_Instituciones(ByVal Id_institucion As Integer, ByVal Id_plantilla As Integer, ByVal id_pais As Integer, ByVal Id_Tipo_Evaluacion As Integer, ByVal Id_Usuario As Integer) As Collection
        Dim cadenaConexion As String = StringConexion

        Dim conexion As New SqlConnection(cadenaConexion)
        Dim comando As New SqlCommand
        Dim Lista As New Collection
        Dim Evaluacion As ObjetosBD.EvaluacionOBD
        Dim dr As SqlDataReader
        Try
            conexion.Open()
            comando.Connection = conexion
            comando.CommandText = "SP_LISTA_FECHA_EVALUACION_INSTITUCION " & Id_institucion & "," & Id_plantilla & "," & id_pais & "," & Id_Tipo_Evaluacion & "," & Id_Usuario
            dr = comando.ExecuteReader()
            While dr.Read
                Evaluacion = New ObjetosBD.EvaluacionOBD
                Evaluacion.Id_Evaluacion = dr.Item("Id_Evaluacion")
                ' The & operator turns both columns into text joined by one space, so a Mes of "M"
                ' and an Año of "A" give "M A". Fecha_Contable carries this joined text here.
                Evaluacion.Fecha_Contable = dr.Item("Mes") & " " & dr.Item("Año")
                Lista.Add(Evaluacion)
            End While
        Catch ex As Exception
            MensajeError(conexion.State, comando.CommandText)
            Throw ex
        Finally
            conexion.Close()
        End Try
        Return Lista
    End Function
    ''' <summary>
    ''' Lists, for a template and country, each row's Fecha, Mes and Año as returned by
    ''' SP_LISTADO_FECHA_EVALUACION.
    ''' </summary>
    Public Shared Function Listado_Fecha_Evaluaciones(ByVal Id_plantilla As Integer, ByVal Id_pais As Integer) As Collection
        Dim cadenaConexion As String = StringConexion

        Dim conexion As New SqlConnection(cadenaConexion)
        Dim comando As New SqlCommand
        Dim Lista As New Collection
        Dim Evaluacion As ObjetosBD.EvaluacionOBD
        Dim dr As SqlDataReader
        Try
            conexion.Open()
            comando.Connection = conexion
            comando.CommandText = "SP_LISTADO_FECHA_EVALUACION " & Id_plantilla & "," & Id_pais
            dr = comando.ExecuteReader()
            While dr.Read
                Evaluacion = New ObjetosBD.EvaluacionOBD
                Evaluacion.Fecha = dr.Item("Fecha")
                Evaluacion.Mes = dr.Item("Mes")
                Evaluacion.Año = dr.Item("Año")
                Lista.Add(Evaluacion)
            End While
        Catch ex As Exception
            MensajeError(conexion.State, comando.CommandText)
            Throw ex
        Finally
            conexion.Close()
        End Try
        Return Lista
    End Function
    ''' <summary>
    ''' Lists evaluations of several institutions for a report. The Fecha string is a parameter,
    ''' while the user, template, country, cooperative type and federation are inlined in that
    ''' order.
    ''' </summary>
    Public Shared Function Listado_Informe_Distintas_Instituciones(ByVal Id_Usuario As Integer,
                                                                    ByVal Id_Plantilla As Integer,
                                                                    ByVal Id_Pais As Integer,
                                                                    ByVal Fecha As String,
                                                                    ByVal Id_Tipo_Cooperativa As Integer,
                                                                    ByVal Id_Federacion As Integer) As Collection
        Dim cadenaConexion As String = StringConexion

        Dim conexion As New SqlConnection(cadenaConexion)
        Dim comando As New SqlCommand
        Dim Lista As New Collection
        Dim Evaluacion As ObjetosBD.EvaluacionOBD
        Dim dr As SqlDataReader
        Try
            conexion.Open()
            comando.Connection = conexion
            comando.CommandText = "SP_LISTADO_INFORME_DISTINTAS_INSTITUCIONES " & Id_Usuario & "," & Id_Plantilla & "," & Id_Pais & ",@Fecha," & Id_Tipo_Cooperativa & "," & Id_Federacion
            comando.Parameters.AddWithValue("@Fecha", If(Fecha, ""))
            dr = comando.ExecuteReader()
            While dr.Read
                Evaluacion = New ObjetosBD.EvaluacionOBD
                Evaluacion.Fecha = dr.Item("Fecha")
                Evaluacion.Fecha_Contable = dr.Item("Fecha_Contable")
                Evaluacion.Id_Institucion = dr.Item("Id_Institucion")
                Evaluacion.Descripcion = dr.Item("Descripcion")
                Evaluacion.Id_Evaluacion = dr.Item("Id_Evaluacion")
                Lista.Add(Evaluacion)
            End While
        Catch ex As Exception
            MensajeError(conexion.State, comando.CommandText)
            Throw ex
        Finally
            conexion.Close()
        End Try
        Return Lista
    End Function
    ''' <summary>
    ''' Creates a consolidation through SP_CREA_CONSOLIDACION and returns the Id_Evaluacion rows it
    ''' produces.
    ''' </summary>
    Public Shared Function Crea_Consolidacion(ByVal Descripcion As String, _
                                              ByVal Fecha_Contable As String, _
                                              ByVal Instituciones As String, _
                                              ByVal Id_Usuario As Integer, _
                                              ByVal Id_Pais As Integer, _
                                              ByVal Id_Plantilla As Integer, _
                                              ByVal Descripcion_Tipo_Institucion As String) As Collection
        Dim cadenaConexion As String = StringConexion

        Dim conexion As New SqlConnection(cadenaConexion)
        Dim comando As New SqlCommand
        Dim Lista As New Collection
        Dim Evaluacion As ObjetosBD.EvaluacionOBD
        Dim dr As SqlDataReader
        Try
            conexion.Open()
            comando.Connection = conexion
            ' Here three parameters come first, followed by three inlined numbers and a final
            ' parameter; this order follows the procedure's positional list.
            comando.CommandText = "SP_CREA_CONSOLIDACION @Descripcion,@Fecha_Contable,@Instituciones," & Id_Usuario & "," & Id_Pais & "," & Id_Plantilla & ",@Descripcion_Tipo_Institucion"
            comando.Parameters.AddWithValue("@Descripcion", If(Descripcion, ""))
            comando.Parameters.AddWithValue("@Fecha_Contable", If(Fecha_Contable, ""))
            ' Instituciones is passed whole as one string, and its format is left entirely to the
            ' procedure.
            comando.Parameters.AddWithValue("@Instituciones", If(Instituciones, ""))
            comando.Parameters.AddWithValue("@Descripcion_Tipo_Institucion", If(Descripcion_Tipo_Institucion, ""))
            dr = comando.ExecuteReader()
            While dr.Read
                Evaluacion = New ObjetosBD.EvaluacionOBD
                Evaluacion.Id_Evaluacion = dr.Item("Id_Evaluacion")
                Lista.Add(Evaluacion)
            End While
        Catch ex As Exception
            MensajeError(conexion.State, comando.CommandText)
            Throw ex
        Finally
            conexion.Close()
        End Try
        Return Lista
    End Function
    ''' <summary>
    ''' Returns only the Id_Evaluacion of each row from SP_LISTADO_REEVALUACION, called with a date
    ''' string, template, country and TipoListado.
    ''' </summary>
    Public Shared Function Listado_Reevaluacion(ByVal Fecha As String, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer, ByVal TipoListado As Integer) As Collection
        Dim cadenaConexion As String = StringConexion

        Dim conexion As New SqlConnection(cadenaConexion)
        Dim comando As New SqlCommand
        Dim Lista As New Collection
        Dim Evaluacion As ObjetosBD.EvaluacionOBD
        Dim dr As SqlDataReader
        Try
            conexion.Open()
            comando.Connection = conexion
            ' The date string goes first as @Fecha, and the three numbers follow it.
            comando.CommandText = "SP_LISTADO_REEVALUACION @Fecha," & Id_Plantilla & "," & Id_Pais & "," & TipoListado
            comando.Parameters.AddWithValue("@Fecha", If(Fecha, ""))
            dr = comando.ExecuteReader()
            While dr.Read
                Evaluacion = New ObjetosBD.EvaluacionOBD
                Evaluacion.Id_Evaluacion = dr.Item("Id_Evaluacion")
                Lista.Add(Evaluacion)
            End While
        Catch ex As Exception
            MensajeError(conexion.State, comando.CommandText)
            Throw ex
        Finally
            conexion.Close()
        End Try
        Return Lista
    End Function
    ''' <summary>
    ''' Runs SP_GENERA_ANALISIS for an evaluation and a user. It returns True when ExecuteNonQuery
    ''' gives a non-zero result and otherwise the default False, as in Borra_Evaluacion.
    ''' </summary>
    Public Shared Function Genera_Analisis(ByVal Id_Evaluacion As Long, ByVal Id_Usuario As Integer) As Boolean
        Dim cadenaConexion As String = StringConexion

        Dim conexion As New SqlConnection(cadenaConexion)
        Dim comando As New SqlCommand
        Try
            conexion.Open()
            comando.Connection = conexion
            comando.CommandText = "SP_GENERA_ANALISIS " & Id_Evaluacion & "," & Id_Usuario
            If comando.ExecuteNonQuery() Then
                Return True
            End If
        Catch ex As Exception
            MensajeError(conexion.State, comando.CommandText)
            Throw ex
        Finally
            conexion.Close()
        End Try
    End Function
    ''' <summary>
    ''' Runs SP_PROCESO_REEVALUACION for one evaluation, with the same Boolean rule as
    ''' Genera_Analisis.
    ''' </summary>
    Public Shared Function Proceso_Reevaluacion(ByVal Id_Evaluacion As Long) As Boolean
        Dim cadenaConexion As String = StringConexion

        Dim conexion As New SqlConnection(cadenaConexion)
        Dim comando As New SqlCommand
        Try
            conexion.Open()
            comando.Connection = conexion
            comando.CommandText = "SP_PROCESO_REEVALUACION " & Id_Evaluacion
            If comando.ExecuteNonQuery() Then
                Return True
            End If
        Catch ex As Exception
            MensajeError(conexion.State, comando.CommandText)
            Throw ex
        Finally
            conexion.Close()
        End Try
    End Function
    ''' <summary>
    ''' Calls SP_BUSCA_EVALUACION_ANTERIOR with the accounting date string, institution, template
    ''' and country, and returns each row's id, Fecha_Contable and FECHA_MAS_UN_MES column.
    ''' </summary>
    Public Shared Function Busca_Evaluacion_Anterior(ByVal Fecha_Contable As String, ByVal Id_Institucion As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Dim cadenaConexion As String = StringConexion

        Dim conexion As New SqlConnection(cadenaConexion)
        Dim comando As New SqlCommand
        Dim Lista As New Collection
        Dim Evaluacion As ObjetosBD.EvaluacionOBD
        Dim dr As SqlDataReader
        Try
            conexion.Open()
            comando.Connection = conexion
            comando.CommandText = "SP_BUSCA_EVALUACION_ANTERIOR @Fecha_Contable," & Id_Institucion & "," & Id_Plantilla & "," & Id_Pais
            comando.Parameters.AddWithValue("@Fecha_Contable", If(Fecha_Contable, ""))
            dr = comando.ExecuteReader()
            While dr.Read
                Evaluacion = New ObjetosBD.EvaluacionOBD
                Evaluacion.Id_Evaluacion = dr.Item("Id_Evaluacion")
                Evaluacion.Fecha_Contable = dr.Item("Fecha_Contable")
                ' Fecha is filled from the FECHA_MAS_UN_MES column, not from a column named Fecha.
                Evaluacion.Fecha = dr.Item("FECHA_MAS_UN_MES")
                Lista.Add(Evaluacion)
            End While
        Catch ex As Exception
            MensajeError(conexion.State, comando.CommandText)
            Throw ex
        Finally
            conexion.Close()
        End Try
        ' An empty Collection here means the procedure returned no rows.
        Return Lista


    End Function
End Class
