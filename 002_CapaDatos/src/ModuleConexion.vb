' Holds the connection string every data method reads, and builds the exception each method throws
' on failure.
Imports System.Data.SqlClient

Module ModuleConexion

    Public StringConexion As String



    Public Sub MensajeError(ByVal eState As Integer, ByVal sCommandText As String)

        Throw New Exception("Error al ejecutar " + ControlChars.CrLf + "estado de la conexión: " + eState.ToString + ControlChars.CrLf + "executaquery: " + sCommandText)
    End Sub


End Module
