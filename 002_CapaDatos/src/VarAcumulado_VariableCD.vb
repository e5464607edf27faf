' Reads and writes VarAcumulado_Variable rows for a template and country, following the same
' pattern as the VarAcumulado_Vartemp data class. Listar_VarAcumulado_Variable filters and orders
' by concatenated ids and turns each row into a VarAcumulado_VariableOBD inside a 1-based
' Collection. Mantenedor_VarAcumulado_Variable sends all its fields as parameters to
' SP_MANTENEDOR_ACUMULADO_VARIABLE and returns True when the call affected rows. Each call owns
' its own connection, closes it in Finally, and reports failures through MensajeError before
' rethrowing.
Option Explicit On
Imports ObjetosBD
Imports System.Data.SqlClient
Public Class VarAcumulado_VariableCD
    Public Shared Function Listar_VarAcumulado_Variable(ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Dim strCnn = StringConexion
        Dim cnn = New SqlConnection(strCnn)
        Dim cms As New SqlCommand
        Dim lista_VarAcumulado_Variable As New Collection
        Dim dr As SqlDataReader
        Dim VarAcumulado_Variable As VarAcumulado_VariableOBD
        Try
            cnn.Open()
            cms.Connection = cnn
            ' With Id_Plantilla 7 and Id_Pais 2, the text ends "where id_plantilla=7 and id_pais=2
            ' order by Id_VarAcumulado_Variable"; an empty result yields an empty Collection.
            cms.CommandText = "Select Id_VarAcumulado_Variable, Id_Origen, Descripcion, Periodo,Incluir_Evaluacion,Mes from VarAcumulado_Variable where id_plantilla=" & Id_Plantilla & " and id_pais=" & Id_Pais & " order by Id_VarAcumulado_Variable"
            dr = cms.ExecuteReader
            Do While dr.Read
                VarAcumulado_Variable = New VarAcumulado_VariableOBD
                VarAcumulado_Variable.Id_VarAcumulado_Variable = dr.Item("Id_VarAcumulado_Variable")
                VarAcumulado_Variable.Descripcion = dr.Item("Descripcion")
                VarAcumulado_Variable.Id_Origen = dr.Item("Id_Origen")
                VarAcumulado_Variable.Periodo = dr.Item("Periodo")
                VarAcumulado_Variable.Incluir_Evaluacion = dr.Item("Incluir_Evaluacion")
                ' The lookup of "mes" succeeds against the selected Mes column because reader name
                ' matching falls back to a case-insensitive comparison.
                VarAcumulado_Variable.Mes = dr.Item("mes")
                lista_VarAcumulado_Variable.Add(VarAcumulado_Variable)
            Loop
        Catch ex As Exception
            MensajeError(cnn.State, cms.CommandText)
            Throw (ex)
        Finally
            cnn.Close()
        End Try
        Return lista_VarAcumulado_Variable
    End Function

    Public Shared Function Mantenedor_VarAcumulado_Variable(ByVal Id_VarAcumulado_Variable As String, ByVal Descripcion As String, ByVal Id_Origen As String, ByVal Periodo As Integer, ByVal Incluir_Evaluacion As Integer, ByVal Mes As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer, ByVal TipoMantencion As Integer) As Boolean
        Dim strCnn = StringConexion
        Dim cnn = New SqlConnection(strCnn)
        Dim cms As New SqlCommand
        Dim actualizo As Boolean
        Try
            cnn.Open()
            cms.Connection = cnn
            ' The arguments are positional, and TipoMantencion is the seventh, placed before
            ' Id_Plantilla and Id_Pais; changing this order changes which value the procedure
            ' receives.
            cms.CommandText = "SP_MANTENEDOR_ACUMULADO_VARIABLE @Id_VarAcumulado_Variable,@Descripcion,@Id_Origen,@Periodo,@Incluir_Evaluacion,@Mes,@TipoMantencion,@Id_Plantilla,@Id_Pais"
            ' The If operator replaces a Nothing id, description or origin with an empty string
            ' before it is sent.
            cms.Parameters.AddWithValue("@Id_VarAcumulado_Variable", If(Id_VarAcumulado_Variable, ""))
            cms.Parameters.AddWithValue("@Descripcion", If(Descripcion, ""))
            cms.Parameters.AddWithValue("@Id_Origen", If(Id_Origen, ""))
            cms.Parameters.AddWithValue("@Periodo", Periodo)
            cms.Parameters.AddWithValue("@Incluir_Evaluacion", Incluir_Evaluacion)
            cms.Parameters.AddWithValue("@Mes", Mes)
            cms.Parameters.AddWithValue("@TipoMantencion", TipoMantencion)
            cms.Parameters.AddWithValue("@Id_Plantilla", Id_Plantilla)
            cms.Parameters.AddWithValue("@Id_Pais", Id_Pais)
            ' A nonzero count, -1 included, makes the result True; 0 keeps it False, and an
            ' exception rethrows instead of returning.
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
