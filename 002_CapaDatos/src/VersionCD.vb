' Calls SP_VALIDACION_VERSION without parameters and returns its rows as VersionOBD objects
' holding Descripcion and Url, opening and closing its own connection on each call.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports ObjetosBD
Imports System

Public Class VersionCD

    Public Shared Function Validacion_Version() As Collection
        Dim cn As SqlConnection
        Dim cmd As SqlCommand
        Dim dr As SqlDataReader
        Dim version As VersionOBD
        Dim Lista_Version As New Collection

        Dim sConn As String
        sConn = StringConexion

        cn = New SqlConnection(sConn)
        cmd = New SqlCommand
        Try
            cn.Open()
            cmd.Connection = cn
            ' The trailing space does not matter: as CommandType.Text, the procedure name on its
            ' own executes the procedure.
            cmd.CommandText = "SP_VALIDACION_VERSION "
            dr = cmd.ExecuteReader()
            While dr.Read
                version = New VersionOBD
                ' The lowercase "descripcion" still resolves, because the reader falls back to a
                ' case-insensitive name match.
                version.Descripcion = dr("descripcion")
                version.Url = dr("Url")
                Lista_Version.Add(version)
            End While
        Catch ex As Exception
            MensajeError(CInt(cn.State), cmd.CommandText)
            Throw ex
        Finally
            cn.Close()
        End Try
        Return Lista_Version
    End Function
End Class
