' Loads the stored extra-variable values of one evaluation from Detalle_Evaluacion_Variable_Extra.
' Each row's Id_Variable_Extra and Valor are mapped into a Variables_ExtrasOBD inside a 1-based
' Collection. The connection opens per call and closes in Finally, and failures go to MensajeError
' before being rethrown.
Imports System.Data.SqlClient
Imports ObjetosBD
Public Class Variable_ExtraCD
    Public Shared Function Listar_Valores_Variables_Extras(ByVal Id_Evaluacion As Int64) As Collection
        Dim strCnn = StringConexion
        Dim cnn = New SqlConnection(strCnn)
        Dim cms As New SqlCommand
        Dim lista_Variable_Extra As New Collection
        Dim dr As SqlDataReader
        Dim variable As Variables_ExtrasOBD
        Try
            cnn.Open()
            cms.Connection = cnn
            ' Select * returns every column, but only the two read by name below are used, so
            ' extra columns are ignored.
            cms.CommandText = "select * from Detalle_Evaluacion_Variable_Extra where Id_Evaluacion=" & Id_Evaluacion
            dr = cms.ExecuteReader
            Do While dr.Read
                variable = New Variables_ExtrasOBD
                variable.Id_Variable_Extra = dr.Item("Id_Variable_Extra")
                variable.Valor = dr.Item("Valor")
                lista_Variable_Extra.Add(variable)
            Loop
        Catch ex As Exception
            MensajeError(cnn.State, cms.CommandText)
            Throw (ex)
        Finally
            cnn.Close()
        End Try
        Return lista_Variable_Extra
    End Function
End Class
