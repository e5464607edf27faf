Imports System.Data.SqlClient
Imports ObjetosBD
''' <summary>
''' Reads and writes cooperative institutions in SQL Server, turning each result row into an
''' InstitucionOBD gathered in a Visual Basic Collection. Every method opens its own connection from
''' StringConexion, builds its command text by joining integer arguments into the string, and closes
''' the connection in Finally on both success and failure. On any error it passes the connection
''' state and command text to MensajeError and then throws the exception again. The listing methods
''' return a Collection, which is empty when no row matches, and the maintenance method returns a
''' Boolean.
''' </summary>
Public Class CooperativaCD
    ''' <summary>
    ''' All five arguments are positional in SP_LISTADO_COOPERATIVAS and must keep this order.
    ''' </summary>
    Public Shared Function Listar_Cooperativas(ByVal Id_Pais As Integer, ByVal Id_federacion As Integer, ByVal Id_Tipo_Cooperativa As Integer, ByVal Permitir_Bloqueo As Integer, ByVal Orden As Integer) As Collection
        ' The connection string is read fresh on each call, and no connection is kept open between
        ' calls.
        Dim StrConex As String = StringConexion
        Dim Sql As New SqlConnection(StrConex)
        Dim SqlCmd As New SqlCommand
        Dim Dr As SqlDataReader
        Dim Col As New Collection
        ' A new instance is assigned for every row. If one object were reused, every entry in the
        ' collection would point to the same last row.
        Dim obj As InstitucionOBD
        Try
            Sql.Open()
            SqlCmd.Connection = Sql
            ' With arguments 1,3,0,1,2 this becomes "SP_LISTADO_COOPERATIVAS 1,3,0,1,2", which
            ' runs as a text batch that calls the procedure by name.
            SqlCmd.CommandText = "SP_LISTADO_COOPERATIVAS " & Id_Pais & "," & Id_federacion & "," & Id_Tipo_Cooperativa & "," & Permitir_Bloqueo & "," & Orden
            Dr = SqlCmd.ExecuteReader
            While Dr.Read
                obj = New InstitucionOBD
                ' Each of these columns must come back from the procedure under exactly these
                ' names, or the read throws.
                obj.Id_Institucion = Dr("Id_Institucion")
                obj.Descripcion = Dr("Desc_Inst")
                obj.Descripcion_TipoCooperativas = Dr("Desc_TipoCoop")
                obj.Descripcion_Federacion = Dr("Desc_Feder")
                obj.Id_Tipo_Cooperativa = Dr("Id_Tipo_Cooperativa")
                obj.Id_Federacion = Dr("Id_Federacion")
                obj.Acronimo = Dr("Acronimo")
                obj.Codigo_Auxiliar = Dr("Codigo_Auxiliar")
                obj.Permitir_Bloqueo = Dr("Permitir_Bloqueo")
                ' Items keep the reader's row order and are indexed from 1, as Collection always
                ' is.
                Col.Add(obj)
            End While

        Catch ex As Exception
            ' The state is read before Finally closes the connection. It shows Closed if Open
            ' itself failed, and Open if the command or a column read failed.
            Call MensajeError(Sql.State, SqlCmd.CommandText)
            Throw ex
        Finally
            ' Close also runs when Open threw, and closing a connection that was never opened
            ' raises no error.
            Sql.Close()
        End Try
        ' This is reached only when nothing was thrown, so a partly filled collection is never
        ' returned.
        Return Col
    End Function

    ''' <summary>
    ''' TipoMantencion is passed through unchanged, so what each value does is decided entirely by
    ''' the procedure.
    ''' </summary>
    Public Shared Function Mantenedor_Cooperativas( _
                                                     ByVal Id_Institucion As Integer, _
                                                     ByVal Descripcion As String, _
                                                     ByVal Id_Tipo_Cooperativa As Integer, _
                                                     ByVal Id_Federacion As Integer, _
                                                     ByVal Id_pais As Integer, _
                                                     ByVal Permitir_Bloqueo As Integer, _
                                                     ByVal Acronimo As String, _
                                                     ByVal Codigo_Auxiliar As String, _
                                                     ByVal TipoMantencion As Integer) As Boolean
        Dim StrConex As String = StringConexion
        Dim Sql As New SqlConnection(StrConex)
        Dim SqlCmd As New SqlCommand
        Dim Filas As Integer
        Try
            Sql.Open()
            SqlCmd.Connection = Sql
            ' TipoMantencion is sent seventh, before @Acronimo and @Codigo_Auxiliar. This differs
            ' from the order of this method's parameters, and it must match the procedure, not the
            ' method.
            SqlCmd.CommandText = "SP_MANTENEDOR_COOPERATIVAS " & _
                                                Id_Institucion & "," & _
                                                "@Descripcion," & _
                                                Id_Tipo_Cooperativa & "," & _
                                                Id_Federacion & "," & _
                                                Id_pais & "," & _
                                                Permitir_Bloqueo & "," & _
                                                TipoMantencion & "," & _
                                                "@Acronimo," & _
                                                "@Codigo_Auxiliar"
            ' Nothing in any string argument is sent as "", never as NULL.
            SqlCmd.Parameters.AddWithValue("@Descripcion", If(Descripcion, ""))
            SqlCmd.Parameters.AddWithValue("@Acronimo", If(Acronimo, ""))
            SqlCmd.Parameters.AddWithValue("@Codigo_Auxiliar", If(Codigo_Auxiliar, ""))
            ' ExecuteNonQuery gives the affected row count, or -1 when no count is reported.
            ' Because -1 is nonzero, the check below treats it as success.
            Filas = SqlCmd.ExecuteNonQuery
            ' Nonzero count gives True. Zero rows skips the Return, so the function yields False.
            If Filas Then Return True
        Catch ex As Exception
            ' As in the other methods, the command text logged here holds the parameter names
            ' rather than the string values.
            Call MensajeError(Sql.State, SqlCmd.CommandText)
            Throw ex
        Finally
            Sql.Close()
        End Try
    End Function


    ''' <summary>
    ''' Only Id_Institucion and Descripcion are set on each object, so every other property keeps
    ''' its default value.
    ''' </summary>
    Public Shared Function Listar_Cooperativas_por_Pais(ByVal Id_Pais As Integer) As Collection
        Dim StrConex As String = StringConexion
        Dim Sql As New SqlConnection(StrConex)
        Dim SqlCmd As New SqlCommand
        Dim Dr As SqlDataReader
        Dim Col As New Collection
        Dim Cooperativa As InstitucionOBD
        Try
            Sql.Open()
            SqlCmd.Connection = Sql
            ' All columns are selected, but only Id_Institucion and Descripcion are loaded. Rows
            ' come back alphabetically by descripcion.
            SqlCmd.CommandText = "Select * from Institucion where Id_Tipo_Institucion=2 AND id_pais=" & Id_Pais & " order by descripcion"
            Dr = SqlCmd.ExecuteReader
            While Dr.Read
                Cooperativa = New InstitucionOBD
                Cooperativa.Id_Institucion = Dr("Id_Institucion")
                Cooperativa.Descripcion = Dr("Descripcion")
                Col.Add(Cooperativa)
            End While
        Catch ex As Exception
            Call MensajeError(Sql.State, SqlCmd.CommandText)
            Throw ex
        Finally
            ' Close runs whether or not the query succeeded.
            Sql.Close()
        End Try
        Return Col
    End Function


    ''' <summary>
    ''' The federation comes first in the parameter list but second in the WHERE clause, and
    ''' positional callers must follow the parameter order.
    ''' </summary>
    Public Shared Function Listar_Cooperativas_por_Federacion(ByVal Id_Federacion As Integer, ByVal Id_Pais As Integer) As Collection
        Dim StrConex As String = StringConexion
        Dim Sql As New SqlConnection(StrConex)
        Dim SqlCmd As New SqlCommand
        Dim Dr As SqlDataReader
        Dim Col As New Collection
        Dim Cooperativa As InstitucionOBD
        Try
            Sql.Open()
            SqlCmd.Connection = Sql
            ' Same filter as Listar_Cooperativas_por_Pais, further narrowed to one federation. An
            ' unknown federation gives an empty collection.
            SqlCmd.CommandText = "Select * from Institucion where Id_Tipo_Institucion=2 AND id_pais=" & Id_Pais & " and id_federacion=" & Id_Federacion & " order by descripcion"
            Dr = SqlCmd.ExecuteReader
            While Dr.Read
                Cooperativa = New InstitucionOBD
                Cooperativa.Id_Institucion = Dr("Id_Institucion")
                Cooperativa.Descripcion = Dr("Descripcion")
                Col.Add(Cooperativa)
            End While
        Catch ex As Exception
            Call MensajeError(Sql.State, SqlCmd.CommandText)
            Throw ex
        Finally
            Sql.Close()
        End Try
        ' The collection is returned only after every row has been read and no exception was
        ' thrown.
        Return Col
    End Function

End Class
