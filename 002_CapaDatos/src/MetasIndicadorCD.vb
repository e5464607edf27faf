' Reads and maintains MetasIndicador records for an institution, template and country. Each shared
' method opens its own SqlConnection from StringConexion and runs one stored procedure or select,
' with integer arguments written into the command text. It then either copies reader rows into
' ObjetosBD objects in a VB Collection or reports whether any row matched. Errors go to
' MensajeError with the connection state and command text before being rethrown, and the
' connection is closed in Finally.
Imports System.data.SqlClient
Imports objetosBD
Imports System.Web

Public Class MetasIndicadorCD
    ''' <summary>
    ''' Returns the Fecha and Descripcion columns from SP_LISTA_FECHA_METAS_INDICADOR as
    ''' EvaluacionOBD items, in the order the procedure yields them.
    ''' </summary>
    Public Shared Function Listar_Fechas_Metas_Indicadores(ByVal Id_Institucion As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection

        Dim cnn As SqlConnection
        Dim cmd As SqlCommand
        Dim dr As SqlDataReader

        Dim lst As New Collection
        Dim sConexion As String
        sConexion = StringConexion
        cnn = New SqlConnection(sConexion)
        cmd = New SqlCommand()
        Try
            cnn.Open()
            cmd.Connection = cnn
            cmd.CommandText = "SP_LISTA_FECHA_METAS_INDICADOR " & Id_Institucion & "," & Id_Plantilla & "," & Id_Pais
            dr = cmd.ExecuteReader
            Do While dr.Read
                Dim mvar As New ObjetosBD.EvaluacionOBD

                mvar.Fecha = dr.Item("Fecha")
                mvar.Descripcion = dr.Item("Descripcion")


                lst.Add(mvar)
            Loop
        Catch ex As Exception
            MensajeError(cnn.State, cmd.CommandText)
            Throw ex
        Finally
            cnn.Close()
        End Try
        Return lst
    End Function
    ''' <summary>
    ''' Lists MetasIndicador rows for a user and country through SP_LISTADO_METASINDICADOR.
    ''' </summary>
    Public Shared Function Listar_MetasIndicador(ByVal Id_Usuario As Integer, ByVal Id_Pais As Integer) As Collection

        Dim cnn As SqlConnection
        Dim cmd As SqlCommand
        Dim dr As SqlDataReader

        Dim lst As New Collection
        Dim sConexion As String
        sConexion = StringConexion
        cnn = New SqlConnection(sConexion)
        cmd = New SqlCommand()
        Try
            cnn.Open()
            cmd.Connection = cnn
            cmd.CommandText = "SP_LISTADO_METASINDICADOR " & Id_Usuario & "," & Id_Pais
            dr = cmd.ExecuteReader
            Do While dr.Read
                Dim mvar As New ObjetosBD.MetasIndicadorOBD

                mvar.Id_MetasIndicador = dr.Item("Id_MetasIndicador")
                mvar.Fecha_Creacion = dr.Item("Fecha_Creacion")
                mvar.Año = dr.Item("Año")
                mvar.Estado = dr.Item("Estado")
                mvar.Id_Plantilla = dr.Item("Id_Plantilla")
                ' The procedure's Descripcion column is stored as the institution's description.
                mvar.Descripcion_Institucion = dr.Item("Descripcion")


                lst.Add(mvar)
            Loop
        Catch ex As Exception
            MensajeError(cnn.State, cmd.CommandText)
            Throw ex
        Finally
            cnn.Close()
        End Try
        Return lst
    End Function
    ''' <summary>
    ''' Runs SP_MANTENEDOR_METASINDICADOR and reads back its result set, returning one
    ''' MetasIndicadorOBD per row with only Id_MetasIndicador set; if the procedure returns no rows,
    ''' the result is an empty Collection. The argument Id_MetasMonitoreo is sent in the first
    ''' position.
    ''' </summary>
    Public Shared Function Mantenedor_MetasIndicador(ByVal Id_MetasMonitoreo As Integer, ByVal Fecha_Creacion As String, _
                                                    ByVal Año As Integer, ByVal Id_Usuario As Integer, ByVal Id_Institucion As Integer, _
                                                     ByVal Estado As Integer, ByVal Id_Plantilla As Integer, _
                                                    ByVal Id_Pais As Integer, ByVal TipoMantencion As Integer) As Collection

        Dim cnn As SqlConnection
        Dim cmd As SqlCommand
        Dim dr As SqlDataReader

        Dim lst As New Collection
        Dim sConexion As String
        sConexion = StringConexion
        cnn = New SqlConnection(sConexion)
        cmd = New SqlCommand()
        Try
            cnn.Open()
            cmd.Connection = cnn
            ' Only Fecha_Creacion is sent as a parameter, and Nothing becomes an empty string.
            ' Example: 0, Año 1, Id_Usuario 2, Id_Institucion 7, Estado 1, Id_Plantilla 3, Id_Pais
            ' 4 and TipoMantencion 1 give "SP_MANTENEDOR_METASINDICADOR
            ' 0,@Fecha_Creacion,1,2,7,1,3,4,1".
            cmd.CommandText = "SP_MANTENEDOR_METASINDICADOR " & Id_MetasMonitoreo & ",@Fecha_Creacion," & Año & "," & Id_Usuario & "," & Id_Institucion & "," & Estado & "," & Id_Plantilla & "," & Id_Pais & "," & TipoMantencion
            cmd.Parameters.AddWithValue("@Fecha_Creacion", If(Fecha_Creacion, ""))
            dr = cmd.ExecuteReader
            Do While dr.Read
                Dim mvar As New ObjetosBD.MetasIndicadorOBD

                mvar.Id_MetasIndicador = dr.Item("Id_MetasIndicador")

                lst.Add(mvar)
            Loop
        Catch ex As Exception
            MensajeError(cnn.State, cmd.CommandText)
            Throw ex
        Finally
            cnn.Close()
        End Try
        Return lst
    End Function
    ''' <summary>
    ''' Returns True when at least one MetasIndicador row matches the institution, year, template
    ''' and country, which are the only four values the filter uses.
    ''' </summary>
    Public Shared Function Buscar_MetasIndicador(ByVal Id_Usuario As Integer, ByVal Id_Institucion As Integer, ByVal Año As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Boolean

        Dim cnn As SqlConnection
        Dim cmd As SqlCommand
        Dim dr As SqlDataReader

        Dim Estado_Ingreso As Boolean
        Estado_Ingreso = False
        Dim sConexion As String
        sConexion = StringConexion
        cnn = New SqlConnection(sConexion)
        cmd = New SqlCommand()
        Try
            cnn.Open()
            cmd.Connection = cnn
            cmd.CommandText = "select * from MetasIndicador where Id_Institucion=" & Id_Institucion & " and Año=" & Año & " and Id_Plantilla=" & Id_Plantilla & " and Id_Pais=" & Id_Pais
            dr = cmd.ExecuteReader
            ' Reading continues to the end of the results, but any single row sets the flag, so
            ' only zero matching rows leave it False.
            Do While dr.Read
                Estado_Ingreso = True
            Loop
        Catch ex As Exception
            MensajeError(cnn.State, cmd.CommandText)
            Throw ex
        Finally
            cnn.Close()
        End Try
        Return Estado_Ingreso
    End Function
End Class
