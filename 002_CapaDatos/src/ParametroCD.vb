' Reads and maintains parametro rows using the same per-call pattern of opening a connection,
' running one command and closing it. Listar_Parametro returns Valor entries for one plantilla and
' country, while Mantenedor_Parametro passes changes to SP_MANTENEDOR_PARAMETRO. StringConexion
' must be set first, and errors are shown through MensajeError before being rethrown.
Imports ObjetosBD
Imports System.Data.SqlClient

Public Class ParametroCD

    Public Shared Function Listar_Parametro(ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Dim StringConex As String = StringConexion
        Dim Conexion As New SqlConnection(StringConex)
        Dim Comando As New SqlCommand
        Dim ListaParametro As New Collection
        Dim UnParametro As ObjetosBD.ParametroOBD
        Dim Rs As SqlDataReader
        Try
            Conexion.Open()
            Comando.Connection = Conexion
            ' The filter is fixed to id_parametro 1, so only that parameter's values come back;
            ' each matching row becomes one ParametroOBD holding only Valor.
            Comando.CommandText = "select valor from parametro where id_parametro=1 and id_plantilla=" & Id_Plantilla & " and id_pais=" & Id_Pais
            Rs = Comando.ExecuteReader
            While Rs.Read
                UnParametro = New ParametroOBD
                UnParametro.Valor = Rs("Valor")
                ListaParametro.Add(UnParametro)
            End While
        Catch ex As Exception
            MensajeError(Conexion.State, Comando.CommandText)
            Throw ex
        Finally
            Conexion.Close()
        End Try
        Return ListaParametro
    End Function

    Public Shared Function Mantenedor_Parametro(ByVal Id_Parametro As Integer, ByVal Descripcion As String, ByVal Valor As String, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer, ByVal TipoMantencion As Integer) As Boolean
        Dim StringConex As String = StringConexion
        Dim Conexion As New SqlConnection(StringConex)
        Dim Comando As New SqlCommand
        Try
            Conexion.Open()
            Comando.Connection = Conexion
            ' Descripcion and Valor are sent as SQL parameters, with Nothing turned into an empty
            ' string, while the integer ids and TipoMantencion are joined into the call text.
            Comando.CommandText = "SP_MANTENEDOR_PARAMETRO " & Id_Parametro & ",@Descripcion,@Valor," & Id_Plantilla & "," & Id_Pais & "," & TipoMantencion
            Comando.Parameters.AddWithValue("@Descripcion", If(Descripcion, ""))
            Comando.Parameters.AddWithValue("@Valor", If(Valor, ""))
            ' Any nonzero affected-row count sets the result to True; with a count of 0 the
            ' function keeps its default False.
            If Comando.ExecuteNonQuery Then
                Mantenedor_Parametro = True
            End If
        Catch ex As Exception
            MensajeError(Conexion.State, Comando.CommandText)
            Throw ex
        Finally
            Conexion.Close()
        End Try
    End Function
End Class
