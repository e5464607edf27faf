' Handles dated global values through three stored procedures.
' Listar_Fechas_Detalle_Variable_Global returns, for a plantilla and pais, rows carrying Fecha,
' FechaTxt and Fecha_Contable. Listar_Detalle_Variable_Global takes a Fecha_Contable and returns
' each variable's id, Valor and Fecha for it. Mantenedor_Detalle_Variable_Global writes one value
' for one variable and Fecha_Contable. Each method uses a connection of its own that is closed in
' Finally; errors go to MensajeError and are rethrown.
Imports System.Data.SqlClient
Imports ObjetosBD

Public Class Detalle_Variable_GlobalCD
    Public Shared Function Listar_Fechas_Detalle_Variable_Global(ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Dim StringConn As String = StringConexion
        Dim Conn As SqlConnection = New SqlConnection(StringConn)
        Dim Comm As SqlCommand = New SqlCommand
        Dim Oberdetallevariableglobal As Detalle_Variable_GlobalOBD
        Dim Reader As SqlDataReader

        Dim coBardetallevariableglobal As New Collection

        Try
            Conn.Open()
            Comm.Connection = Conn
            ' Both arguments are integers written straight into the text, so no parameters are
            ' added. For example, 3 and 1 give "SP_LISTADO_FECHAS_DETALLE_VARIABLE_GLOBAL 3,1".
            Comm.CommandText = "SP_LISTADO_FECHAS_DETALLE_VARIABLE_GLOBAL " & Id_Plantilla & "," & Id_Pais
            Reader = Comm.ExecuteReader

            Do While Reader.Read
                Oberdetallevariableglobal = New Detalle_Variable_GlobalOBD
                Oberdetallevariableglobal.Fecha = Reader.Item("Fecha")
                Oberdetallevariableglobal.FechaTxt = Reader.Item("FechaTxt")
                ' Each row fills three fields of the object; the other two methods fill different
                ' subsets, so no single call populates the whole object.
                Oberdetallevariableglobal.Fecha_Contable = Reader.Item("Fecha_Contable")
                coBardetallevariableglobal.Add(Oberdetallevariableglobal)
            Loop
            ' An empty result gives an empty Collection rather than Nothing.
            Return coBardetallevariableglobal
        Catch ex As Exception
            MensajeError(Conn.State, Comm.CommandText)
            Throw ex
        Finally
            Conn.Close()
        End Try

    End Function

    Public Shared Function Listar_Detalle_Variable_Global(ByVal Fecha_Contable As String, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Dim StringConn As String = StringConexion
        Dim Conn As SqlConnection = New SqlConnection(StringConn)
        Dim Comm As SqlCommand = New SqlCommand
        Dim Oberdetallevariableglobal As Detalle_Variable_GlobalOBD
        Dim Reader As SqlDataReader

        Dim coBardetallevariableglobal As New Collection

        Try
            Conn.Open()
            Comm.Connection = Conn
            ' Fecha_Contable is kept as a string and sent as a parameter, so its format is passed
            ' through unchanged for the procedure to interpret.
            Comm.CommandText = "SP_BUSCA_DETALLE_VARIABLE_GLOBAL @Fecha_Contable," & Id_Plantilla & "," & Id_Pais
            ' A Nothing Fecha_Contable is replaced by an empty string so the parameter has a
            ' value.
            Comm.Parameters.AddWithValue("@Fecha_Contable", If(Fecha_Contable, String.Empty))
            Reader = Comm.ExecuteReader

            Do While Reader.Read
                Oberdetallevariableglobal = New Detalle_Variable_GlobalOBD
                Oberdetallevariableglobal.Id_Variable_Global = Reader.Item("Id_Variable_Global")
                Oberdetallevariableglobal.Valor = Reader.Item("Valor")
                Oberdetallevariableglobal.Fecha = Reader.Item("Fecha")
                coBardetallevariableglobal.Add(Oberdetallevariableglobal)
            Loop
            Return coBardetallevariableglobal
        Catch ex As Exception
            MensajeError(Conn.State, Comm.CommandText)
            Throw ex
        Finally
            Conn.Close()
        End Try

    End Function

    ''' <summary>
    ''' Unlike the other maintenance methods in this layer, no operation code is passed: the
    ''' procedure receives only the variable, the date, the value and the two scope ids.
    ''' </summary>
    Public Shared Function Mantenedor_Detalle_Variable_Global(ByVal Id_Variable_Global As String, ByVal Fecha_Contable As String, ByVal Valor As Double, ByVal Id_plantilla As Integer, ByVal Id_Pais As Integer) As Boolean
        Dim StringConn As String = StringConexion
        Dim Conn As SqlConnection = New SqlConnection(StringConn)
        Dim Comm As SqlCommand = New SqlCommand
        Try
            Conn.Open()
            Comm.Connection = Conn
            ' The value is formatted with the current culture and its comma turned into a dot. A
            ' Valor of 12,5 on a comma-decimal machine reaches SQL as 12.5.
            Comm.CommandText = "SP_MANTENEDOR_DETALLE_VARIABLE_GLOBAL @Id_Variable_Global,@Fecha_Contable," & Replace(Valor, ",", ".") & "," & Id_plantilla & "," & Id_Pais
            Comm.Parameters.AddWithValue("@Id_Variable_Global", If(Id_Variable_Global, String.Empty))
            ' Both string arguments are sent as parameters, with Nothing turned into an empty
            ' string.
            Comm.Parameters.AddWithValue("@Fecha_Contable", If(Fecha_Contable, String.Empty))
            ' A nonzero count, including -1, yields True. Zero ends the function with the Boolean
            ' default False.
            If Comm.ExecuteNonQuery Then
                Return True
            End If
        Catch ex As Exception
            MensajeError(Conn.State, Comm.CommandText)
            Throw ex
        Finally
            Conn.Close()
        End Try
    End Function

End Class
