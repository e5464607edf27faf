' Lists the cooperative types for a country, runs their maintenance stored procedure, and counts
' the institutions joined to one type. Each of the three methods opens its own connection and
' closes it in Finally. On failure each one reports the connection state and command text to
' MensajeError before rethrowing. The listing and the count return collections of
' Tipo_CooperativaOBD, while the maintenance call returns a Boolean.
Imports ObjetosBD
Imports System.Data.SqlClient
Public Class Tipo_CooperativaCD
    Public Shared Function Listar_Tipo_Cooperativas(ByVal Id_Pais As Integer) As Collection
        Dim StrConn As String = StringConexion
        Dim Conex As New SqlConnection(StrConn)
        Dim Comando As New SqlCommand
        Dim Resultados As SqlDataReader
        Dim Lista_Tipo_Cooperativa As New Collection
        Dim ObjTipoC As Tipo_CooperativaOBD
        Try
            Conex.Open()
            Comando.Connection = Conex
            ' Id_Pais is concatenated in as a numeric literal. Rows come back sorted by
            ' description, not by id.
            Comando.CommandText = "Select * from Tipo_Cooperativa where id_pais=" & Id_Pais & " order by descripcion"
            Resultados = Comando.ExecuteReader
            While Resultados.Read
                ObjTipoC = New Tipo_CooperativaOBD
                ObjTipoC.Id_Tipo_Cooperativa = Resultados.Item("Id_Tipo_Cooperativa")
                ObjTipoC.Descripcion = Resultados.Item("Descripcion")
                ObjTipoC.Id_Pais = Resultados.Item("Id_Pais")
                Lista_Tipo_Cooperativa.Add(ObjTipoC)
            End While
        Catch ex As Exception
            MensajeError(Conex.State, Comando.CommandText)
            Throw ex
        Finally
            Conex.Close()
        End Try
        Return Lista_Tipo_Cooperativa
    End Function
    Public Shared Function Mantenedor_Tipo_Cooperativa(ByVal Id_Tipo_Cooperativa As Integer, ByVal Descripcion As String, ByVal Id_pais As Integer, ByVal TipoMantencion As Integer) As Boolean

        Dim perfil_creado As Boolean
        Dim StrConn As String = StringConexion
        Dim Conex As New SqlConnection(StrConn)
        Dim Comando As New SqlCommand
        Try
            Conex.Open()
            Comando.Connection = Conex
            ' This is a positional call: the type id, the bound description, the country and
            ' TipoMantencion must stay in this order to line up with the procedure's parameters.
            Comando.CommandText = "SP_MANTENEDOR_TIPO_COOPERATIVA " & Id_Tipo_Cooperativa & ",@Descripcion," & Id_pais & "," & TipoMantencion
            Comando.Parameters.AddWithValue("@Descripcion", If(Descripcion, String.Empty))
            ' Any nonzero count counts as success, including the -1 returned when the procedure
            ' reports no row counts.
            Dim filas As Integer = Comando.ExecuteNonQuery
            If filas <> 0 Then
                perfil_creado = True
            End If

        Catch ex As Exception
            MensajeError(Conex.State, Comando.CommandText)
            Throw ex
        Finally
            Conex.Close()
        End Try
        Return perfil_creado

    End Function
    ''' <summary>
    ''' Counts INSTITUCION rows whose type and country both match the given values. Because the join
    ''' also matches on ID_PAIS, an institution in another country with the same type id is not
    ''' counted.
    ''' </summary>
    Public Shared Function Numero_Evaluaciones_por_Tipo_Cooperativa(ByVal Id_Tipo_Cooperativa As Integer, ByVal Id_Pais As Integer) As Collection
        Dim StrConn As String = StringConexion
        Dim Conex As New SqlConnection(StrConn)
        Dim Comando As New SqlCommand
        Dim Resultados As SqlDataReader
        Dim Listar_Cooperativa As New Collection
        Dim ObjTipoC As Tipo_CooperativaOBD
        Try
            Conex.Open()
            Comando.Connection = Conex
            Comando.CommandText = "SELECT Numero=COUNT(*) FROM TIPO_COOPERATIVA T,INSTITUCION I WHERE T.ID_TIPO_COOPERATIVA=I.ID_TIPO_COOPERATIVA AND T.ID_PAIS=I.ID_PAIS AND T.ID_TIPO_COOPERATIVA=" & Id_Tipo_Cooperativa & " AND T.Id_Pais =" & Id_Pais
            Resultados = Comando.ExecuteReader
            ' COUNT(*) returns exactly one row, so the collection always holds one object. For
            ' example, three matching institutions give Contador = 3, and none gives 0.
            While Resultados.Read
                ObjTipoC = New Tipo_CooperativaOBD
                ObjTipoC.Contador = Resultados.Item("Numero")
                Listar_Cooperativa.Add(ObjTipoC)
            End While
        Catch ex As Exception
            MensajeError(Conex.State, Comando.CommandText)
            Throw ex
        Finally
            Conex.Close()
        End Try
        Return Listar_Cooperativa
    End Function

End Class
