' Reads and writes expectation and evaluation-indicator data in SQL Server through ADO.NET, with
' one shared method per query or stored procedure. Every method follows the same path. It opens a
' connection built from StringConexion and sets the command text, with numeric arguments
' concatenated into the text and string arguments bound as @ parameters. It then copies each row
' into a new ObjetosBD object and adds it to a 1-based Visual Basic Collection. On any exception,
' MensajeError receives the connection state and command text, the exception is rethrown, and the
' Finally block closes the connection. The methods share no state, so they can be called in any
' order.
Imports ObjetosBD

Public Class ExpectativasCD

    ''' <summary>
    ''' Returns the stored value and semaphore text and state of one indicator within one
    ''' evaluation, or an empty Collection when nothing matches.
    ''' </summary>
    Public Shared Function Listar_Valor_Indicador(ByVal Id_Evaluacion As Long, ByVal Id_Indicador As String) As Collection
        Dim cnn As String = StringConexion()
        Dim objetoConexion As New SqlClient.SqlConnection(cnn)
        Dim objetoComando As New SqlClient.SqlCommand
        Dim objetoListad As Detalle_Evaluacion_IndicadorOBD
        Dim objetoReader As SqlClient.SqlDataReader
        Dim objetoColeccion As New Collection

        Try
            objetoConexion.Open()
            objetoComando.Connection = objetoConexion
            ' The indicator is matched only when it belongs to the same country and template as
            ' the evaluation, so an indicator id from another template yields no row even if a
            ' detail row exists.
            objetoComando.CommandText = "select I.Id_Indicador,I.Descripcion,D.Valor,TextoSemaforo,EstadoSemaforo from detalle_evaluacion_indicador D, Indicador I, Evaluacion E where  I.Id_Pais	=E.Id_Pais " & _
            "and  I.Id_Plantilla	=E.Id_Plantilla and  D.Id_Evaluacion	=E.Id_Evaluacion and  D.Id_Indicador  =I.Id_Indicador " & _
            "and  E.Id_Evaluacion =" & Id_Evaluacion & " and   I.Id_Indicador  =@Id_Indicador"
            ' A Nothing indicator id is sent as an empty string rather than DBNull, so the query
            ' still runs and simply matches indicators whose id is empty.
            objetoComando.Parameters.AddWithValue("@Id_Indicador", If(Id_Indicador, String.Empty))
            objetoReader = objetoComando.ExecuteReader()
            ' Each row becomes its own object; closing the connection in Finally also ends the
            ' open reader, which is never closed separately.
            While objetoReader.Read()
                objetoListad = New Detalle_Evaluacion_IndicadorOBD
                objetoListad.Id_Indicador = objetoReader.Item("Id_Indicador")
                objetoListad.Descripcion = objetoReader.Item("Descripcion")
                objetoListad.Valor = objetoReader.Item("Valor")
                objetoListad.TextoSemaforo = objetoReader.Item("TextoSemaforo")
                objetoListad.EstadoSemaforo = objetoReader.Item("EstadoSemaforo")
                objetoColeccion.Add(objetoListad)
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
    ''' Runs SP_MANTENEDOR_EXPECTATIVAS for one expectation. TipoMantencion is passed through
    ''' unchanged, so which operation happens is decided by the procedure. Dates travel as strings,
    ''' so their format must be one the procedure accepts.
    ''' </summary>
    Public Shared Function Mantenedor_Expectativas(ByVal Id_Expectativa As Integer, ByVal Descripcion As String, ByVal Comentario As String, ByVal Fecha_Creacion As String, ByVal _
    Fecha_Espectativa As String, ByVal Fecha_Contable1 As String, ByVal Fecha_Contable2 As String, ByVal Fecha_Contable3 As String, ByVal Fecha_Contable4 As String, ByVal Id_Institucion As Integer, ByVal Id_Usuario As Integer, ByVal _
    Id_Plantilla As Integer, ByVal Id_Pais As Integer, ByVal TipoMantencion As Integer) As Collection
        Dim cnn As String = StringConexion()
        Dim objetoConexion As New SqlClient.SqlConnection(cnn)
        Dim objetoComando As New SqlClient.SqlCommand
        Dim objetoExpectativa As ExpectativaOBD
        Dim objetoReader As SqlClient.SqlDataReader
        Dim objetoColeccion As New Collection

        Try
            objetoConexion.Open()
            objetoComando.Connection = objetoConexion
            ' The procedure name alone at the start of the batch executes it, and arguments bind
            ' by position. Moving a value here breaks the call unless the procedure's parameter
            ' order changes with it.
            objetoComando.CommandText = "SP_MANTENEDOR_EXPECTATIVAS " & Id_Expectativa & ",@Descripcion,@Comentario,@Fecha_Creacion,@Fecha_Espectativa,@Fecha_Contable1,@Fecha_Contable2,@Fecha_Contable3,@Fecha_Contable4," & Id_Institucion & "," & Id_Usuario & "," & Id_Plantilla & "," & Id_Pais & "," & TipoMantencion
            objetoComando.Parameters.AddWithValue("@Descripcion", If(Descripcion, String.Empty))
            objetoComando.Parameters.AddWithValue("@Comentario", If(Comentario, String.Empty))
            objetoComando.Parameters.AddWithValue("@Fecha_Creacion", If(Fecha_Creacion, String.Empty))
            objetoComando.Parameters.AddWithValue("@Fecha_Espectativa", If(Fecha_Espectativa, String.Empty))
            objetoComando.Parameters.AddWithValue("@Fecha_Contable1", If(Fecha_Contable1, String.Empty))
            objetoComando.Parameters.AddWithValue("@Fecha_Contable2", If(Fecha_Contable2, String.Empty))
            objetoComando.Parameters.AddWithValue("@Fecha_Contable3", If(Fecha_Contable3, String.Empty))
            objetoComando.Parameters.AddWithValue("@Fecha_Contable4", If(Fecha_Contable4, String.Empty))
            ' ExecuteReader is used instead of ExecuteNonQuery because the procedure's result rows
            ' carry Id_Expectativa, for example the id of a newly created record.
            objetoReader = objetoComando.ExecuteReader()
            While objetoReader.Read()
                objetoExpectativa = New ExpectativaOBD
                ' Only the id is filled; every other property of the returned objects keeps its
                ' default value.
                objetoExpectativa.Id_Expectativa = objetoReader.Item("Id_Expectativa")
                objetoColeccion.Add(objetoExpectativa)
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
    ''' Lists one user's expectations in one country, joined to their institution, oldest creation
    ''' date first and then by expectation date.
    ''' </summary>
    Public Shared Function Listar_Expectativas(ByVal Id_Usuario As Integer, ByVal Id_Pais As Integer) As Collection
        Dim cnn As String = StringConexion()
        Dim objetoConexion As New SqlClient.SqlConnection(cnn)
        Dim objetoComando As New SqlClient.SqlCommand
        Dim objetoExpectativa As ExpectativaOBD
        Dim objetoReader As SqlClient.SqlDataReader
        Dim objetoColeccion As New Collection

        Try
            objetoConexion.Open()
            objetoComando.Connection = objetoConexion
            ' The institution name is aliased Descripcion_Institucion so it does not collide with
            ' E.Descripcion when the reader looks up the column "Descripcion" by name.
            objetoComando.CommandText = " SELECT Id_Expectativa,E.Descripcion,Comentario,Fecha_Creacion, Fecha_Expectativa,Fecha_Contable1,Fecha_Contable2,Fecha_Contable3,Fecha_Contable4, Id_Plantilla,Descripcion_Institucion=I.Descripcion " & _
            "FROM EXPECTATIVA E, INSTITUCION I  where E.Id_Institucion=I.Id_Institucion and E.Id_Pais=I.Id_Pais and Id_Usuario=" & Id_Usuario & " and E.Id_Pais=" & Id_Pais & " order by fecha_Creacion,Fecha_Expectativa"
            objetoReader = objetoComando.ExecuteReader()
            While objetoReader.Read()
                objetoExpectativa = New ExpectativaOBD
                objetoExpectativa.Id_Expectativa = objetoReader.Item("Id_Expectativa")
                objetoExpectativa.Descripcion = objetoReader.Item("Descripcion")
                objetoExpectativa.Fecha_Creacion = objetoReader.Item("Fecha_Creacion")
                objetoExpectativa.Fecha_Expectativa = objetoReader.Item("Fecha_Expectativa")
                objetoExpectativa.Id_Plantilla = objetoReader.Item("Id_Plantilla")
                objetoExpectativa.Descripcion_Institucion = objetoReader.Item("Descripcion_Institucion")
                objetoColeccion.Add(objetoExpectativa)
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
    ''' Passes four evaluation ids to SP_LISTAR_CUENTAS_EXPECTATIVAS and returns one CuentaOBD per
    ''' account row, holding the four values side by side.
    ''' </summary>
    Public Shared Function Listar_Cuentas_Expectativas(ByVal Id_Evaluacion1 As Long, ByVal Id_Evaluacion2 As Long, ByVal Id_Evaluacion3 As Long, ByVal Id_Evaluacion4 As Long) As Collection
        Dim cnn As String = StringConexion()
        Dim objetoConexion As New SqlClient.SqlConnection(cnn)
        Dim objetoComando As New SqlClient.SqlCommand
        Dim objetoListar As CuentaOBD
        Dim objetoReader As SqlClient.SqlDataReader
        Dim objetoColeccion As New Collection

        Try
            objetoConexion.Open()
            objetoComando.Connection = objetoConexion
            ' The ids are written as literals in the same order as Valor1 to Valor4 in the result,
            ' so swapping arguments swaps the columns a caller sees.
            objetoComando.CommandText = "SP_LISTAR_CUENTAS_EXPECTATIVAS " & Id_Evaluacion1 & "," & Id_Evaluacion2 & "," & Id_Evaluacion3 & "," & Id_Evaluacion4
            objetoReader = objetoComando.ExecuteReader()
            While objetoReader.Read()
                objetoListar = New CuentaOBD
                objetoListar.Id_Cuenta = objetoReader.Item("Id_Cuenta")
                objetoListar.Descripcion = objetoReader.Item("Descripcion")
                ' The procedure's column is named Tipo while the property is Tipo_Cuenta, and
                ' Valor1 fills the unsuffixed Valor property.
                objetoListar.Tipo_Cuenta = objetoReader.Item("Tipo")
                objetoListar.Valor = objetoReader.Item("Valor1")
                objetoListar.Valor2 = objetoReader.Item("Valor2")
                objetoListar.Valor3 = objetoReader.Item("Valor3")
                objetoListar.Valor4 = objetoReader.Item("Valor4")
                objetoColeccion.Add(objetoListar)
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
    ''' Like Listar_Cuentas_Expectativas but for indicators. It adds a semaphore text and state for
    ''' each of the four evaluations and passes the Indicadores string to the procedure, which alone
    ''' decides how that string filters the rows.
    ''' </summary>
    Public Shared Function Listar_Indicadores_Expectativas(ByVal Id_Evaluacion1 As Long, ByVal Id_Evaluacion2 As Long, ByVal Id_Evaluacion3 As Long, ByVal Id_Evaluacion4 As Long, ByVal Indicadores As String) As Collection
        Dim cnn As String = StringConexion()
        Dim objetoConexion As New SqlClient.SqlConnection(cnn)
        Dim objetoComando As New SqlClient.SqlCommand
        Dim objetoListar As Detalle_Evaluacion_IndicadorOBD
        Dim objetoReader As SqlClient.SqlDataReader
        Dim objetoColeccion As New Collection

        Try
            objetoConexion.Open()
            objetoComando.Connection = objetoConexion
            objetoComando.CommandText = "SP_LISTAR_INDICADORES_EXPECTATIVAS " & Id_Evaluacion1 & "," & Id_Evaluacion2 & "," & Id_Evaluacion3 & "," & Id_Evaluacion4 & ",@Indicadores"
            objetoComando.Parameters.AddWithValue("@Indicadores", If(Indicadores, String.Empty))
            objetoReader = objetoComando.ExecuteReader()
            While objetoReader.Read()
                objetoListar = New Detalle_Evaluacion_IndicadorOBD
                objetoListar.Id_Indicador = objetoReader.Item("Id_Indicador")
                objetoListar.Descripcion = objetoReader.Item("Descripcion")
                ' Columns suffixed 1 go to the unsuffixed properties (Valor, TextoSemaforo,
                ' EstadoSemaforo), and suffixes 2 to 4 map to the matching property suffixes.
                objetoListar.Valor = objetoReader.Item("Valor1")
                objetoListar.Valor2 = objetoReader.Item("Valor2")
                objetoListar.Valor3 = objetoReader.Item("Valor3")
                objetoListar.Valor4 = objetoReader.Item("Valor4")
                objetoListar.TextoSemaforo = objetoReader.Item("TextoSemaforo1")
                objetoListar.TextoSemaforo2 = objetoReader.Item("TextoSemaforo2")
                objetoListar.TextoSemaforo3 = objetoReader.Item("TextoSemaforo3")
                objetoListar.TextoSemaforo4 = objetoReader.Item("TextoSemaforo4")
                objetoListar.EstadoSemaforo = objetoReader.Item("EstadoSemaforo1")
                objetoListar.EstadoSemaforo2 = objetoReader.Item("EstadoSemaforo2")
                objetoListar.EstadoSemaforo3 = objetoReader.Item("EstadoSemaforo3")
                objetoListar.EstadoSemaforo4 = objetoReader.Item("EstadoSemaforo4")
                objetoColeccion.Add(objetoListar)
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
