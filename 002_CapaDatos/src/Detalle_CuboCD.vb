' Reads and maintains the detail lines of a cubo, each pairing an origin code with an acronym.
' Listar returns them in Id_Detalle_Cubo order. Mantenedor_Detalle_Cubo forwards one change to a
' stored procedure and reports whether any row was affected. Both open their own connection from
' StringConexion and close it in Finally.
Imports System.Data.SqlClient
Imports ObjetosBD

Public Class Detalle_CuboCD

    ''' <summary>
    ''' Id_Cubo arrives as text and is bound as a parameter, and Nothing is sent as an empty string.
    ''' A cubo with no detail rows yields an empty Collection.
    ''' </summary>
    Public Shared Function Listar(ByVal Id_Cubo As String) As Collection

        Dim scnConnection As SqlConnection
        Dim sqlComando As SqlCommand

        Dim sConnection As String = StringConexion

        scnConnection = New SqlConnection(sConnection)
        sqlComando = New SqlCommand

        Dim datos As SqlDataReader
        Dim Col As New Collection
        Dim Cuadro As Detalle_CuboOBD
        Try
            scnConnection.Open()
            sqlComando.Connection = scnConnection
            sqlComando.CommandText = "select * from Detalle_Cubo where Id_Cubo=@Id_Cubo order by Id_Detalle_Cubo"
            sqlComando.Parameters.AddWithValue("@Id_Cubo", If(Id_Cubo, String.Empty))
            datos = sqlComando.ExecuteReader

            While datos.Read
                Cuadro = New Detalle_CuboOBD
                With Cuadro
                    .Id_Detalle_Cubo = datos.Item("Id_Detalle_Cubo")
                    .Id_Codigo_Origen = datos.Item("Id_Codigo_Origen")
                    .Acronimo = datos.Item("Acronimo")
                End With
                Col.Add(Cuadro, , , Nothing)
            End While

        Catch ex As Exception
            MensajeError(scnConnection.State, sqlComando.CommandText)
            Throw ex
        Finally
            scnConnection.Close()
        End Try

        Return Col

    End Function

    Public Shared Function Mantenedor_Detalle_Cubo(ByVal Id_Detalle_Cubo As Integer, ByVal Id_Cubo As Integer, _
    ByVal Id_Codigo_Origen As String, ByVal Acronimo As String, _
    ByVal TipoMantencion As Integer) As Boolean

        Dim scnConnection As SqlConnection
        Dim sqlComando As SqlCommand

        Dim sConnection As String = StringConexion

        scnConnection = New SqlConnection(sConnection)
        sqlComando = New SqlCommand


        Try
            scnConnection.Open()
            sqlComando.Connection = scnConnection
            ' Detail 7 of cubo 3 with type 1 gives "SP_MANTENEDOR_DETALLE_CUBO
            ' 7,3,@Id_Codigo_Origen,@Acronimo,1". The two text values are bound on the next lines,
            ' with Nothing replaced by an empty string.
            sqlComando.CommandText = "SP_MANTENEDOR_DETALLE_CUBO " & Id_Detalle_Cubo & "," & _
            Id_Cubo & "," & _
            "@Id_Codigo_Origen" & "," & _
            "@Acronimo" & "," & _
            TipoMantencion
            sqlComando.Parameters.AddWithValue("@Id_Codigo_Origen", If(Id_Codigo_Origen, String.Empty))
            sqlComando.Parameters.AddWithValue("@Acronimo", If(Acronimo, String.Empty))


            ' A nonzero affected count returns True. Zero falls out of the Try, and the function
            ' returns False.
            If sqlComando.ExecuteNonQuery() Then
                Return True
            End If

        Catch ex As Exception
            MensajeError(scnConnection.State, sqlComando.CommandText)
            Throw ex
        Finally
            scnConnection.Close()
        End Try
    End Function
End Class
