' Lists and maintains the Variable_Global rows for a template and country. The listing query
' concatenates both ids, orders by Id_Variable_Global, and maps each row's id and description into
' a Variable_GlobalOBD inside a 1-based Collection. The maintenance call passes its fields as
' parameters to SP_MANTENEDOR_VARIABLE_GLOBAL, forwarding TipoMantencion unchanged, and reports
' whether rows were affected. Both functions open their own connection, close it in Finally, and
' report errors through MensajeError before rethrowing.
Option Explicit On
Imports ObjetosBD
Imports System.Data.SqlClient
Public Class Variable_GlobalCD
    Public Shared Function Listar_Variables_Globales(ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Dim strCnn = StringConexion
        Dim cnn = New SqlConnection(strCnn)
        Dim cms As New SqlCommand
        Dim lista_Variable_Global As New Collection
        Dim dr As SqlDataReader
        Dim variable As Variable_GlobalOBD
        Try
            cnn.Open()
            cms.Connection = cnn
            ' Id_Plantilla 4 and Id_Pais 2 yield "where Id_Plantilla=4 and Id_Pais=2 order by
            ' Id_Variable_Global"; when no rows match, the Collection is empty.
            cms.CommandText = "select Id_Variable_Global,Descripcion from Variable_Global where Id_Plantilla=" & Id_Plantilla & " and Id_Pais=" & Id_Pais & " order by Id_Variable_Global"
            dr = cms.ExecuteReader
            Do While dr.Read
                variable = New Variable_GlobalOBD
                variable.Id_Variable_Global = dr.Item("Id_Variable_Global")
                variable.Descripcion = dr.Item("Descripcion")
                lista_Variable_Global.Add(variable)
            Loop
        Catch ex As Exception
            MensajeError(cnn.State, cms.CommandText)
            Throw (ex)
        Finally
            cnn.Close()
        End Try
        Return lista_Variable_Global
    End Function
    Public Shared Function Mantenedor_Variable_Global(ByVal Id_Variable_Global As String, ByVal Descripcion As String, ByVal Id_plantilla As Integer, ByVal Id_Pais As Integer, ByVal TipoMantencion As Integer) As Boolean
        Dim strCnn = StringConexion
        Dim cnn = New SqlConnection(strCnn)
        Dim cms As New SqlCommand
        Dim actualizo As Boolean
        Try
            cnn.Open()
            cms.Connection = cnn
            ' The arguments are positional: TipoMantencion is third, ahead of the plantilla and
            ' pais ids, so this text order must follow the procedure's parameter list.
            cms.CommandText = "SP_MANTENEDOR_VARIABLE_GLOBAL @Id_Variable_Global,@Descripcion,@TipoMantencion,@Id_plantilla,@Id_Pais"
            ' A Nothing id or description is sent as an empty string.
            cms.Parameters.AddWithValue("@Id_Variable_Global", If(Id_Variable_Global, ""))
            cms.Parameters.AddWithValue("@Descripcion", If(Descripcion, ""))
            cms.Parameters.AddWithValue("@TipoMantencion", TipoMantencion)
            cms.Parameters.AddWithValue("@Id_plantilla", Id_plantilla)
            cms.Parameters.AddWithValue("@Id_Pais", Id_Pais)
            ' A nonzero affected-row count, including -1, returns True, and 0 returns False.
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
