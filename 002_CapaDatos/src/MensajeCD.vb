' Reads and writes message records and their message types for a country, using a new
' SqlConnection on each call. Each method opens a connection from the shared StringConexion and
' runs one query or stored procedure. The list methods copy each reader row into an ObjetosBD
' object added to a VB Collection, while the maintenance method reports whether any rows were
' affected. On failure, MensajeError receives the connection state and the command text, and the
' exception is rethrown; the Finally block closes the connection on both paths. No state is kept
' between calls, so the methods can be called in any order.
Imports System.Data.SqlClient
Imports ObjetosBD
Imports System.data
Public Class MensajeCD
    ''' <summary>
    ''' Returns every message type ordered by id as Tipo_MensajeOBD items in a Collection indexed
    ''' from 1; an empty table gives an empty Collection.
    ''' </summary>
    Public Shared Function Listar_Tipo_Mensaje() As Collection

        Dim cnn As SqlConnection
        Dim cmd As SqlCommand
        Dim dr As SqlDataReader

        Dim lst As New Collection

        Dim sConexion As String
        sConexion = StringConexion
        cnn = New SqlConnection(sConexion)
        cmd = New SqlCommand()
        Try
            cnn.Open()
            cmd.Connection = cnn
            cmd.CommandText = "select * from tipo_mensaje order by id_tipo_mensaje"

            dr = cmd.ExecuteReader

            Do While dr.Read
                Dim mvars As New ObjetosBD.Tipo_MensajeOBD

                mvars.Id_Tipo_Mensaje = dr.Item("Id_Tipo_Mensaje")
                mvars.Descripcion = dr.Item("Descripcion")

                lst.Add(mvars)

            Loop
        Catch ex As Exception
            MensajeError(cnn.State, cmd.CommandText)
            Throw ex
        Finally
            cnn.Close()
        End Try
        Return lst
    End Function
    Public Shared Function Listar_Mensaje(ByVal Id_Pais As Integer) As Collection

        Dim cnn As SqlConnection
        Dim cmd As SqlCommand
        Dim dr As SqlDataReader

        Dim lst As New Collection

        Dim sConexion As String
        sConexion = StringConexion
        cnn = New SqlConnection(sConexion)
        cmd = New SqlCommand()
        Try
            cnn.Open()
            cmd.Connection = cnn
            ' Id_Pais is an Integer, so it is written straight into the text: Id_Pais 3 gives
            ' "select * from Mensaje where id_Pais=3 order by id_mensaje desc", which lists the
            ' highest message id first.
            cmd.CommandText = "select * from Mensaje where id_Pais=" & Id_Pais & " order by id_mensaje desc"

            dr = cmd.ExecuteReader

            Do While dr.Read
                Dim mvars As New ObjetosBD.MensajeOBD

                ' All five columns are copied here, unlike Busca_Mensaje, which fills only
                ' Descripcion and Texto.
                mvars.Id_Mensaje = dr.Item("Id_Mensaje")
                mvars.Descripcion = dr.Item("Descripcion")
                mvars.Texto = dr.Item("Texto")
                mvars.Id_Tipo_Mensaje = dr.Item("Id_Tipo_Mensaje")
                mvars.Estado = dr.Item("Estado")

                lst.Add(mvars)

            Loop
        Catch ex As Exception
            MensajeError(cnn.State, cmd.CommandText)
            Throw ex
        Finally
            cnn.Close()
        End Try
        Return lst
    End Function
    ''' <summary>
    ''' Runs SP_MANTENEDOR_MENSAJES for one message, with the integers placed in the command text
    ''' and the three strings sent as parameters; TipoMantencion is passed through unchanged, so the
    ''' procedure decides what change is made.
    ''' </summary>
    Public Shared Function Mantenedor_Mensaje(ByVal Id_Mensaje As Integer, ByVal Descripcion As String, ByVal Texto As String, _
                                              ByVal Id_Tipo_Mensaje As Integer, ByVal Estado As Integer, ByVal Id_Pais As Integer, _
                                              ByVal Seleccionador As String, _
                                              ByVal TipoMantencion As Integer) As Boolean

        Dim cnn As SqlConnection
        Dim cmd As SqlCommand

        Dim Estado_Ingreso As Boolean
        Dim sConexion As String
        sConexion = StringConexion
        cnn = New SqlConnection(sConexion)
        cmd = New SqlCommand()
        Try
            cnn.Open()
            cmd.Connection = cnn
            ' Example: Id_Mensaje 5, Id_Tipo_Mensaje 2, Estado 1, Id_Pais 3 and TipoMantencion 1
            ' give "SP_MANTENEDOR_MENSAJES 5,@Descripcion,@Texto,2,1,3,@Seleccionador,1".
            cmd.CommandText = "SP_MANTENEDOR_MENSAJES " & Id_Mensaje & ",@Descripcion,@Texto," & Id_Tipo_Mensaje & "," & Estado & "," & Id_Pais & ",@Seleccionador," & TipoMantencion
            ' Nothing is replaced by an empty string, so each named placeholder is always supplied
            ' with a value.
            cmd.Parameters.AddWithValue("@Descripcion", If(Descripcion, ""))
            cmd.Parameters.AddWithValue("@Texto", If(Texto, ""))
            cmd.Parameters.AddWithValue("@Seleccionador", If(Seleccionador, ""))
            ' ExecuteNonQuery returns -1 when no row count is reported, and that also counts as
            ' success below; only a count of exactly 0 leaves the result False.
            Dim registros As Integer = cmd.ExecuteNonQuery
            If (registros <> 0) Then
                Estado_Ingreso = True
            End If

        Catch ex As Exception
            MensajeError(cnn.State, cmd.CommandText)
            Throw ex
        Finally

            cnn.Close()
        End Try
        Return Estado_Ingreso
    End Function
    ''' <summary>
    ''' Lists users for a country and message through SP_LISTADO_MENSAJES_USUARIOS, with each row's
    ''' Seleccionado column stored in the user's Estado.
    ''' </summary>
    Public Shared Function Listado_Mensajes_Usuarios(ByVal Id_Pais As Integer, ByVal Id_Mensaje As Integer) As Collection

        Dim cnn As SqlConnection
        Dim cmd As SqlCommand
        Dim dr As SqlDataReader

        Dim lst As New Collection

        Dim sConexion As String
        sConexion = StringConexion
        cnn = New SqlConnection(sConexion)
        cmd = New SqlCommand()
        Try
            cnn.Open()
            cmd.Connection = cnn
            cmd.CommandText = "SP_LISTADO_MENSAJES_USUARIOS " & Id_Pais & "," & Id_Mensaje


            dr = cmd.ExecuteReader

            Do While dr.Read
                Dim mvars As New ObjetosBD.UsuarioOBD
                mvars.Id_Usuario = dr.Item("Id_usuario")
                ' The procedure's Descripcion column fills Descripcion_Usuario, not a plain
                ' Descripcion property.
                mvars.Descripcion_Usuario = dr.Item("Descripcion")
                mvars.Nombre = dr.Item("Nombre")
                mvars.Login = dr.Item("Login")
                mvars.Estado = dr.Item("Seleccionado")


                lst.Add(mvars)

            Loop
        Catch ex As Exception
            MensajeError(cnn.State, cmd.CommandText)
            Throw ex
        Finally

            cnn.Close()

        End Try
        Return lst
    End Function
    ''' <summary>
    ''' Lists institutions for a country and message through SP_LISTADO_MENSAJES_INSTITUCIONES, with
    ''' each row's Seleccionado column stored in Permitido.
    ''' </summary>
    Public Shared Function Listado_Mensajes_Instituciones(ByVal Id_Pais As Integer, ByVal Id_Mensaje As Integer) As Collection

        Dim cnn As SqlConnection
        Dim cmd As SqlCommand
        Dim dr As SqlDataReader

        Dim lst As New Collection

        Dim sConexion As String
        sConexion = StringConexion
        cnn = New SqlConnection(sConexion)
        cmd = New SqlCommand()
        Try
            cnn.Open()
            cmd.Connection = cnn
            cmd.CommandText = "SP_LISTADO_MENSAJES_INSTITUCIONES " & Id_Pais & "," & Id_Mensaje


            dr = cmd.ExecuteReader

            Do While dr.Read
                Dim mvars As New ObjetosBD.InstitucionOBD
                ' The column names read here are abbreviated (Id_Instit, Descrip, Id_Tipo_Inst)
                ' and must match the procedure's result set exactly, or the Item lookup throws.
                mvars.Id_Institucion = dr.Item("Id_Instit")
                mvars.Descripcion = dr.Item("Descrip")
                mvars.Id_Tipo_Institucion = dr.Item("Id_Tipo_Inst")
                mvars.Id_Federacion = dr.Item("Id_Federacion")
                mvars.Id_Cooperativa = dr.Item("Id_Cooperativa")
                mvars.Id_Sucursal = dr.Item("Id_Sucursal")
                mvars.Permitido = dr.Item("Seleccionado")


                lst.Add(mvars)

            Loop
        Catch ex As Exception
            MensajeError(cnn.State, cmd.CommandText)
            Throw ex
        Finally

            cnn.Close()

        End Try
        Return lst
    End Function
    ''' <summary>
    ''' Finds messages for a user, institution and country through SP_BUSCA_MENSAJES; only
    ''' Descripcion and Texto are set on each MensajeOBD, and its other properties keep their
    ''' defaults.
    ''' </summary>
    Public Shared Function Busca_Mensaje(ByVal Id_Usuario As Integer, ByVal Id_Institucion As Integer, ByVal Id_Pais As Integer) As Collection

        Dim cnn As SqlConnection
        Dim cmd As SqlCommand
        Dim dr As SqlDataReader

        Dim lst As New Collection

        Dim sConexion As String
        sConexion = StringConexion
        cnn = New SqlConnection(sConexion)
        cmd = New SqlCommand()
        Try
            cnn.Open()
            cmd.Connection = cnn
            cmd.CommandText = "SP_BUSCA_MENSAJES " & Id_Usuario & "," & Id_Institucion & "," & Id_Pais

            dr = cmd.ExecuteReader

            Do While dr.Read
                Dim mvars As New ObjetosBD.MensajeOBD

                mvars.Descripcion = dr.Item("Descripcion")
                mvars.Texto = dr.Item("Texto")


                lst.Add(mvars)

            Loop
        Catch ex As Exception
            MensajeError(cnn.State, cmd.CommandText)
            Throw ex
        Finally
            cnn.Close()
        End Try
        Return lst
    End Function
End Class
