' Loads every Tipo_Cuenta row, ordered by Id_TipoCuenta, into a collection of Tipo_CuentaOBD
' objects with id and description. On failure it reports the connection state and SQL through
' MensajeError and rethrows, and Finally closes the connection either way.
Imports ObjetosBD
Imports System.Data.SqlClient
Public Class Tipo_CuentaCD
    Public Shared Function Listar_Tipo_Cuenta() As Collection
        Dim StrConn As String = StringConexion
        Dim Conex As New SqlConnection(StrConn)
        Dim Comando As New SqlCommand
        Dim Resultados As SqlDataReader
        Dim Lista_Tipo_Cuenta As New Collection
        Dim ObjTipoC As Tipo_CuentaOBD
        Try
            Conex.Open()
            Comando.Connection = Conex
            Comando.CommandText = "Select * from Tipo_Cuenta  order by Id_TipoCuenta"
            Resultados = Comando.ExecuteReader
            While Resultados.Read
                ObjTipoC = New Tipo_CuentaOBD
                ' The id column is named Id_TipoCuenta, with no underscore between Tipo and
                ' Cuenta.
                ObjTipoC.Id_TipoCuenta = Resultados.Item("Id_TipoCuenta")
                ObjTipoC.Descripcion = Resultados.Item("Descripcion")
                Lista_Tipo_Cuenta.Add(ObjTipoC)
            End While
        Catch ex As Exception
            MensajeError(Conex.State, Comando.CommandText)
            Throw ex
        Finally
            Conex.Close()
        End Try
        Return Lista_Tipo_Cuenta
    End Function

End Class
