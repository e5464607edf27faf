' Checks and manages user sessions through stored procedures and the sesion_usuario table, with
' each function opening and closing its own connection. Valida_Sesion_Usuario judges a session by
' whether its procedure returns any row. Listado_Usuarios_en_Linea lists connected users with
' their institution. Desbloquear_Usuario deletes a user's session rows for a country.
Imports ObjetosBD
Imports System.Data.SqlClient

Public Class Sesion_UsuarioCD


    ''' <summary>
    ''' Returns True when the procedure reports a nonzero affected count for the login, and False
    ''' when the count is 0.
    ''' </summary>
    Public Shared Function Valida_Usuarios_en_Linea(ByVal LoginSql As String) As Boolean
        Dim StrConex As String = StringConexion
        Dim cn As New SqlConnection(StrConex)
        Dim cmd As New SqlCommand
        Try
            cn.Open()
            cmd.Connection = cn
            cmd.CommandText = "SP_VALIDA_USUARIOS_ENLINEA @LoginSql"
            cmd.Parameters.AddWithValue("@LoginSql", If(LoginSql, String.Empty))
            If cmd.ExecuteNonQuery Then
                Return True
            End If

        Catch ex As Exception
            MensajeError(cn.State, cmd.CommandText)
            Throw ex

        Finally
            cn.Close()
        End Try

    End Function

    Public Shared Function Listado_Usuarios_en_Linea(ByVal Id_Pais As Integer) As Collection
        Dim StrConex As String = StringConexion
        Dim cn As New SqlConnection(StrConex)
        Dim cmd As New SqlCommand
        Dim Usuario As UsuarioOBD
        Dim Lista_Usuarios As New Collection
        Dim dr As SqlDataReader
        Try
            cn.Open()
            cmd.Connection = cn
            ' The two zeros are passed positionally on either side of the country. The procedure's
            ' Institucion column is stored as Descripcion_Institucion.
            cmd.CommandText = "SP_MANTENEDOR_SESION_USUARIO 0," & Id_Pais & ",0"
            dr = cmd.ExecuteReader

            While dr.Read()
                Usuario = New UsuarioOBD
                Usuario.Id_Usuario = dr("Id_Usuario")
                Usuario.Login = dr("Login")
                Usuario.Nombre = dr("Nombre")
                Usuario.Fecha = dr("Fecha")
                Usuario.Hora = dr("Hora")
                Usuario.Descripcion_Institucion = dr("Institucion")
                Usuario.Id_Institucion = dr("Id_Institucion")

                Lista_Usuarios.Add(Usuario)
            End While

        Catch ex As Exception
            MensajeError(cn.State, cmd.CommandText)
            Throw ex

        Finally
            cn.Close()
        End Try
        Return Lista_Usuarios
    End Function

    ''' <summary>
    ''' The result is inverted from the reader: any returned row makes the check fail with False,
    ''' and an empty result returns True. Arguments go in the order user, country, computer name,
    ''' Tipo_Validacion, MAC.
    ''' </summary>
    Public Shared Function Valida_Sesion_Usuario(ByVal Id_Usuario As Integer, ByVal Id_Pais As Integer, ByVal NombreComputador As String, _
    ByVal Mac As String, ByVal Tipo_Validacion As Integer) As Boolean
        Dim StrConex As String = StringConexion
        Dim cn As New SqlConnection(StrConex)
        Dim cmd As New SqlCommand
        Dim Lista_info_Sesion As New Collection
        Dim dr As SqlDataReader

        Try
            cn.Open()
            cmd.Connection = cn
            cmd.CommandText = "SP_VALIDA_SESION_USUARIO " & Id_Usuario & "," & Id_Pais & ",@NombreComputador," & Tipo_Validacion & ",@Mac"
            cmd.Parameters.AddWithValue("@NombreComputador", If(NombreComputador, String.Empty))
            cmd.Parameters.AddWithValue("@Mac", If(Mac, String.Empty))
            dr = cmd.ExecuteReader
            If dr.Read Then
                ' Finally still runs after this Return and closes again; calling Close on an
                ' already closed SqlConnection has no effect.
                cn.Close()
                Return False
            End If

        Catch ex As Exception
            MensajeError(cn.State, cmd.CommandText)
            Throw ex

        Finally
            cn.Close()
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Deletes every session row of the user in that country. Returns True when at least one row
    ''' was removed and False when the user had none.
    ''' </summary>
    Public Shared Function Desbloquear_Usuario(ByVal Id_Usuario As Integer, ByVal Id_Pais As Integer) As Boolean
        Dim StrConex As String = StringConexion
        Dim cn As New SqlConnection(StrConex)
        Dim cmd As New SqlCommand

        Try
            cn.Open()
            cmd.Connection = cn
            cmd.CommandText = "Delete sesion_usuario where Id_Usuario=" & Id_Usuario & " and Id_Pais = " & Id_Pais
            If cmd.ExecuteNonQuery Then
                Return True
            End If

        Catch ex As Exception
            MensajeError(cn.State, cmd.CommandText)
            Throw ex

        Finally
            cn.Close()
        End Try

    End Function

End Class
