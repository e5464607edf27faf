' Gives list and maintenance access to per-account monthly values through two stored procedures.
' The listing runs SP_LISTADO_DETALLE_METASMONITOREO and keeps only Id_Cuenta and Valor from each
' row as a Detalle_MetasMonitoreoOBD. The maintenance call hands
' SP_MANTENEDOR_DETALLE_METASMONITOREO an id, an account, twelve month values and an operation
' code. Each method opens a new connection, reports errors through MensajeError with the
' connection state and command text, rethrows, and closes the connection in Finally.
Imports System.Data.SqlClient
Imports ObjetosBD

Public Class Detalle_MetasMonitoreoCD
    Public Shared Function Listar_Detalle_MetasMonitoreo(ByVal Fecha As String, ByVal Id_Institucion As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Dim StringConn As String = StringConexion
        Dim Conn As SqlConnection = New SqlConnection(StringConn)
        Dim Comm As SqlCommand = New SqlCommand
        Dim Oberdetallemetasmonitoreo As Detalle_MetasMonitoreoOBD
        Dim Reader As SqlDataReader

        Dim coBardetallemetasmonitoreo As New Collection

        Try
            Conn.Open()
            Comm.Connection = Conn
            ' Only the date travels as a parameter. Id_Institucion, Id_Plantilla and Id_Pais are
            ' written as digits after it, in the order the procedure expects them.
            Comm.CommandText = "SP_LISTADO_DETALLE_METASMONITOREO @Fecha," & Id_Institucion & "," & Id_Plantilla & "," & Id_Pais
            ' A Nothing date becomes an empty string, so the parameter is never left without a
            ' value.
            Comm.Parameters.AddWithValue("@Fecha", If(Fecha, String.Empty))
            Reader = Comm.ExecuteReader

            Do While Reader.Read
                Oberdetallemetasmonitoreo = New Detalle_MetasMonitoreoOBD
                Oberdetallemetasmonitoreo.Id_Cuenta = Reader.Item("Id_Cuenta")
                Oberdetallemetasmonitoreo.Valor = Reader.Item("Valor")
                coBardetallemetasmonitoreo.Add(Oberdetallemetasmonitoreo)
            Loop
            ' The rows keep the order the procedure returns them in; no rows gives an empty
            ' Collection.
            Return coBardetallemetasmonitoreo
        Catch ex As Exception
            MensajeError(Conn.State, Comm.CommandText)
            Throw ex
        Finally
            Conn.Close()
        End Try

    End Function

    Public Shared Function Mantenedor_Detalle_MetasMonitoreo(ByVal Id_MetasMonitoreo As Integer, ByVal Id_Cuenta As String, ByVal Enero As Double, ByVal Febrero As Double, ByVal Marzo As Double, ByVal Abril As Double, ByVal Mayo As Double, ByVal Junio As Double, ByVal Julio As Double, ByVal Agosto As Double, ByVal Septiembre As Double, ByVal Octubre As Double, ByVal Noviembre As Double, ByVal Diciembre As Double, ByVal TipoMantencion As Integer) As Boolean
        Dim StringConn As String = StringConexion
        Dim Conn As SqlConnection = New SqlConnection(StringConn)
        Dim Comm As SqlCommand = New SqlCommand
        Try
            Conn.Open()
            Comm.Connection = Conn
            ' Argument order is id, @Id_Cuenta, January through December, then TipoMantencion.
            ' Each month value has commas swapped for dots, so 0,75 is sent as 0.75 when the
            ' current culture writes decimals with a comma.
            Comm.CommandText = "SP_MANTENEDOR_DETALLE_METASMONITOREO " & Id_MetasMonitoreo & ",@Id_Cuenta," & Replace(Enero, ",", ".") & "," & Replace(Febrero, ",", ".") & "," & Replace(Marzo, ",", ".") & "," & Replace(Abril, ",", ".") & "," & Replace(Mayo, ",", ".") & "," & Replace(Junio, ",", ".") & "," & Replace(Julio, ",", ".") & "," & Replace(Agosto, ",", ".") & "," & Replace(Septiembre, ",", ".") & "," & Replace(Octubre, ",", ".") & "," & Replace(Noviembre, ",", ".") & "," & Replace(Diciembre, ",", ".") & "," & TipoMantencion
            Comm.Parameters.AddWithValue("@Id_Cuenta", If(Id_Cuenta, String.Empty))
            ' Any nonzero affected count, -1 included, returns True. Zero skips the Return,
            ' leaving the function's default False.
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
