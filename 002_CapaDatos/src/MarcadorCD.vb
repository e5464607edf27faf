' Reads, maintains and generates markers for a user, plantilla and country, mapping each result
' row onto ObjetosBD.MarcadorOBD objects in a VB Collection. Different methods fill different
' subsets of that object: the list gives summary fields, the single lookup gives messages and
' code, and generation gives text and a value. Every method opens its own connection and closes it
' in Finally. On error, each hands the connection state and command text to MensajeError before
' rethrowing.
Imports System.Data.SqlClient
Imports System.Web
Public Class MarcadorCD
    Public Shared Function Listar_Marcadores(ByVal Id_Usuario As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection

        Dim cn As New SqlConnection(StringConexion)
        Dim cm As New SqlCommand()
        Dim lista As New Collection()
        Dim dr As SqlDataReader
        Dim MOBD As ObjetosBD.MarcadorOBD

        Try
            cn.Open()
            cm.Connection = cn
            ' Returns the summary view of each marker; Descripcion2 is read here and in no other
            ' method of this class.
            cm.CommandText = "SP_LISTADO_MARCADORES " & Id_Usuario & "," & Id_Plantilla & "," & Id_Pais

            dr = cm.ExecuteReader

            While dr.Read
                MOBD = New ObjetosBD.MarcadorOBD
                MOBD.Id_Marcador = dr("Id_Marcador")
                MOBD.Descripcion = dr("Descripcion")
                MOBD.Id_Tipo_Marcador = dr("Id_Tipo_Marcador")
                MOBD.Descripcion2 = dr("Descripcion2")
                lista.Add(MOBD)
            End While

        Catch ex As System.Exception
            MensajeError(cn.State, cm.CommandText)
            Throw ex
        Finally
            cn.Close()
        End Try
        Return lista
    End Function

    Public Shared Function Listar_Marcador(ByVal Id_Marcador As String, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer, ByVal Id_usuario As Integer) As Collection
        Dim cn As New SqlConnection(StringConexion)
        Dim cm As New SqlCommand()
        Dim lista As New Collection()
        Dim dr As SqlDataReader
        Dim MOBD As ObjetosBD.MarcadorOBD

        Try
            cn.Open()
            cm.Connection = cn
            ' Id_Marcador is a string, so it goes in as a parameter while the numeric filters are
            ' inlined. The result is an empty Collection when no marker matches this user,
            ' plantilla and country.
            cm.CommandText = "select * from Marcador where Id_Marcador=@Id_Marcador and Id_Plantilla=" & Id_Plantilla & " and Id_Pais=" & Id_Pais & " and Id_usuario = " & Id_usuario
            cm.Parameters.AddWithValue("@Id_Marcador", If(Id_Marcador, ""))


            dr = cm.ExecuteReader

            While dr.Read
                MOBD = New ObjetosBD.MarcadorOBD
                MOBD.Id_Marcador = dr("Id_Marcador")
                MOBD.Descripcion = dr("Descripcion")
                MOBD.Msg1 = dr("Msg1")
                MOBD.Msg2 = dr("Msg2")
                MOBD.Msg3 = dr("Msg3")
                MOBD.Id_Codigo = dr("Id_Codigo")
                MOBD.Id_Tipo_Marcador = dr("Id_Tipo_Marcador")
                lista.Add(MOBD)
            End While

        Catch ex As System.Exception
            MensajeError(cn.State, cm.CommandText)
            Throw ex
        Finally
            cn.Close()
        End Try
        Return lista
    End Function

    Public Shared Function Mantenedor_Marcador(ByVal Id_Marcador As String, ByVal Descripcion As String, ByVal Msg1 As String, ByVal Msg2 As String, ByVal Msg3 As String, _
                                              ByVal Id_Codigo As String, ByVal Id_Tipo_Marcador As Integer, ByVal Id_Usuario As Integer, _
                                              ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer, ByVal Tipo_Mantencion As Integer) As Boolean
        Dim cn As New SqlConnection(StringConexion)
        Dim cm As New SqlCommand()

        Try
            cn.Open()
            cm.Connection = cn

            ' The six string values bind by name to placeholders, with each Nothing sent as an
            ' empty string; the numeric type, user, plantilla, country and Tipo_Mantencion follow
            ' as literals.
            cm.CommandText = "SP_MANTENEDOR_MARCADOR @Id_Marcador,@Descripcion,@Msg1,@Msg2,@Msg3,@Id_Codigo" & _
                "," & Id_Tipo_Marcador & "," & Id_Usuario & "," & Id_Plantilla & "," & Id_Pais & "," & Tipo_Mantencion
            cm.Parameters.AddWithValue("@Id_Marcador", If(Id_Marcador, ""))
            cm.Parameters.AddWithValue("@Descripcion", If(Descripcion, ""))
            cm.Parameters.AddWithValue("@Msg1", If(Msg1, ""))
            cm.Parameters.AddWithValue("@Msg2", If(Msg2, ""))
            cm.Parameters.AddWithValue("@Msg3", If(Msg3, ""))
            cm.Parameters.AddWithValue("@Id_Codigo", If(Id_Codigo, ""))

            ' Returns True on any nonzero row count; when the procedure reports zero, the function
            ' returns the default False after Finally closes the connection.
            If (cm.ExecuteNonQuery <> 0) Then
                Return True
            End If
        Catch ex As System.Exception
            MensajeError(cn.State, cm.CommandText)
            Throw ex
        Finally
            cn.Close()
        End Try

    End Function

    Public Shared Function Genera_Marcadores(ByVal Id_Evaluacion1 As Long, ByVal Id_Evaluacion2 As Long, ByVal Id_Institucion As Integer, _
                                             ByVal Id_Usuario As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Dim cn As New SqlConnection(StringConexion)
        Dim cm As New SqlCommand()
        Dim lista As New Collection()
        Dim dr As SqlDataReader
        Dim MOBD As ObjetosBD.MarcadorOBD

        Try
            cn.Open()
            cm.Connection = cn
            ' Both evaluation ids are Long and are inlined in order, e.g. SP_GENERA_MARCADORES
            ' 101,102,4,7,3,1, so swapping the first two arguments changes the call.
            cm.CommandText = "SP_GENERA_MARCADORES " & Id_Evaluacion1 & "," & Id_Evaluacion2 & "," & Id_Institucion & "," & Id_Usuario & "," & Id_Plantilla & "," & Id_Pais

            dr = cm.ExecuteReader

            While dr.Read
                MOBD = New ObjetosBD.MarcadorOBD
                MOBD.Id_Marcador = dr("Id_Marcador")
                MOBD.Texto = dr("Texto")
                ' IIf evaluates both branches, which is harmless here because each only reads the
                ' same column. A DBNull Numerico stores the string NULL in Valor, while a value
                ' such as 12.5 is stored unchanged as an Object.
                MOBD.Valor = IIf(IsDBNull(dr("Numerico")), "NULL", dr("Numerico"))
                lista.Add(MOBD)
            End While

        Catch ex As System.Exception
            MensajeError(cn.State, cm.CommandText)
            Throw ex
        Finally
            cn.Close()
        End Try
        Return lista


    End Function
End Class
