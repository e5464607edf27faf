' Reads and writes VarAcumulado_Vartemp rows for one template and country in SQL Server. Each
' shared function opens its own connection from StringConexion and closes it in Finally. The
' listing function runs a query with both ids inside its text and maps each row into a
' VarAcumulado_VarTempOBD held in a Collection. The maintenance function passes every field as a
' parameter to a stored procedure and reports whether rows were affected. On any failure, both
' functions hand the connection state and command text to MensajeError and then rethrow.
Option Explicit On
Imports ObjetosBD
Imports System.Data.SqlClient
Public Class VarAcumulado_VarTempCD
    Public Shared Function Listar_VarAcumulado_VarTemp(ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Dim strCnn = StringConexion
        Dim cnn = New SqlConnection(strCnn)
        Dim cms As New SqlCommand
        ' Microsoft.VisualBasic.Collection is 1-based, so callers reach the first row as item 1;
        ' when no rows match, the function returns an empty Collection, not Nothing.
        Dim lista_VarAcumulado_VarTemp As New Collection
        Dim dr As SqlDataReader
        Dim VarAcumulado_VarTemp As VarAcumulado_VarTempOBD
        Try
            cnn.Open()
            cms.Connection = cnn
            ' The ids are concatenated as integers, so Id_Plantilla 3 and Id_Pais 1 produce "where
            ' id_plantilla=3 and id_pais=1", and rows come back in id order.
            cms.CommandText = "Select Id_VarAcumulado_Vartemp, Id_Origen, Descripcion, Periodo,Incluir_Evaluacion,Mes from VarAcumulado_Vartemp where id_plantilla=" & Id_Plantilla & " and id_pais=" & Id_Pais & " order by Id_VarAcumulado_VarTemp"
            dr = cms.ExecuteReader
            Do While dr.Read
                VarAcumulado_VarTemp = New VarAcumulado_VarTempOBD
                ' The reader looks up column names case-insensitively when no exact match exists,
                ' so this name finds the selected Id_VarAcumulado_Vartemp and "mes" below finds
                ' Mes.
                VarAcumulado_VarTemp.Id_VarAcumulado_VarTemp = dr.Item("Id_VarAcumulado_VarTemp")
                VarAcumulado_VarTemp.Descripcion = dr.Item("Descripcion")
                VarAcumulado_VarTemp.Id_Origen = dr.Item("Id_Origen")
                VarAcumulado_VarTemp.Periodo = dr.Item("Periodo")
                VarAcumulado_VarTemp.Incluir_Evaluacion = dr.Item("Incluir_Evaluacion")
                VarAcumulado_VarTemp.Mes = dr.Item("mes")
                lista_VarAcumulado_VarTemp.Add(VarAcumulado_VarTemp)
            Loop
        Catch ex As Exception
            MensajeError(cnn.State, cms.CommandText)
            Throw (ex)
        Finally
            ' Closing the connection also ends the reader, which is never closed on its own.
            cnn.Close()
        End Try
        Return lista_VarAcumulado_VarTemp
    End Function
    Public Shared Function Mantenedor_VarAcumulado_VarTemp(ByVal Id_VarAcumulado_VarTemp As String, ByVal Descripcion As String, ByVal Id_Origen As String, ByVal Periodo As Integer, ByVal Incluir_Evaluacion As Integer, ByVal Mes As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer, ByVal TipoMantencion As Integer) As Boolean
        Dim strCnn = StringConexion
        Dim cnn = New SqlConnection(strCnn)
        Dim cms As New SqlCommand
        Dim actualizo As Boolean
        Try
            cnn.Open()
            cms.Connection = cnn
            ' The procedure takes its arguments by position: TipoMantencion sits between Mes and
            ' Id_Plantilla, and this text order, not the AddWithValue order, must match the
            ' procedure's parameter list.
            cms.CommandText = "SP_MANTENEDOR_ACUMULADO_VARTEMP @Id_VarAcumulado_VarTemp,@Descripcion,@Id_Origen,@Periodo,@Incluir_Evaluacion,@Mes,@TipoMantencion,@Id_Plantilla,@Id_Pais"
            ' A Nothing string is sent as an empty string, so the parameter always carries a
            ' value.
            cms.Parameters.AddWithValue("@Id_VarAcumulado_VarTemp", If(Id_VarAcumulado_VarTemp, ""))
            cms.Parameters.AddWithValue("@Descripcion", If(Descripcion, ""))
            cms.Parameters.AddWithValue("@Id_Origen", If(Id_Origen, ""))
            cms.Parameters.AddWithValue("@Periodo", Periodo)
            cms.Parameters.AddWithValue("@Incluir_Evaluacion", Incluir_Evaluacion)
            cms.Parameters.AddWithValue("@Mes", Mes)
            cms.Parameters.AddWithValue("@TipoMantencion", TipoMantencion)
            cms.Parameters.AddWithValue("@Id_Plantilla", Id_Plantilla)
            cms.Parameters.AddWithValue("@Id_Pais", Id_Pais)
            ' The affected-row count converts to Boolean: any nonzero count, including -1, sets
            ' True, and 0 leaves the default False.
            If cms.ExecuteNonQuery Then
                actualizo = True
            End If

        Catch ex As Exception
            MensajeError(cnn.State, cms.CommandText)
            Throw (ex)
        Finally
            cnn.Close()
        End Try
        Return actualizo
    End Function

End Class
