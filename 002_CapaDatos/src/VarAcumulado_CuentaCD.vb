Option Explicit On
''' <summary>
''' Data access for accumulated account variables of one template and country, in the pattern of
''' the accumulated-variable layer. Each call opens its own connection and closes it before
''' returning.
''' </summary>
Public Class VarAcumulado_CuentaCD
    ''' <summary>
    ''' Rows come back ordered by id. No match yields an empty collection.
    ''' </summary>
    Public Shared Function Listar_VarAcumulado_Cuenta(ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Dim strCnn = StringConexion
        Dim cnn = New SqlConnection(strCnn)
        Dim cms As New SqlCommand
        Dim lista_VarAcumulado_Cuenta As New Collection
        Dim dr As SqlDataReader
        Dim VarAcumulado_Cuenta As VarAcumulado_CuentaOBD
        Try
            cnn.Open()
            cms.Connection = cnn
            ' This is a plain SELECT text, not a procedure call; template and country still travel
            ' as bound parameters rather than being pasted into the text.
            cms.CommandText = "Select Id_VarAcumulado_Cuenta, Id_Origen, Descripcion, Periodo,Incluir_Evaluacion,Mes from VarAcumulado_Cuenta where id_plantilla=@Id_Plantilla and id_pais=@Id_Pais order by Id_VarAcumulado_Cuenta"
            cms.Parameters.AddWithValue("@Id_Plantilla", Id_Plantilla)
            cms.Parameters.AddWithValue("@Id_Pais", Id_Pais)
            dr = cms.ExecuteReader
            Do While dr.Read
                VarAcumulado_Cuenta = New VarAcumulado_CuentaOBD
                VarAcumulado_Cuenta.Id_VarAcumulado_Cuenta = dr.Item("Id_VarAcumulado_Cuenta")
                ' Columns are read by name, so the order of the select list does not matter, but
                ' each must be present and non-null to convert to its property.
                VarAcumulado_Cuenta.Descripcion = dr.Item("Descripcion")
                VarAcumulado_Cuenta.Id_Origen = dr.Item("Id_Origen")
                VarAcumulado_Cuenta.Periodo = dr.Item("Periodo")
                VarAcumulado_Cuenta.Incluir_Evaluacion = dr.Item("Incluir_Evaluacion")
                VarAcumulado_Cuenta.Mes = dr.Item("Mes")
                lista_VarAcumulado_Cuenta.Add(VarAcumulado_Cuenta)
            Loop
        Catch ex As Exception
            MensajeError(cnn.State, cms.CommandText)
            ' The parentheses only wrap the expression; this rethrows ex to the caller after the
            ' error is reported.
            Throw (ex)
        Finally
            cnn.Close()
        End Try
        Return lista_VarAcumulado_Cuenta
    End Function

    ''' <summary>
    ''' Sends one accumulated account variable with its TipoMantencion action code and returns True
    ''' when the server reports any affected rows, including the -1 it reports when row counts are
    ''' switched off; the id travels as a string.
    ''' </summary>
    Public Shared Function Mantenedor_VarAcumulado_Cuenta(ByVal Id_VarAcumulado_Cuenta As String, ByVal Descripcion As String, ByVal Id_Origen As String, ByVal Periodo As Integer, ByVal Incluir_Evaluacion As Integer, ByVal Mes As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer, ByVal TipoMantencion As Integer) As Boolean
        Dim strCnn = StringConexion
        Dim cnn = New SqlConnection(strCnn)
        Dim cms As New SqlCommand
        Dim actualizo As Boolean
        Try
            cnn.Open()
            cms.Connection = cnn
            ' A positional call in the parameter order of the other accumulated-variable
            ' procedures: TipoMantencion before template and country.
            cms.CommandText = "SP_MANTENEDOR_ACUMULADO_CUENTA @Id_VarAcumulado_Cuenta,@Descripcion,@Id_Origen,@Periodo,@Incluir_Evaluacion,@Mes,@TipoMantencion,@Id_Plantilla,@Id_Pais"
            ' Nothing strings for the id, description or origin are sent as empty strings so every
            ' placeholder has a value.
            cms.Parameters.AddWithValue("@Id_VarAcumulado_Cuenta", If(Id_VarAcumulado_Cuenta, ""))
            cms.Parameters.AddWithValue("@Descripcion", If(Descripcion, ""))
            cms.Parameters.AddWithValue("@Id_Origen", If(Id_Origen, ""))
            cms.Parameters.AddWithValue("@Periodo", Periodo)
            cms.Parameters.AddWithValue("@Incluir_Evaluacion", Incluir_Evaluacion)
            cms.Parameters.AddWithValue("@Mes", Mes)
            ' Placeholders match SqlParameters by name, so the order of these Add calls has no
            ' effect; only the order written in CommandText reaches the procedure.
            cms.Parameters.AddWithValue("@TipoMantencion", TipoMantencion)
            cms.Parameters.AddWithValue("@Id_Plantilla", Id_Plantilla)
            cms.Parameters.AddWithValue("@Id_Pais", Id_Pais)
            If cms.ExecuteNonQuery Then
                actualizo = True
            End If
        Catch ex As Exception
            MensajeError(cnn.State, cms.CommandText)
            Throw (ex)
        Finally
            cnn.Close()
        End Try
        ' False here means the statement ran and the count was 0; a failure is rethrown instead of
        ' returning.
        Return actualizo
    End Function

End Class
