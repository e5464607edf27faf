
''' <summary>
''' Data access for the indicators of a template and country. Each call opens its own connection,
''' reports a failure through MensajeError, rethrows it, and closes the connection.
''' </summary>
Public Class IndicadorCD
    ''' <summary>
    ''' Lists the template's indicators in tree order (Nivel1 to Nivel4), or only the one whose
    ''' code is Id_Indicador when it is not empty.
    ''' </summary>
    Public Shared Function Listar_Indicadores(ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer, ByVal Id_Indicador As String) As Collection
        ' Each call opens and closes its own connection. Rows come back in the order the procedure
        ' returns them, in a one-based VB Collection, which is empty rather than Nothing when no
        ' row matches.
        Dim cnn As New SqlConnection(StringConexion)
        Dim cms As New SqlCommand
        Dim lista_Indicadores As New Collection
        Dim dr As SqlDataReader
        Dim Indicador As IndicadorOBD
        Try
            cnn.Open()
            cms.Connection = cnn
            ' The procedure name and its arguments are sent as command text. SQL Server runs a
            ' procedure named as the first statement of a batch without EXEC, and it binds
            ' @Id_Plantilla, @Id_Pais and @Id_Indicador by the names added below.
            cms.CommandText = "SP_LISTADO_INDICADORES @Id_Plantilla,@Id_Pais,@Id_Indicador"
            cms.Parameters.AddWithValue("@Id_Plantilla", Id_Plantilla)
            cms.Parameters.AddWithValue("@Id_Pais", Id_Pais)
            ' A Nothing code is sent as an empty string, so it gives the same whole-template list
            ' as an empty code; a parameter with a Nothing value would not be sent at all.
            cms.Parameters.AddWithValue("@Id_Indicador", If(Id_Indicador, ""))
            dr = cms.ExecuteReader
            Do While dr.Read
                Indicador = New IndicadorOBD
                Indicador.Id_Indicador = dr.Item("Id_Indicador")
                Indicador.Descripcion = dr.Item("Descripcion")
                Indicador.Formula = dr.Item("Formula")
                Indicador.Tipo = dr.Item("Tipo")
                Indicador.TipoRango = dr.Item("TipoRango")
                Indicador.Nivel = dr.Item("Nivel")
                Indicador.Nivel1 = dr.Item("Nivel1")
                Indicador.Nivel2 = dr.Item("Nivel2")
                Indicador.Nivel3 = dr.Item("Nivel3")
                Indicador.Nivel4 = dr.Item("Nivel4")
                Indicador.Comentario = dr.Item("Comentario")
                Indicador.Pregunta = dr.Item("Pregunta")
                Indicador.Rango1 = dr.Item("Rango1")
                Indicador.Rango2 = dr.Item("Rango2")
                ' The ranges: each column R0_ to R5_ goes to the property of its name.
                For i As Integer = 0 To dr.FieldCount - 1
                    ' Like with "R#_*" needs R, one digit and an underscore at the start. So
                    ' R0_Usar and R3_Valor2 match, but Rango1 does not, because "a" is not a
                    ' digit. Each matching column is assigned through CallByName to the property
                    ' with exactly that name, so IndicadorOBD needs a property for every such
                    ' column the procedure returns.
                    If dr.GetName(i) Like "R#_*" Then CallByName(Indicador, dr.GetName(i), CallType.Let, dr.Item(i))
                Next
                ' Added without a key, so duplicates are kept and the procedure's tree order is
                ' preserved.
                lista_Indicadores.Add(Indicador)
            Loop
        Catch ex As Exception
            ' MensajeError receives the connection state and the command text at the moment of
            ' failure. The exception is then thrown on to the caller, so the caller sees both the
            ' message and the error.
            MensajeError(cnn.State, cms.CommandText)
            Throw ex
        Finally
            ' Runs on success and on failure alike. Closing a connection that never opened does
            ' not raise an error, and closing the connection also closes the reader.
            cnn.Close()
        End Try
        Return lista_Indicadores
    End Function

    ''' <summary>
    ''' Lists the indicators that give a number (all but the question type, TipoRango 1) in tree
    ''' order, so every parent comes before its children.
    ''' </summary>
    Public Shared Function Listar_Indicadores_Numericos(ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        ' Only the identity, type and Nivel1 to Nivel4 columns are read. Formula, ranges and
        ' comment stay at their defaults in these objects, so callers that need them must use
        ' Listar_Indicadores.
        Dim cnn As New SqlConnection(StringConexion)
        Dim cms As New SqlCommand
        Dim lista_Indicadores As New Collection
        Dim dr As SqlDataReader
        Dim Indicador As IndicadorOBD
        Try
            cnn.Open()
            cms.Connection = cnn
            cms.CommandText = "SP_LISTADO_INDICADORES_NUMERICOS @Id_Plantilla,@Id_Pais"
            cms.Parameters.AddWithValue("@Id_Plantilla", Id_Plantilla)
            cms.Parameters.AddWithValue("@Id_Pais", Id_Pais)
            dr = cms.ExecuteReader
            Do While dr.Read
                Indicador = New IndicadorOBD
                Indicador.Id_Indicador = dr.Item("Id_Indicador")
                Indicador.Descripcion = dr.Item("Descripcion")
                Indicador.Tipo = dr.Item("Tipo")
                Indicador.Nivel1 = dr.Item("Nivel1")
                Indicador.Nivel2 = dr.Item("Nivel2")
                Indicador.Nivel3 = dr.Item("Nivel3")
                Indicador.Nivel4 = dr.Item("Nivel4")
                lista_Indicadores.Add(Indicador)
            Loop
        Catch ex As Exception
            MensajeError(cnn.State, cms.CommandText)
            Throw ex
        Finally
            cnn.Close()
        End Try
        Return lista_Indicadores
    End Function

    ''' <summary>
    ''' Returns the module (first-level indicator) of the evaluation's template whose Subtipo is
    ''' Id_SubTipo.
    ''' </summary>
    Public Shared Function Listar_Indicador_Modulo(ByVal Id_Evaluacion As Long, ByVal Id_Pais As Integer, ByVal Id_SubTipo As Integer) As Collection
        ' Reads only code and description. Callers get an empty collection when the template has
        ' no module with that Subtipo.
        Dim cnn As New SqlConnection(StringConexion)
        Dim cms As New SqlCommand
        Dim lista_Indicadores As New Collection
        Dim dr As SqlDataReader
        Dim Indicador As IndicadorOBD
        Try
            cnn.Open()
            cms.Connection = cnn
            cms.CommandText = "SP_LISTADO_INDICADOR_MODULO @Id_Evaluacion,@Id_Pais,@Id_SubTipo"
            cms.Parameters.AddWithValue("@Id_Evaluacion", Id_Evaluacion)
            cms.Parameters.AddWithValue("@Id_Pais", Id_Pais)
            cms.Parameters.AddWithValue("@Id_SubTipo", Id_SubTipo)
            dr = cms.ExecuteReader
            Do While dr.Read
                Indicador = New IndicadorOBD
                Indicador.Id_Indicador = dr.Item("Id_Indicador")
                Indicador.Descripcion = dr.Item("Descripcion")
                lista_Indicadores.Add(Indicador)
            Loop
        Catch ex As Exception
            MensajeError(cnn.State, cms.CommandText)
            Throw ex
        Finally
            cnn.Close()
        End Try
        Return lista_Indicadores
    End Function

    ''' <summary>
    ''' Returns the formula of one indicator of the evaluation's template.
    ''' </summary>
    Public Shared Function Listar_Formula_Indicador(ByVal Id_Evaluacion As Long, ByVal Id_Indicador As String) As Collection
        ' Fills only Id_Indicador and Formula, one object per row returned. A Nothing code is sent
        ' as an empty string, as in Listar_Indicadores.
        Dim cnn As New SqlConnection(StringConexion)
        Dim cms As New SqlCommand
        Dim lista_Indicadores As New Collection
        Dim dr As SqlDataReader
        Dim Indicador As IndicadorOBD
        Try
            cnn.Open()
            cms.Connection = cnn
            cms.CommandText = "SP_LISTADO_FORMULA_INDICADOR @Id_Evaluacion,@Id_Indicador"
            cms.Parameters.AddWithValue("@Id_Evaluacion", Id_Evaluacion)
            cms.Parameters.AddWithValue("@Id_Indicador", If(Id_Indicador, ""))
            dr = cms.ExecuteReader
            Do While dr.Read
                Indicador = New IndicadorOBD
                Indicador.Id_Indicador = dr.Item("Id_Indicador")
                Indicador.Formula = dr.Item("Formula")
                lista_Indicadores.Add(Indicador)
            Loop
        Catch ex As Exception
            MensajeError(cnn.State, cms.CommandText)
            Throw ex
        Finally
            cnn.Close()
        End Try
        Return lista_Indicadores
    End Function

    ''' <summary>
    ''' Deletes the indicator with every indicator below it in the tree, and their weightings.
    ''' </summary>
    Public Shared Function Eliminar(ByVal Id_Indicador As String, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Boolean
        ' The removal of the subtree and its weightings happens in SP_BORRA_INDICADOR. This method
        ' only passes the three keys.
        Dim cnn As New SqlConnection(StringConexion)
        Dim cms As New SqlCommand
        Dim actualizo As Boolean
        Try
            cnn.Open()
            cms.Connection = cnn
            cms.CommandText = "SP_BORRA_INDICADOR @Id_Indicador,@Id_Plantilla,@Id_Pais"
            cms.Parameters.AddWithValue("@Id_Indicador", If(Id_Indicador, ""))
            cms.Parameters.AddWithValue("@Id_Plantilla", Id_Plantilla)
            cms.Parameters.AddWithValue("@Id_Pais", Id_Pais)
            ' ExecuteNonQuery returns a row count that If turns into a Boolean. 0 rows gives False
            ' and 3 gives True. When the procedure runs with NOCOUNT on, the count is -1, which
            ' also gives True.
            If cms.ExecuteNonQuery Then
                actualizo = True
            End If
        Catch ex As Exception
            MensajeError(cnn.State, cms.CommandText)
            Throw ex
        Finally
            cnn.Close()
        End Try
        Return actualizo
    End Function

    ''' <summary>
    ''' Saves a base indicator. Nuevo 1 adds it under Id_Indicador_Precedente at position Orden;
    ''' Nuevo 0 updates the indicator Id_Indicador and moves it to position Orden among its
    ''' siblings. Rango1 and Rango2 are -999 when unused.
    ''' </summary>
    Public Shared Function Grabar_Base(ByVal Id_Indicador As String, ByVal Descripcion As String, ByVal Comentario As String, ByVal Formula As String, ByVal Pregunta As String, ByVal EstadoDef As Integer, ByVal TipoRango As Integer, _
        ByVal R0_Usar As Integer, ByVal R0_Opcomparacion1 As Integer, ByVal R0_Valor1 As String, ByVal R0_Variable1 As String, ByVal R0_Respuesta1 As Integer, ByVal R0_Oplogico1 As Integer, ByVal R0_Opcomparacion2 As Integer, ByVal R0_Valor2 As String, ByVal R0_Variable2 As String, ByVal R0_Respuesta2 As Integer, ByVal R0_Oplogico2 As Integer, ByVal R0_Opcomparacion3 As Integer, ByVal R0_Valor3 As String, ByVal R0_Variable3 As String, ByVal R0_Respuesta3 As Integer, ByVal R0_Oplogico3 As Integer, ByVal R0_Opcomparacion4 As Integer, ByVal R0_Valor4 As String, ByVal R0_Variable4 As String, ByVal R0_Respuesta4 As Integer, _
        ByVal R1_Usar As Integer, ByVal R1_Opcomparacion1 As Integer, ByVal R1_Valor1 As String, ByVal R1_Variable1 As String, ByVal R1_Respuesta1 As Integer, ByVal R1_Oplogico1 As Integer, ByVal R1_Opcomparacion2 As Integer, ByVal R1_Valor2 As String, ByVal R1_Variable2 As String, ByVal R1_Respuesta2 As Integer, ByVal R1_Oplogico2 As Integer, ByVal R1_Opcomparacion3 As Integer, ByVal R1_Valor3 As String, ByVal R1_Variable3 As String, ByVal R1_Respuesta3 As Integer, ByVal R1_Oplogico3 As Integer, ByVal R1_Opcomparacion4 As Integer, ByVal R1_Valor4 As String, ByVal R1_Variable4 As String, ByVal R1_Respuesta4 As Integer, _
        ByVal R2_Usar As Integer, ByVal R2_Opcomparacion1 As Integer, ByVal R2_Valor1 As String, ByVal R2_Variable1 As String, ByVal R2_Respuesta1 As Integer, ByVal R2_Oplogico1 As Integer, ByVal R2_Opcomparacion2 As Integer, ByVal R2_Valor2 As String, ByVal R2_Variable2 As String, ByVal R2_Respuesta2 As Integer, ByVal R2_Oplogico2 As Integer, ByVal R2_Opcomparacion3 As Integer, ByVal R2_Valor3 As String, ByVal R2_Variable3 As String, ByVal R2_Respuesta3 As Integer, ByVal R2_Oplogico3 As Integer, ByVal R2_Opcomparacion4 As Integer, ByVal R2_Valor4 As String, ByVal R2_Variable4 As String, ByVal R2_Respuesta4 As Integer, _
        ByVal R3_Usar As Integer, ByVal R3_Opcomparacion1 As Integer, ByVal R3_Valor1 As String, ByVal R3_Variable1 As String, ByVal R3_Respuesta1 As Integer, ByVal R3_Oplogico1 As Integer, ByVal R3_Opcomparacion2 As Integer, ByVal R3_Valor2 As String, ByVal R3_Variable2 As String, ByVal R3_Respuesta2 As Integer, ByVal R3_Oplogico2 As Integer, ByVal R3_Opcomparacion3 As Integer, ByVal R3_Valor3 As String, ByVal R3_Variable3 As String, ByVal R3_Respuesta3 As Integer, ByVal R3_Oplogico3 As Integer, ByVal R3_Opcomparacion4 As Integer, ByVal R3_Valor4 As String, ByVal R3_Variable4 As String, ByVal R3_Respuesta4 As Integer, _
        ByVal R4_Usar As Integer, ByVal R4_Opcomparacion1 As Integer, ByVal R4_Valor1 As String, ByVal R4_Variable1 As String, ByVal R4_Respuesta1 As Integer, ByVal R4_Oplogico1 As Integer, ByVal R4_Opcomparacion2 As Integer, ByVal R4_Valor2 As String, ByVal R4_Variable2 As String, ByVal R4_Respuesta2 As Integer, ByVal R4_Oplogico2 As Integer, ByVal R4_Opcomparacion3 As Integer, ByVal R4_Valor3 As String, ByVal R4_Variable3 As String, ByVal R4_Respuesta3 As Integer, ByVal R4_Oplogico3 As Integer, ByVal R4_Opcomparacion4 As Integer, ByVal R4_Valor4 As String, ByVal R4_Variable4 As String, ByVal R4_Respuesta4 As Integer, _
        ByVal R5_Usar As Integer, ByVal R5_Opcomparacion1 As Integer, ByVal R5_Valor1 As String, ByVal R5_Variable1 As String, ByVal R5_Respuesta1 As Integer, ByVal R5_Oplogico1 As Integer, ByVal R5_Opcomparacion2 As Integer, ByVal R5_Valor2 As String, ByVal R5_Variable2 As String, ByVal R5_Respuesta2 As Integer, ByVal R5_Oplogico2 As Integer, ByVal R5_Opcomparacion3 As Integer, ByVal R5_Valor3 As String, ByVal R5_Variable3 As String, ByVal R5_Respuesta3 As Integer, ByVal R5_Oplogico3 As Integer, ByVal R5_Opcomparacion4 As Integer, ByVal R5_Valor4 As String, ByVal R5_Variable4 As String, ByVal R5_Respuesta4 As Integer, _
        ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer, ByVal Id_Indicador_Precedente As String, ByVal Orden As Integer, ByVal Nuevo As Integer, ByVal Rango1 As Double, ByVal Rango2 As Double) As Boolean
        ' Grabar binds these values by position, so this order must match the parameter order of
        ' SP_GRABA_INDICADOR_BASE. That is 7 leading values, then six range blocks of 20 values
        ' each (Usar, four comparison groups, three logical operators), then 7 trailing values:
        ' 134 in all, sent as @P0 to @P133.
        Dim Valores() As Object = {Id_Indicador, Descripcion, Comentario, Formula, Pregunta, EstadoDef, TipoRango, _
            R0_Usar, R0_Opcomparacion1, R0_Valor1, R0_Variable1, R0_Respuesta1, R0_Oplogico1, R0_Opcomparacion2, R0_Valor2, R0_Variable2, R0_Respuesta2, R0_Oplogico2, R0_Opcomparacion3, R0_Valor3, R0_Variable3, R0_Respuesta3, R0_Oplogico3, R0_Opcomparacion4, R0_Valor4, R0_Variable4, R0_Respuesta4, _
            R1_Usar, R1_Opcomparacion1, R1_Valor1, R1_Variable1, R1_Respuesta1, R1_Oplogico1, R1_Opcomparacion2, R1_Valor2, R1_Variable2, R1_Respuesta2, R1_Oplogico2, R1_Opcomparacion3, R1_Valor3, R1_Variable3, R1_Respuesta3, R1_Oplogico3, R1_Opcomparacion4, R1_Valor4, R1_Variable4, R1_Respuesta4, _
            R2_Usar, R2_Opcomparacion1, R2_Valor1, R2_Variable1, R2_Respuesta1, R2_Oplogico1, R2_Opcomparacion2, R2_Valor2, R2_Variable2, R2_Respuesta2, R2_Oplogico2, R2_Opcomparacion3, R2_Valor3, R2_Variable3, R2_Respuesta3, R2_Oplogico3, R2_Opcomparacion4, R2_Valor4, R2_Variable4, R2_Respuesta4, _
            R3_Usar, R3_Opcomparacion1, R3_Valor1, R3_Variable1, R3_Respuesta1, R3_Oplogico1, R3_Opcomparacion2, R3_Valor2, R3_Variable2, R3_Respuesta2, R3_Oplogico2, R3_Opcomparacion3, R3_Valor3, R3_Variable3, R3_Respuesta3, R3_Oplogico3, R3_Opcomparacion4, R3_Valor4, R3_Variable4, R3_Respuesta4, _
            R4_Usar, R4_Opcomparacion1, R4_Valor1, R4_Variable1, R4_Respuesta1, R4_Oplogico1, R4_Opcomparacion2, R4_Valor2, R4_Variable2, R4_Respuesta2, R4_Oplogico2, R4_Opcomparacion3, R4_Valor3, R4_Variable3, R4_Respuesta3, R4_Oplogico3, R4_Opcomparacion4, R4_Valor4, R4_Variable4, R4_Respuesta4, _
            R5_Usar, R5_Opcomparacion1, R5_Valor1, R5_Variable1, R5_Respuesta1, R5_Oplogico1, R5_Opcomparacion2, R5_Valor2, R5_Variable2, R5_Respuesta2, R5_Oplogico2, R5_Opcomparacion3, R5_Valor3, R5_Variable3, R5_Respuesta3, R5_Oplogico3, R5_Opcomparacion4, R5_Valor4, R5_Variable4, R5_Respuesta4, _
            Id_Plantilla, Id_Pais, Id_Indicador_Precedente, Orden, Nuevo, Rango1, Rango2}
        ' Returns what Grabar returns: True when the procedure reports a nonzero row count.
        Return Grabar("SP_GRABA_INDICADOR_BASE", Valores)
    End Function

    ''' <summary>
    ''' Saves a derived indicator, with Nuevo, Orden and Id_Indicador_Precedente as in Grabar_Base.
    ''' </summary>
    Public Shared Function Grabar_Derivado(ByVal Id_Indicador As String, ByVal Descripcion As String, ByVal Comentario As String, _
        ByVal R0_Opcomparacion1 As Integer, ByVal R0_Valor1 As Double, ByVal R0_Oplogico1 As Integer, ByVal R0_Opcomparacion2 As Integer, ByVal R0_Valor2 As Double, _
        ByVal R1_Opcomparacion1 As Integer, ByVal R1_Valor1 As Double, ByVal R1_Oplogico1 As Integer, ByVal R1_Opcomparacion2 As Integer, ByVal R1_Valor2 As Double, _
        ByVal R2_Opcomparacion1 As Integer, ByVal R2_Valor1 As Double, ByVal R2_Oplogico1 As Integer, ByVal R2_Opcomparacion2 As Integer, ByVal R2_Valor2 As Double, _
        ByVal R3_Opcomparacion1 As Integer, ByVal R3_Valor1 As Double, ByVal R3_Oplogico1 As Integer, ByVal R3_Opcomparacion2 As Integer, ByVal R3_Valor2 As Double, _
        ByVal R4_Opcomparacion1 As Integer, ByVal R4_Valor1 As Double, ByVal R4_Oplogico1 As Integer, ByVal R4_Opcomparacion2 As Integer, ByVal R4_Valor2 As Double, _
        ByVal R5_Opcomparacion1 As Integer, ByVal R5_Valor1 As Double, ByVal R5_Oplogico1 As Integer, ByVal R5_Opcomparacion2 As Integer, ByVal R5_Valor2 As Double, _
        ByVal R0_Usar As Integer, ByVal R1_Usar As Integer, ByVal R2_Usar As Integer, ByVal R3_Usar As Integer, ByVal R4_Usar As Integer, ByVal R5_Usar As Integer, _
        ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer, ByVal Id_Indicador_Precedente As String, ByVal Orden As Integer, ByVal Nuevo As Integer, ByVal Rango1 As Double, ByVal Rango2 As Double) As Boolean
        ' Again positional, but in the derived layout. There are 3 leading values, six blocks of 5
        ' with numeric Valor and no Variable or Respuesta, then all six Usar flags together, then
        ' the 7 trailing values. That makes 46 values, @P0 to @P45, matching
        ' SP_GRABA_INDICADOR_DERIVADO.
        Dim Valores() As Object = {Id_Indicador, Descripcion, Comentario, _
            R0_Opcomparacion1, R0_Valor1, R0_Oplogico1, R0_Opcomparacion2, R0_Valor2, _
            R1_Opcomparacion1, R1_Valor1, R1_Oplogico1, R1_Opcomparacion2, R1_Valor2, _
            R2_Opcomparacion1, R2_Valor1, R2_Oplogico1, R2_Opcomparacion2, R2_Valor2, _
            R3_Opcomparacion1, R3_Valor1, R3_Oplogico1, R3_Opcomparacion2, R3_Valor2, _
            R4_Opcomparacion1, R4_Valor1, R4_Oplogico1, R4_Opcomparacion2, R4_Valor2, _
            R5_Opcomparacion1, R5_Valor1, R5_Oplogico1, R5_Opcomparacion2, R5_Valor2, _
            R0_Usar, R1_Usar, R2_Usar, R3_Usar, R4_Usar, R5_Usar, _
            Id_Plantilla, Id_Pais, Id_Indicador_Precedente, Orden, Nuevo, Rango1, Rango2}
        ' Any reordering of Valores must be mirrored in the procedure, because no names carry the
        ' meaning.
        Return Grabar("SP_GRABA_INDICADOR_DERIVADO", Valores)
    End Function

    ''' <summary>
    ''' Calls the procedure with one parameter per value, in the given order, since the arguments
    ''' bind by position. A Nothing string is sent as an empty string.
    ''' </summary>
    Private Shared Function Grabar(ByVal Procedimiento As String, ByVal Valores() As Object) As Boolean
        ' Shared by both save methods, with the same open, report, rethrow and close handling as
        ' the list calls.
        Dim cnn As New SqlConnection(StringConexion)
        Dim cms As New SqlCommand
        Dim actualizo As Boolean
        Dim i As Integer
        Try
            cnn.Open()
            cms.Connection = cnn
            ' The trailing space separates the procedure name from the first argument placeholder.
            cms.CommandText = Procedimiento & " "
            For i = 0 To Valores.Length - 1
                ' Example: with three values the text becomes "PROC @P0,@P1,@P2". No comma goes
                ' before the first placeholder, and the procedure receives the placeholders in
                ' order as its arguments.
                cms.CommandText &= IIf(i = 0, "", ",") & "@P" & i
                ' Only a Nothing value is replaced by "". A boxed 0 or -999 is not Nothing and is
                ' sent as a number, so a Nothing Id_Indicador_Precedente arrives as an empty
                ' string.
                cms.Parameters.AddWithValue("@P" & i, If(Valores(i), ""))
            Next
            ' Same conversion as in Eliminar: any nonzero count, including -1, counts as saved.
            If cms.ExecuteNonQuery Then
                actualizo = True
            End If
        Catch ex As Exception
            ' The command text reported here contains the placeholders, not the values.
            MensajeError(cnn.State, cms.CommandText)
            Throw ex
        Finally
            ' Closes the connection whether the save succeeded or failed.
            cnn.Close()
        End Try
        Return actualizo
    End Function

End Class
