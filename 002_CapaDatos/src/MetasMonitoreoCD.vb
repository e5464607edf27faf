' Runs each data request against SQL Server through its own SqlConnection, built from the
' module-level StringConexion, so that property must be set before any call. Every shared function
' opens the connection, runs a single stored-procedure call or SELECT built as text, and closes
' the connection in Finally. Result rows are copied into ObjetosBD objects added to a VB
' Collection, or reduced to a Boolean flag. On any failure the error is first shown through
' MensajeError and then rethrown, so callers get both a message box and the exception.
Imports ObjetosBD
Imports System.Data.SqlClient

Public Class MetasMonitoreoCD

    ''' <summary>
    ''' Returns one EvaluacionOBD per row of SP_LISTA_FECHA_METAS_INSTITUCION, with only Fecha and
    ''' Descripcion filled; no rows gives an empty Collection, not Nothing.
    ''' </summary>
    Public Shared Function Listar_Fechas_Metas_Institucion(ByVal Id_Institucion As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Dim StringConex As String = StringConexion
        Dim Conexion As New SqlConnection(StringConex)
        Dim Comando As New SqlCommand
        Dim ListaEvaluacion As New Collection
        Dim UnaEvaluacion As ObjetosBD.EvaluacionOBD
        Dim Rs As SqlDataReader
        Try
            Conexion.Open()
            Comando.Connection = Conexion
            ' The integers are joined into the call text in the order Id_Institucion,
            ' Id_Plantilla, Id_Pais, which must match the procedure's parameter order.
            Comando.CommandText = "SP_LISTA_FECHA_METAS_INSTITUCION " & Id_Institucion & "," & Id_Plantilla & "," & Id_Pais
            Rs = Comando.ExecuteReader
            While Rs.Read
                UnaEvaluacion = New EvaluacionOBD
                UnaEvaluacion.Fecha = Rs("Fecha")
                UnaEvaluacion.Descripcion = Rs("Descripcion")
                ListaEvaluacion.Add(UnaEvaluacion)
            End While
        Catch ex As Exception
            ' If Open itself failed, Conexion.State is still Closed (0), so MensajeError shows the
            ' connection message; if the query failed on an open connection (state 1), it shows
            ' this command text instead.
            MensajeError(Conexion.State, Comando.CommandText)
            Throw ex
        Finally
            Conexion.Close()
        End Try
        Return ListaEvaluacion
    End Function

    ''' <summary>
    ''' Maps every row to a MetasMonitoreoOBD; the procedure's Descripcion column is stored in
    ''' Descripcion_Institucion, and a missing column name makes the reader throw, which goes
    ''' through the same catch path.
    ''' </summary>
    Public Shared Function Listar_MetasMonitoreo(ByVal Id_Usuario As Integer, ByVal Id_Pais As Integer) As Collection
        Dim StringConex As String = StringConexion
        Dim Conexion As New SqlConnection(StringConex)
        Dim Comando As New SqlCommand
        Dim ListaMetasMonitoreo As New Collection
        Dim UnMetasMonitoreo As ObjetosBD.MetasMonitoreoOBD
        Dim Rs As SqlDataReader
        Try
            Conexion.Open()
            Comando.Connection = Conexion
            Comando.CommandText = "SP_LISTADO_METASMONITOREO " & Id_Usuario & "," & Id_Pais
            Rs = Comando.ExecuteReader
            While Rs.Read
                UnMetasMonitoreo = New MetasMonitoreoOBD
                UnMetasMonitoreo.Id_MetasMonitoreo = Rs("Id_MetasMonitoreo")
                UnMetasMonitoreo.Fecha_Creacion = Rs("Fecha_Creacion")
                UnMetasMonitoreo.Año = Rs("Año")
                UnMetasMonitoreo.Id_Tipo_Metas = Rs("Id_Tipo_Metas")
                UnMetasMonitoreo.Estado = Rs("Estado")
                UnMetasMonitoreo.Id_Plantilla = Rs("Id_Plantilla")
                UnMetasMonitoreo.Descripcion_Institucion = Rs("Descripcion")
                ListaMetasMonitoreo.Add(UnMetasMonitoreo)
            End While
        Catch ex As Exception
            MensajeError(Conexion.State, Comando.CommandText)
            Throw ex
        Finally
            Conexion.Close()
        End Try
        Return ListaMetasMonitoreo
    End Function

    ''' <summary>
    ''' Passes every value to SP_MANTENEDOR_METASMONITOREO with TipoMantencion last; only
    ''' Fecha_Creacion travels as a SQL parameter, and a Nothing date becomes an empty string so
    ''' AddWithValue always receives a value.
    ''' </summary>
    Public Shared Function Mantenedor_MetasMonitoreo(ByVal Id_MetasMonitoreo As Integer, ByVal Fecha_Creacion As String, ByVal Año As Integer, ByVal Id_Usuario As Integer, ByVal Id_Institucion As Integer, ByVal Id_Tipo_Metas As Integer, ByVal Estado As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer, ByVal TipoMantencion As Integer) As Collection
        Dim StringConex As String = StringConexion
        Dim Conexion As New SqlConnection(StringConex)
        Dim Comando As New SqlCommand
        Dim ListaMetasMonitoreo As New Collection
        Dim UnMetasMonitoreo As ObjetosBD.MetasMonitoreoOBD
        Dim Rs As SqlDataReader
        Try
            Conexion.Open()
            Comando.Connection = Conexion
            Comando.CommandText = "SP_MANTENEDOR_METASMONITOREO " & Id_MetasMonitoreo & ",@Fecha_Creacion," & Año & "," & Id_Usuario & "," & Id_Institucion & "," & Id_Tipo_Metas & "," & Estado & "," & Id_Plantilla & "," & Id_Pais & "," & TipoMantencion
            Comando.Parameters.AddWithValue("@Fecha_Creacion", If(Fecha_Creacion, ""))
            Rs = Comando.ExecuteReader
            ' Each returned row adds one object whose only filled field is Id_MetasMonitoreo; all
            ' its other fields keep their defaults.
            While Rs.Read
                UnMetasMonitoreo = New MetasMonitoreoOBD
                UnMetasMonitoreo.Id_MetasMonitoreo = Rs("Id_MetasMonitoreo")
                ListaMetasMonitoreo.Add(UnMetasMonitoreo)
            End While
        Catch ex As Exception
            MensajeError(Conexion.State, Comando.CommandText)
            Throw ex
        Finally
            Conexion.Close()
        End Try
        Return ListaMetasMonitoreo
    End Function

    ''' <summary>
    ''' Gives True when at least one Metasmonitoreo row matches the four WHERE filters; the loop
    ''' only drains the reader, so one matching row or fifty give the same True.
    ''' </summary>
    Public Shared Function Buscar_MetasMonitoreo(ByVal Id_Usuario As Integer, ByVal Id_Institucion As Integer, ByVal Año As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Boolean
        Dim StringConex As String = StringConexion
        Dim Conexion As New SqlConnection(StringConex)
        Dim Comando As New SqlCommand
        Dim respuesta As Boolean = False
        Dim Rs As SqlDataReader
        Try
            Conexion.Open()
            Comando.Connection = Conexion
            Comando.CommandText = "select * from Metasmonitoreo where Id_Institucion=" & Id_Institucion & " and Año=" & Año & " and Id_Plantilla=" & Id_Plantilla & " and Id_Pais=" & Id_Pais
            Rs = Comando.ExecuteReader
            While Rs.Read
                respuesta = True
            End While
        Catch ex As Exception
            MensajeError(Conexion.State, Comando.CommandText)
            Throw ex
        Finally
            Conexion.Close()
        End Try
        Return respuesta
    End Function

    ''' <summary>
    ''' True when any Evaluacion row for the institution, plantilla and country has Fecha_Contable
    ''' in month 12 of Año; a row from month 11 of Año, or from month 12 of the year before, does
    ''' not count.
    ''' </summary>
    Public Shared Function Buscar_Evaluacion_Diciembre_MetasMonitoreo(ByVal Id_Institucion As Integer, ByVal Año As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Boolean
        Dim StringConex As String = StringConexion
        Dim Conexion As New SqlConnection(StringConex)
        Dim Comando As New SqlCommand
        Dim respuesta As Boolean = False
        Dim Rs As SqlDataReader
        Try
            Conexion.Open()
            Comando.Connection = Conexion
            Comando.CommandText = "select * from Evaluacion where Id_Institucion=" & Id_Institucion & " and year(Fecha_Contable)=" & Año & " and  month(fecha_Contable)=12 and Id_Plantilla=" & Id_Plantilla & " and Id_Pais=" & Id_Pais
            Rs = Comando.ExecuteReader
            While Rs.Read
                respuesta = True
            End While
        Catch ex As Exception
            MensajeError(Conexion.State, Comando.CommandText)
            Throw ex
        Finally
            Conexion.Close()
        End Try
        Return respuesta
    End Function

    ''' <summary>
    ''' Reports success from the affected-row count: a count of 0 skips the Return and the function
    ''' ends with its default False, while any nonzero count, including the -1 SQL Server reports
    ''' when no row counts are produced, converts to True.
    ''' </summary>
    Public Shared Function Genera_Metas_Monitoreo(ByVal Id_MetasMonitoreo As Integer) As Boolean
        Dim StringConex As String = StringConexion
        Dim Conexion As New SqlConnection(StringConex)
        Dim Comando As New SqlCommand
        Try
            Conexion.Open()
            Comando.Connection = Conexion
            Comando.CommandText = "SP_GENERA_METASMONITORE0 " & Id_MetasMonitoreo
            If Comando.ExecuteNonQuery Then
                Return True
            End If
        Catch ex As Exception
            MensajeError(Conexion.State, Comando.CommandText)
            Throw ex
        Finally
            Conexion.Close()
        End Try
    End Function
End Class
