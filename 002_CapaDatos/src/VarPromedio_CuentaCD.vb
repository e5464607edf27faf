' Loads and writes the Varpromedio_Cuenta rows that belong to one Id_Plantilla and Id_Pais pair.
' Listar_VarPromedio_Cuenta runs a parameterised SELECT and copies each row into a
' VarPromedio_CuentaOBD. Mantenedor_VarPromedio_Cuenta hands every field plus a TipoMantencion
' code to the stored procedure SP_MANTENEDOR_PROMEDIO_CUENTA. Both open their own connection from
' StringConexion and close it in Finally, so calls share no state. Before rethrowing any
' exception, both pass the connection state and the command text to MensajeError.
Imports System.Data.SqlClient
Imports ObjetosBD
Imports System

Public Class VarPromedio_CuentaCD
    ''' <summary>
    ''' Returns a 1-based Collection in ascending Id_Varpromedio_Cuenta order, and an empty
    ''' Collection rather than Nothing when no row matches. A NULL in any column ends in the Catch
    ''' block unless the target property can take DBNull.
    ''' </summary>
    Public Shared Function Listar_VarPromedio_Cuenta(ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Dim cn As SqlConnection
        Dim cmd As SqlCommand
        Dim dr As SqlDataReader
        Dim VarPromedio_Cuenta As VarPromedio_CuentaOBD
        Dim Lista_VarPromedio_Cuenta As New Collection

        Dim sConn As String
        sConn = StringConexion
        cn = New SqlConnection(sConn)
        cmd = New SqlCommand
        Try
            cn.Open()
            cmd.Connection = cn
            cmd.CommandText = "Select Id_Varpromedio_cuenta, Id_Origen, Descripcion, Periodo,Incluir_Evaluacion,Mes from Varpromedio_Cuenta where id_plantilla=@Id_Plantilla and id_pais=@Id_Pais order by Id_Varpromedio_Cuenta"
            cmd.Parameters.AddWithValue("@Id_Plantilla", Id_Plantilla)
            cmd.Parameters.AddWithValue("@Id_Pais", Id_Pais)
            dr = cmd.ExecuteReader()
            While dr.Read
                VarPromedio_Cuenta = New VarPromedio_CuentaOBD
                VarPromedio_Cuenta.Id_VarPromedio_Cuenta = dr("Id_Varpromedio_cuenta")
                VarPromedio_Cuenta.Descripcion = dr("Descripcion")
                VarPromedio_Cuenta.Id_Origen = dr("Id_Origen")
                VarPromedio_Cuenta.Periodo = dr("Periodo")
                VarPromedio_Cuenta.Incluir_Evaluacion = dr("Incluir_Evaluacion")
                VarPromedio_Cuenta.Mes = dr("Mes")
                Lista_VarPromedio_Cuenta.Add(VarPromedio_Cuenta)
            End While
        Catch ex As Exception
            ' CInt turns the ConnectionState into a number: 0 (Closed) when Open itself failed, or
            ' 1 (Open) when the failure came later on an open connection.
            MensajeError(CInt(cn.State), cmd.CommandText)
            Throw ex
        Finally
            cn.Close()
        End Try
        Return Lista_VarPromedio_Cuenta
    End Function

    Public Shared Function Mantenedor_VarPromedio_Cuenta(ByVal Id_VarPromedio_Cuenta As String, ByVal Descripcion As String, ByVal Id_Origen As String, _
                                                        ByVal Periodo As Integer, ByVal Incluir_Evaluacion As Integer, ByVal Mes As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer, ByVal TipoMantencion As Integer) As Boolean
        Dim cn As SqlConnection
        Dim cmd As SqlCommand
        Dim flag As Boolean
        Dim sConn As String

        sConn = StringConexion
        cn = New SqlConnection(sConn)
        cmd = New SqlCommand
        Try
            cn.Open()
            cmd.Connection = cn
            ' The command stays CommandType.Text, so this runs as an EXEC call whose arguments
            ' bind by position. The order of placeholders in this string must match the
            ' procedure's parameter list, whatever order the AddWithValue calls use, and here
            ' @TipoMantencion comes before @Id_Plantilla and @Id_Pais.
            cmd.CommandText = "SP_MANTENEDOR_PROMEDIO_CUENTA @Id_VarPromedio_Cuenta,@Descripcion,@Id_Origen,@Periodo,@Incluir_Evaluacion,@Mes," & _
                              "@TipoMantencion,@Id_Plantilla,@Id_Pais"
            ' A Nothing string becomes an empty string so that each parameter still carries a
            ' value.
            cmd.Parameters.AddWithValue("@Id_VarPromedio_Cuenta", If(Id_VarPromedio_Cuenta, ""))
            cmd.Parameters.AddWithValue("@Descripcion", If(Descripcion, ""))
            cmd.Parameters.AddWithValue("@Id_Origen", If(Id_Origen, ""))
            cmd.Parameters.AddWithValue("@Periodo", Periodo)
            cmd.Parameters.AddWithValue("@Incluir_Evaluacion", Incluir_Evaluacion)
            cmd.Parameters.AddWithValue("@Mes", Mes)
            cmd.Parameters.AddWithValue("@TipoMantencion", TipoMantencion)
            cmd.Parameters.AddWithValue("@Id_Plantilla", Id_Plantilla)
            cmd.Parameters.AddWithValue("@Id_Pais", Id_Pais)
            If cmd.ExecuteNonQuery Then
                flag = True
            End If
        Catch ex As Exception
            MensajeError(CInt(cn.State), cmd.CommandText)
            Throw ex
        Finally
            cn.Close()
        End Try

        Return flag
    End Function

End Class
