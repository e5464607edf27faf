' Shares the connection string every data method reads, and reports failures by message box: state
' 0 (Closed) shows MensajeErrorConexion, any other state shows the failing SQL.
Imports System.Data.SqlClient

Module ModuleConexion
    Public Property StringConexion As String
    Public MensajeErrorConexion As String

    Public Sub MensajeError(ByVal Estado As Integer, ByVal Sql As String)
        If Estado = 0 Then
            MsgBox(MensajeErrorConexion, MsgBoxStyle.Critical, "Error")
        Else
            MsgBox("Query Error:" & vbCrLf & vbCrLf & Sql, MsgBoxStyle.Critical, "Error")
        End If
    End Sub
End Module
