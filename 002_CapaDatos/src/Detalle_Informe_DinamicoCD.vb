' Reads and maintains the lines of a dynamic report, each with text, group, code and position.
' Listar returns every line of one report sorted by Orden, so Orden decides the sequence callers
' see. The maintenance method passes one line's values to a stored procedure and reports whether
' rows changed. Each call uses its own connection from StringConexion and closes it in Finally.
Imports System.Data.SqlClient
Imports ObjetosBD

Public Class Detalle_Informe_DinamicoCD

    ''' <summary>
    ''' All six columns are copied, including the report id already given as the argument. Lines
    ''' that share an Orden value have no fixed order relative to each other.
    ''' </summary>
    Public Shared Function Listar(ByVal Id_Informe_Dinamico As Integer) As Collection

        Dim scnConnection As SqlConnection
        Dim sqlComando As SqlCommand

        Dim sConnection As String = StringConexion

        scnConnection = New SqlConnection(sConnection)
        sqlComando = New SqlCommand

        Dim datos As SqlDataReader
        Dim Col As New Collection
        Dim Cuadro As Detalle_Informe_DinamicoOBD
        Try
            scnConnection.Open()
            sqlComando.Connection = scnConnection
            sqlComando.CommandText = "select * from Detalle_Informe_Dinamico where Id_Informe_Dinamico=" & Id_Informe_Dinamico & " order by orden"
            datos = sqlComando.ExecuteReader

            While datos.Read
                Cuadro = New Detalle_Informe_DinamicoOBD
                With Cuadro
                    .Id_Detalle_Informe_Dinamico = datos.Item("Id_Detalle_Informe_Dinamico")
                    .Id_Informe_Dinamico = datos.Item("Id_Informe_Dinamico")
                    .Texto = datos.Item("Texto")
                    .Grupo = datos.Item("Grupo")
                    .Codigo = datos.Item("Codigo")
                    .Orden = datos.Item("Orden")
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

    Public Shared Function Mantenedor_Detalle_Informe_Dinamico(ByVal Id_Detalle_Informe_Dinamico As Integer, _
    ByVal Id_Informe_Dinamico As Integer, ByVal Texto As String, ByVal Grupo As Integer, ByVal Codigo As String, ByVal Orden As Integer, ByVal TipoMantencion As Integer) As Boolean

        Dim scnConnection As SqlConnection
        Dim sqlComando As SqlCommand

        Dim sConnection As String = StringConexion

        scnConnection = New SqlConnection(sConnection)
        sqlComando = New SqlCommand


        Try
            scnConnection.Open()
            sqlComando.Connection = scnConnection
            ' The argument order must match the procedure: detail id, report id, @Texto, Grupo,
            ' @Codigo, Orden, TipoMantencion. For example, detail 0 of report 5 in group 2 at
            ' position 10 with type 1 gives "...0,5,@Texto,2,@Codigo,10,1". Quotes inside the text
            ' values need no escaping, because they are bound as parameters.
            sqlComando.CommandText = "SP_MANTENEDOR_DETALLE_INFORME_DINAMICO " & Id_Detalle_Informe_Dinamico & "," & _
            Id_Informe_Dinamico & "," & _
            "@Texto" & "," & _
            Grupo & "," & _
            "@Codigo" & "," & _
            Orden & "," & _
            TipoMantencion
            sqlComando.Parameters.AddWithValue("@Texto", If(Texto, String.Empty))
            sqlComando.Parameters.AddWithValue("@Codigo", If(Codigo, String.Empty))


            ' Returns True only for a nonzero affected count. Otherwise the function ends and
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
