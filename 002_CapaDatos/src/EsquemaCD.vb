' Lists and maintains the rows of the Esquema table for one plantilla, pais and schema type.
' Listar_Esquema issues a direct SELECT and copies six columns into EsquemaOBD objects in Orden
' sequence. Mantenedor_Esquema passes the same fields, plus scope and an operation code, to
' SP_MANTENEDOR_ESQUEMA. Each method opens its own connection, closes it in Finally, and routes
' failures through MensajeError before rethrowing.
Imports System.Data.SqlClient
Imports ObjetosBD

Public Class EsquemaCD
    Public Shared Function Listar_Esquema(ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer, ByVal Id_Tipo_Esquema As Integer) As Collection
        Dim StringConn As String = StringConexion
        Dim Conn As SqlConnection = New SqlConnection(StringConn)
        Dim Comm As SqlCommand = New SqlCommand
        Dim Oberesquema As EsquemaOBD
        Dim Reader As SqlDataReader

        Dim coBaresquema As New Collection

        Try
            Conn.Open()
            Comm.Connection = Conn
            ' The three filters are integers written into the query text. Because of "order by
            ' Orden", the Collection comes back sorted by that column.
            Comm.CommandText = "select * from Esquema where Id_Plantilla=" & Id_Plantilla & " and Id_Pais=" & Id_Pais & " and Id_Tipo_Esquema=" & Id_Tipo_Esquema & " order by Orden"
            Reader = Comm.ExecuteReader

            Do While Reader.Read
                Oberesquema = New EsquemaOBD
                Oberesquema.Id_Esquema = Reader.Item("Id_Esquema")
                Oberesquema.Descripcion = Reader.Item("Descripcion")
                Oberesquema.Id_Codigo = Reader.Item("Id_Codigo")
                Oberesquema.Id_Tipo_Esquema = Reader.Item("Id_Tipo_Esquema")
                ' Suma and Orden are read as stored; the callers decide what they mean.
                Oberesquema.Suma = Reader.Item("Suma")
                Oberesquema.Orden = Reader.Item("Orden")
                coBaresquema.Add(Oberesquema)
            Loop
            Return coBaresquema
        Catch ex As Exception
            MensajeError(Conn.State, Comm.CommandText)
            Throw ex
        Finally
            Conn.Close()
        End Try

    End Function

    ''' <summary>
    ''' The parameter order here follows the positional argument order of SP_MANTENEDOR_ESQUEMA in
    ''' the text below, with Tipo_Mantencion last.
    ''' </summary>
    Public Shared Function Mantenedor_Esquema(ByVal Id_Esquema As Integer, ByVal Descripcion As String, ByVal Id_Codigo As String, ByVal Id_Tipo_Esquema As Integer, ByVal Suma As Integer, ByVal Orden As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer, ByVal Tipo_Mantencion As Integer) As Boolean
        Dim StringConn As String = StringConexion
        Dim Conn As SqlConnection = New SqlConnection(StringConn)
        Dim Comm As SqlCommand = New SqlCommand
        Try
            Conn.Open()
            Comm.Connection = Conn
            ' Descripcion and Id_Codigo go as parameters; the six integers are spliced in. For
            ' example, Id_Esquema 7, type 1, Suma 0, Orden 3, plantilla 2, pais 1 and
            ' Tipo_Mantencion 1 give "SP_MANTENEDOR_ESQUEMA
            ' 7,@Descripcion,@Id_Codigo,1,0,3,2,1,1".
            Comm.CommandText = "SP_MANTENEDOR_ESQUEMA " & Id_Esquema & ",@Descripcion,@Id_Codigo," & Id_Tipo_Esquema & "," & Suma & "," & Orden & "," & Id_Plantilla & "," & Id_Pais & "," & Tipo_Mantencion
            Comm.Parameters.AddWithValue("@Descripcion", If(Descripcion, String.Empty))
            Comm.Parameters.AddWithValue("@Id_Codigo", If(Id_Codigo, String.Empty))
            ' A nonzero count returns True; zero leaves the default False.
            If Comm.ExecuteNonQuery Then
                Return True
            End If
        Catch ex As Exception
            MensajeError(Conn.State, Comm.CommandText)
            Throw ex
        Finally
            Conn.Close()
        End Try
    End Function

End Class
