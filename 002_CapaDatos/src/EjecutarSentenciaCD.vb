' Runs arbitrary SQL text supplied by the caller as a non-query on a new connection. It returns
' True for a nonzero affected count and False for zero; on error it calls MensajeError with the
' state and text, then rethrows.
Imports System.Data.SqlClient
Imports ObjetosBD

Public Class EjecutarSentenciaCD
    Public Shared Function EjecutarSentencia(ByVal SqlCommand As String) As Boolean
        Dim StringConn As String = StringConexion
        Dim Conn As SqlConnection = New SqlConnection(StringConn)
        Dim Comm As SqlCommand = New SqlCommand
        Try
            Conn.Open()
            Comm.Connection = Conn
            Comm.CommandText = SqlCommand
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
