
''' <summary>
''' Checks on the data of an evaluation before it is saved.
''' </summary>
Public Class ValidarCD
    ''' <summary>
    ''' Checks that the balance squares as the template's Tipo_Cuadratura requires. Parametros holds
    ''' the account codes and Parametros2 their values in the same order, both comma separated with
    ''' a point as decimal mark (e.g. "A1,P1," and "100.5,100.5,"). One row comes back:
    ''' NumeroEntero1 is 1 when the balance squares (or the template needs no check) and 0 when
    ''' not; Texto1 is the message, Texto2 the assets total and Texto3 the total they are compared
    ''' with.
    ''' </summary>
    Public Shared Function Cuadratura_Balance(ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer, ByVal Parametros As String, ByVal Parametros2 As String) As Collection
        Dim cnn As New SqlConnection(StringConexion)
        Dim cms As New SqlCommand
        Dim lista_resultado As New Collection
        Dim dr As SqlDataReader
        Dim aux As AuxiliaresOBD
        Try
            cnn.Open()
            cms.Connection = cnn
            cms.CommandText = "SP_CUADRATURA_BALANCE @Id_Plantilla,@Id_Pais,@Parametros,@Parametros2"
            cms.Parameters.AddWithValue("@Id_Plantilla", Id_Plantilla)
            cms.Parameters.AddWithValue("@Id_Pais", Id_Pais)
            cms.Parameters.AddWithValue("@Parametros", If(Parametros, ""))
            cms.Parameters.AddWithValue("@Parametros2", If(Parametros2, ""))
            dr = cms.ExecuteReader
            Do While dr.Read
                aux = New AuxiliaresOBD
                aux.NumeroEntero1 = dr.Item("Numero")
                aux.Texto1 = dr.Item("Texto1")
                aux.Texto2 = dr.Item("Texto2")
                aux.Texto3 = dr.Item("Texto3")
                lista_resultado.Add(aux)
            Loop
        Catch ex As Exception
            MensajeError(cnn.State, cms.CommandText)
            Throw ex
        Finally
            cnn.Close()
        End Try
        Return lista_resultado
    End Function

End Class
