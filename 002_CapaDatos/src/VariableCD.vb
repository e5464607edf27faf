' Serves Variable data for templates, countries, institutions and evaluations. Every function
' opens a connection from StringConexion, runs one statement, maps reader rows into VariableOBD or
' AuxiliaresOBD objects inside a 1-based Collection, and closes the connection in Finally. Most
' reads call stored procedures by name with the ids concatenated into the text, while
' Mantenedor_Variables sends its fields as parameters and returns whether rows were affected. Each
' function fills only the properties its own result set supplies, so the same VariableOBD type
' comes back with different fields set depending on which function was called. Errors go to
' MensajeError with the connection state and command text, then are rethrown.
Option Explicit On
Imports ObjetosBD
Imports System.Data.SqlClient
Public Class VariableCD
    Public Shared Function Listar_Variables(ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Dim strCnn = StringConexion
        Dim cnn = New SqlConnection(strCnn)
        Dim cms As New SqlCommand
        Dim lista_Variable As New Collection
        Dim dr As SqlDataReader
        Dim variable As VariableOBD
        Try
            cnn.Open()
            cms.Connection = cnn
            ' A procedure name may start a batch without EXEC, so Id_Plantilla 4 and Id_Pais 2
            ' produce "SP_LISTADO_VARIABLES 4,2".
            cms.CommandText = "SP_LISTADO_VARIABLES " & Id_Plantilla & "," & Id_Pais
            dr = cms.ExecuteReader
            Do While dr.Read
                variable = New VariableOBD
                variable.Id_Variable = dr.Item("Id_Variable")
                variable.Descripcion = dr.Item("Descripcion")
                variable.Id_Tipo_Variable = dr.Item("Id_Tipo_Variable")
                variable.Id_Tipo_Cooperativa = dr.Item("Id_Tipo_Cooperativa")
                ' Only the id, description and the two type ids are set here; Valor is left unset
                ' for these objects.
                lista_Variable.Add(variable)
            Loop
        Catch ex As Exception
            MensajeError(cnn.State, cms.CommandText)
            Throw (ex)
        Finally
            cnn.Close()
        End Try
        Return lista_Variable
    End Function
    Public Shared Function Mantenedor_Variables(ByVal Id_Variable As String, ByVal Descripcion As String, ByVal Id_tipo_variable As Integer, ByVal Id_plantilla As Integer, ByVal Id_pais As Integer, ByVal Id_tipo_cooperativa As Integer, ByVal Tipomantencion As Integer) As Boolean
        Dim strCnn = StringConexion
        Dim cnn = New SqlConnection(strCnn)
        Dim cms As New SqlCommand
        Dim actualizo As Boolean
        Try
            cnn.Open()
            cms.Connection = cnn
            ' The arguments are positional: Tipomantencion is fourth, before the plantilla, pais
            ' and cooperativa ids, whatever order the parameters are added in below.
            cms.CommandText = "SP_MANTENEDOR_VARIABLES @Id_Variable,@Descripcion,@Id_tipo_variable,@Tipomantencion,@Id_plantilla,@Id_pais,@Id_tipo_cooperativa"
            cms.Parameters.AddWithValue("@Id_Variable", If(Id_Variable, ""))
            cms.Parameters.AddWithValue("@Descripcion", If(Descripcion, ""))
            cms.Parameters.AddWithValue("@Id_tipo_variable", Id_tipo_variable)
            cms.Parameters.AddWithValue("@Tipomantencion", Tipomantencion)
            cms.Parameters.AddWithValue("@Id_plantilla", Id_plantilla)
            cms.Parameters.AddWithValue("@Id_pais", Id_pais)
            cms.Parameters.AddWithValue("@Id_tipo_cooperativa", Id_tipo_cooperativa)
            ' The affected-row count decides the result: nonzero, including -1, returns True, and
            ' 0 returns False.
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
    ' lISTA LAS VARIABLES QUE ESTAN INVOLUCRADAS EN EL INDICADOR BASE ASOCIADO A ESTA PLANTILLA DE EVALUACION , PARA PERMITIR SU MANTENCION
    Public Shared Function Listar_Variables_Indicador_Base(ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Dim strCnn = StringConexion
        Dim cnn = New SqlConnection(strCnn)
        Dim cms As New SqlCommand
        Dim lista_Variable As New Collection
        Dim dr As SqlDataReader
        Dim variable As VariableOBD
        Try
            cnn.Open()
            cms.Connection = cnn
            cms.CommandText = "SP_LISTADO_VARIABLES_INDICADOR_BASE " & Id_Plantilla & "," & Id_Pais
            dr = cms.ExecuteReader
            Do While dr.Read
                variable = New VariableOBD
                ' This result set names the id column Variable rather than Id_Variable, and only
                ' the id is filled, so Descripcion and the type fields stay unset.
                variable.Id_Variable = dr.Item("Variable")
                lista_Variable.Add(variable)
            Loop
        Catch ex As Exception
            MensajeError(cnn.State, cms.CommandText)
            Throw (ex)
        Finally
            cnn.Close()
        End Try
        Return lista_Variable
    End Function
    Public Shared Function Valida_Variables_Mostrar(ByVal Id_Institucion As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Dim strCnn = StringConexion
        Dim cnn = New SqlConnection(strCnn)
        Dim cms As New SqlCommand
        Dim dr As SqlDataReader
        Dim aux As AuxiliaresOBD
        Dim lista_resultado As New Collection
        Try
            cnn.Open()
            cms.Connection = cnn
            ' The three ids go in the order institution, template, country; for example 10, 4 and
            ' 2 give "SP_VALIDA_VARIABLES_MOSTRAR 10,4,2".
            cms.CommandText = "SP_VALIDA_VARIABLES_MOSTRAR " & Id_Institucion & "," & Id_Plantilla & "," & Id_Pais
            dr = cms.ExecuteReader
            Do While dr.Read
                aux = New AuxiliaresOBD
                ' Each row's Numero becomes the NumeroEntero1 of one AuxiliaresOBD, so the caller
                ' receives exactly one entry per returned row.
                aux.NumeroEntero1 = dr.Item("Numero")
                lista_resultado.Add(aux)
            Loop
        Catch ex As Exception
            MensajeError(cnn.State, cms.CommandText)
            Throw (ex)
        Finally
            cnn.Close()
        End Try
        Return lista_resultado
    End Function
    ' Lista todas las variables que estan cargadas para una determinada evaluacion , para ser mostradas al reeditar la evaluacion
    Public Shared Function Listar_Variables_Evaluacion(ByVal Id_Evaluacion As Int64) As Collection
        Dim strCnn = StringConexion
        Dim cnn = New SqlConnection(strCnn)
        Dim cms As New SqlCommand
        Dim lista_Variable As New Collection
        Dim dr As SqlDataReader
        Dim variable As VariableOBD
        Try
            cnn.Open()
            cms.Connection = cnn
            ' Id_Evaluacion is Int64 and is concatenated in full, so 5000000000 gives
            ' "SP_LISTADO_VARIABLES_CARGA_EVALUACION 5000000000".
            cms.CommandText = "SP_LISTADO_VARIABLES_CARGA_EVALUACION " & Id_Evaluacion
            dr = cms.ExecuteReader
            Do While dr.Read
                variable = New VariableOBD
                variable.Id_Variable = dr.Item("Id_Variable")
                variable.Descripcion = dr.Item("Descripcion")
                ' This is the only listing in the class that fills Descripcion and Valor together.
                variable.Valor = dr.Item("Valor")
                lista_Variable.Add(variable)
            Loop
        Catch ex As Exception
            MensajeError(cnn.State, cms.CommandText)
            Throw (ex)
        Finally
            cnn.Close()
        End Try
        Return lista_Variable
    End Function
    'Listas las variables necesarias para una nueva evaluacion
    Public Shared Function Listar_Variables_Nueva_Evaluacion(ByVal Id_Institucion As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Dim strCnn = StringConexion
        Dim cnn = New SqlConnection(strCnn)
        Dim cms As New SqlCommand
        Dim lista_Variable As New Collection
        Dim dr As SqlDataReader
        Dim variable As VariableOBD
        Try
            cnn.Open()
            cms.Connection = cnn
            cms.CommandText = "SP_LISTADO_VARIABLES_NUEVA_EVALUACION " & Id_Institucion & "," & Id_Plantilla & "," & Id_Pais
            dr = cms.ExecuteReader
            Do While dr.Read
                variable = New VariableOBD
                variable.Id_Variable = dr.Item("Id_Variable")
                variable.Descripcion = dr.Item("Descripcion")
                ' Only Id_Variable and Descripcion are mapped, with no Valor, unlike
                ' Listar_Variables_Evaluacion.
                lista_Variable.Add(variable)
            Loop
        Catch ex As Exception
            MensajeError(cnn.State, cms.CommandText)
            Throw (ex)
        Finally
            cnn.Close()
        End Try
        Return lista_Variable
    End Function
    ' Calcula y suma las Variables Extras para el indicador base ultima evaluacion en base a la regla definida para el indicador base (suma,promedio,maximo,mininmo,%)
    Public Shared Function Calcula_Variables_Extras(ByVal Id_Evaluacion As Int64) As Collection
        Dim strCnn = StringConexion
        Dim cnn = New SqlConnection(strCnn)
        Dim cms As New SqlCommand
        Dim lista_Variable As New Collection
        Dim dr As SqlDataReader
        Dim variable As VariableOBD
        Try
            cnn.Open()
            cms.Connection = cnn
            cms.CommandText = "SP_CALCULA_VARIABLE_PROMEDIOS " & Id_Evaluacion
            dr = cms.ExecuteReader
            Do While dr.Read
                variable = New VariableOBD
                ' As in Listar_Variables_Indicador_Base, the id arrives in a column named
                ' Variable; Valor is the value the procedure returns for that id.
                variable.Id_Variable = dr.Item("Variable")
                variable.Valor = dr.Item("Valor")
                lista_Variable.Add(variable)
            Loop
        Catch ex As Exception
            MensajeError(cnn.State, cms.CommandText)
            Throw (ex)
        Finally
            cnn.Close()
        End Try
        Return lista_Variable
    End Function
End Class
