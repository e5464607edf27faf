' Reads and writes grading-report data in SQL Server through three stored procedures and one
' inline query. Each call opens its own connection from StringConexion and closes it in Finally.
' Numeric arguments are written into the command text, while string arguments go as named
' parameters with Nothing replaced by an empty string. Readers copy each row into a new ObjetosBD
' object inside a 1-based VB Collection. Write methods return True on a nonzero row count.
' Failures pass the connection state and command text to MensajeError and are rethrown.
Imports System.Data.SqlClient
Imports System.Web
Public Class Informe_CalificacionCD

    Public Shared Function Cargar_Tabla_Informe_Calificacion(ByVal Parametros As String, ByVal Id_Usuario As Integer, ByVal Id_Pais As Integer) As Boolean
        Dim cn As New SqlConnection(StringConexion)
        Dim cm As New SqlCommand()
        Try
            cn.Open()
            cm.Connection = cn
            ' For Id_Usuario 7 and Id_Pais 2 the text becomes SP_CARGA_TABLE_INFORME_CALIFICACION
            ' @Parametros,7,2; a batch that starts with a procedure name runs that procedure, so
            ' the default Text command type is enough.
            cm.CommandText = "SP_CARGA_TABLE_INFORME_CALIFICACION @Parametros," & Id_Usuario & "," & Id_Pais
            cm.Parameters.AddWithValue("@Parametros", If(Parametros, ""))

            ' Any nonzero count returns True, including -1, which SqlClient reports when the
            ' procedure sends no row counts. A count of zero leaves the Try, and the function
            ' returns the default False. Finally still closes the connection after the early
            ' Return.
            If (cm.ExecuteNonQuery <> 0) Then
                Return True
            End If
        Catch ex As System.Exception
            MensajeError(cn.State, cm.CommandText)
            Throw ex
        Finally
            cn.Close()
        End Try
    End Function


    Public Shared Function Listado_Indicadores_Calificacion(ByVal Id_Evaluaciones As String, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Dim cn As New SqlConnection(StringConexion)
        Dim cm As New SqlCommand()
        Dim lista As New Collection()
        Dim dr As SqlDataReader
        Dim ICOBD As ObjetosBD.Informe_CalificacionOBD

        Try
            cn.Open()
            cm.Connection = cn
            cm.CommandText = "SP_LISTADO_INDICADORES_CALIFICACION @Id_Evaluaciones," & Id_Plantilla & "," & Id_Pais
            cm.Parameters.AddWithValue("@Id_Evaluaciones", If(Id_Evaluaciones, ""))

            dr = cm.ExecuteReader

            While dr.Read
                ICOBD = New ObjetosBD.Informe_CalificacionOBD
                ' Columns are read by name, so the procedure must return Id_Evaluacion,
                ' Id_Indicador, Valor, Formula and Indicador_Informe, or the reader throws
                ' IndexOutOfRangeException.
                ICOBD.Id_Evaluacion = dr("Id_Evaluacion")
                ICOBD.Id_Indicador = dr("Id_Indicador")
                ICOBD.Valor = dr("Valor")
                ICOBD.Formula = dr("Formula")
                ICOBD.Indicador_Informe = dr("Indicador_Informe")
                lista.Add(ICOBD)
            End While

        Catch ex As System.Exception
            MensajeError(cn.State, cm.CommandText)
            Throw ex
        Finally
            cn.Close()
        End Try
        Return lista

    End Function

    Public Shared Function Listar_Ponderaciones(ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Dim cn As New SqlConnection(StringConexion)
        Dim cm As New SqlCommand()
        Dim lista As New Collection()
        Dim dr As SqlDataReader
        Dim PCOBD As ObjetosBD.Ponderacion_CalificacionOBD

        Try
            cn.Open()
            cm.Connection = cn
            ' Joins each weighting to its indicator on plantilla, country and indicator id and
            ' sorts by Id_Indicador, so the Collection comes back in indicator order.
            cm.CommandText = "select i.Id_Indicador,Descripcion,p.formula,P.Porcentaje from ponderacion_Calificacion p, indicador i where " & _
                " i.id_plantilla=p.id_plantilla " & _
                " and p.id_plantilla=" & Id_Plantilla & " and i.id_pais=p.id_pais " & _
                " and p.id_pais=" & Id_Pais & " and i.Id_Indicador = p.Id_Indicador order by i.Id_Indicador"

            dr = cm.ExecuteReader

            While dr.Read
                PCOBD = New ObjetosBD.Ponderacion_CalificacionOBD
                PCOBD.Id_Indicador = dr("Id_Indicador")
                PCOBD.Descripcion = dr("Descripcion")
                ' The query selects lowercase formula; SqlDataReader falls back to a
                ' case-insensitive name match, so Formula still resolves.
                PCOBD.Formula = dr("Formula")
                PCOBD.Porcentaje = dr("Porcentaje")
                lista.Add(PCOBD)
            End While

        Catch ex As System.Exception
            MensajeError(cn.State, cm.CommandText)
            Throw ex
        Finally
            cn.Close()
        End Try
        Return lista

    End Function

    Public Shared Function Mantenedor_Ponderacion_Calificacion(ByVal Id_Indicador As String, ByVal Formula As String, ByVal Porcentaje As Double, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer, ByVal Tipomantencion As Integer) As Boolean
        Dim cn As New SqlConnection(StringConexion)
        Dim cm As New SqlCommand()

        Try
            cn.Open()
            cm.Connection = cn
            cm.CommandText = "SP_MANTENEDOR_PONDERACION_CALIFICACION @Id_Indicador,@Formula,@Porcentaje," & Id_Plantilla & "," & Id_Pais & "," & Tipomantencion
            ' Parameters bind by name, so adding @Porcentaje before the others does not change
            ' which placeholder gets which value.
            cm.Parameters.AddWithValue("@Porcentaje", Porcentaje)
            cm.Parameters.AddWithValue("@Id_Indicador", If(Id_Indicador, ""))
            cm.Parameters.AddWithValue("@Formula", If(Formula, ""))
            If (cm.ExecuteNonQuery <> 0) Then
                Return True
            End If
        Catch ex As System.Exception
            MensajeError(cn.State, cm.CommandText)
            Throw ex
        Finally
            cn.Close()
        End Try
    End Function
End Class
