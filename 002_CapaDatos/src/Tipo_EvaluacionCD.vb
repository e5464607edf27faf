' Loads every Tipo_evaluacion row, ordered by id, into a collection of Tipo_EvaluacionOBD objects.
' On failure it passes the connection state and SQL to MensajeError and rethrows, and the
' connection is always closed in Finally.
Imports ObjetosBD
Imports System.Data.SqlClient
Public Class Tipo_EvaluacionCD
    Public Shared Function Listar_Tipo_Evaluacion() As Collection
        Dim StrConn As String = StringConexion
        Dim Conex As New SqlConnection(StrConn)
        Dim Comando As New SqlCommand
        Dim Resultados As SqlDataReader
        Dim Lista_Tipo_Evaluacion As New Collection
        Dim ObjTipoE As Tipo_EvaluacionOBD
        Try
            Conex.Open()
            Comando.Connection = Conex
            Comando.CommandText = "select * from Tipo_evaluacion order by id_tipo_evaluacion"
            Resultados = Comando.ExecuteReader
            While Resultados.Read
                ObjTipoE = New Tipo_EvaluacionOBD
                ObjTipoE.Id_Tipo_Evaluacion = Resultados.Item("Id_Tipo_Evaluacion")
                ' Both the column and the property are spelled with an accented ó. A column
                ' spelled Descripcion without the accent would not be matched by this name.
                ObjTipoE.Descripción = Resultados.Item("Descripción")
                Lista_Tipo_Evaluacion.Add(ObjTipoE)
            End While
        Catch ex As Exception
            MensajeError(Conex.State, Comando.CommandText)
            Throw ex
        Finally
            Conex.Close()
        End Try
        Return Lista_Tipo_Evaluacion
    End Function
End Class
