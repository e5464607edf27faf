' Reads and writes the BITACORA log. Each call opens its own SqlConnection from StringConexion,
' which Conexion.Datos_Conexion fills in. Listing and saving go through stored procedures, with
' the arguments placed in the call text by position. The two date queries are plain SELECTs whose
' results go into the Fecha, Fecha2, Mes and Año fields of BitacoraOBD. On failure each method
' passes the connection state and SQL text to MensajeError and rethrows, and Finally closes the
' connection.
Imports System.Data.SqlClient
Imports ObjetosBD
Public Class BitacoraCD
    Public Shared Function Listar_Bitacora(ByVal Dia As Integer, _
                                           ByVal Fecha_Aux As Integer, _
                                           ByVal Id_Tipo_Bitacora As Integer, _
                                           ByVal Id_Pais As Integer, _
                                           ByVal Orden As Integer) As Collection

        Dim StrConex As String = StringConexion
        Dim Sql As New SqlConnection(StrConex)
        Dim SqlCmd As New SqlCommand
        Dim Dr As SqlDataReader
        Dim Col As New Collection
        Dim obj As BitacoraOBD
        Try
            Sql.Open()
            SqlCmd.Connection = Sql
            ' The five integers are passed by position, so this order must match the parameters of
            ' SP_LISTADO_BITACORA. How they filter and sort the rows is decided inside the
            ' procedure.
            SqlCmd.CommandText = "SP_LISTADO_BITACORA " & _
                                            Dia & "," & _
                                            Fecha_Aux & "," & _
                                            Id_Tipo_Bitacora & "," & _
                                            Id_Pais & "," & _
                                            Orden
            Dr = SqlCmd.ExecuteReader
            While Dr.Read
                obj = New BitacoraOBD
                ' Columns are renamed on the way in: Fecha_Bitacora fills Fecha and DescripTipo
                ' fills Descrip_Tipo_Bitacora.
                obj.Login = Dr("Login")
                obj.Fecha = Dr("Fecha_Bitacora")
                obj.Hora = Dr("Hora")
                obj.Descrip_Tipo_Bitacora = Dr("DescripTipo")
                obj.Descripcion = Dr("Descripcion")
                Col.Add(obj)
            End While

        Catch ex As Exception
            Call MensajeError(Sql.State, SqlCmd.CommandText)
            Throw ex
        Finally
            Sql.Close()
        End Try
        Return Col
    End Function

    Public Shared Function Listar_Fechas() As Collection
        Dim StrConex As String = StringConexion
        Dim Sql As New SqlConnection(StrConex)
        Dim SqlCmd As New SqlCommand
        Dim Dr As SqlDataReader
        Dim Col As New Collection
        Dim obj As BitacoraOBD
        Try
            Sql.Open()
            SqlCmd.Connection = Sql
            ' Style 112 gives yyyymmdd, and varchar(6) keeps only yyyymm. DISTINCT therefore
            ' yields one row for each month that has log entries, newest first. Unlike the other
            ' queries, this one is not limited to one country.
            SqlCmd.CommandText = "SELECT DISTINCT Mes=MONTH(fecha),Año=YEAR(fecha),Fecha=convert(varchar(6),fecha,112) " & _
                                 "FROM BITACORA ORDER BY YEAR(fecha) DESC,MONTH(fecha) DESC"
            Dr = SqlCmd.ExecuteReader
            While Dr.Read
                obj = New BitacoraOBD
                obj.Mes = Dr("Mes")
                obj.Año = Dr("Año")
                obj.Fecha = Dr("Fecha")
                Col.Add(obj)
            End While

        Catch ex As Exception
            Call MensajeError(Sql.State, SqlCmd.CommandText)
            Throw ex
        Finally
            Sql.Close()
        End Try
        Return Col
    End Function

    Public Shared Function Listar_Fechas_Max_Min(ByVal Id_Pais As Integer) As Collection
        Dim StrConex As String = StringConexion
        Dim Sql As New SqlConnection(StrConex)
        Dim SqlCmd As New SqlCommand
        Dim Dr As SqlDataReader
        Dim Col As New Collection
        Dim obj As BitacoraOBD
        Try
            Sql.Open()
            SqlCmd.Connection = Sql
            ' An aggregate with no GROUP BY always returns exactly one row, so the collection
            ' holds one item. Style 105 gives dd-mm-yyyy, and when the country has no log rows,
            ' ISNULL puts the current date in both fields.
            SqlCmd.CommandText = "select Fecha=Convert(varchar(10),isnull(Min(Fecha),Getdate()),105)," & _
                                    "Fecha2=Convert(varchar(10),isnull(Max(Fecha),Getdate()),105) from bitacora where Id_Pais=" & Id_Pais
            Dr = SqlCmd.ExecuteReader
            While Dr.Read
                obj = New BitacoraOBD
                obj.Fecha = Dr("Fecha")
                obj.Fecha2 = Dr("Fecha2")
                Col.Add(obj)
            End While
        Catch ex As Exception
            Call MensajeError(Sql.State, SqlCmd.CommandText)
            Throw ex
        Finally
            Sql.Close()
        End Try
        Return Col
    End Function

    Public Shared Function Graba_Bitacora(ByVal Id_Usuario As Integer, _
                                          ByVal Id_Tipo_Bitacora As Integer, _
                                          ByVal Descripcion As String, _
                                          ByVal Id_Pais As Integer) As Boolean

        Dim StrConex As String = StringConexion
        Dim Sql As New SqlConnection(StrConex)
        Dim SqlCmd As New SqlCommand
        Dim Filas As Integer
        Try
            Sql.Open()
            SqlCmd.Connection = Sql
            ' Only the description is sent as a parameter, with Nothing turned into an empty
            ' string. The other values are placed in the text as numbers in the procedure's
            ' positional order.
            SqlCmd.CommandText = "SP_GRABA_BITACORA " & Id_Usuario & "," & _
                                                           Id_Tipo_Bitacora & "," & _
                                                           "@Descripcion," & _
                                                           Id_Pais
            SqlCmd.Parameters.AddWithValue("@Descripcion", If(Descripcion, ""))
            Filas = SqlCmd.ExecuteNonQuery
            ' Any nonzero count returns True, including -1 when counts are turned off. Zero falls
            ' through and returns the default, False.
            If Filas Then Return True

        Catch ex As Exception
            Call MensajeError(Sql.State, SqlCmd.CommandText)
            Throw ex
        Finally
            Sql.Close()
        End Try
    End Function

End Class
