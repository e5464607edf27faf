' Reads and updates the six indicator weights in PONDERACION_INDICADOR for a template and country,
' with each function using its own connection closed in Finally. Listar_Ponderaciones joins the
' weights to INDICADOR to get each indicator's description and sorts them by the indicator
' hierarchy. Modificar overwrites all six weights of the row addressed by code, indicator code,
' template and country.
Imports ObjetosBD
Imports System.Data.SqlClient

Public Class Ponderacion_IndicadorCD


    ''' <summary>
    ''' Id_Indicador is matched against the Codigo column, while each row's indicator comes through
    ''' CODIGO_IND=I.ID_INDICADOR. Both tables are limited to the same template and country. Rows
    ''' are ordered by G.CODIGO and then Nivel1 to Nivel4 of the indicator.
    ''' </summary>
    Public Shared Function Listar_Ponderaciones(ByVal Id_Indicador As String, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Dim strConex As String = StringConexion
        Dim cn As New SqlConnection(strConex)
        Dim cmd As New SqlCommand
        Dim dr As SqlClient.SqlDataReader
        Dim Lista_Ponderaciones As New Collection
        Dim Ponderacion_Indicador As Ponderacion_IndicadorOBD

        Try
            cn.Open()
            cmd.Connection = cn
            cmd.CommandText = "SELECT G.CODIGO,CODIGO_IND,DESCRIPCION,PONDERACION0,PONDERACION1,PONDERACION2 ,  " & _
                              " PONDERACION3,PONDERACION4, PONDERACION5 FROM PONDERACION_INDICADOR G,INDICADOR I" & _
                              " WHERE CODIGO_IND=I.ID_INDICADOR  AND G.ID_PLANTILLA=" & Id_Plantilla & " AND G.ID_PLANTILLA=I.ID_PLANTILLA" & _
                            " and G.ID_PAIS=" & Id_Pais & " AND I.ID_PAIS=" & Id_Pais & " and Codigo=@Id_Indicador ORDER BY G.CODIGO,i.Nivel1,i.Nivel2,i.Nivel3,i.Nivel4"
            ' A Nothing argument becomes an empty string, so it matches only rows whose Codigo is
            ' empty.
            cmd.Parameters.AddWithValue("@Id_Indicador", If(Id_Indicador, String.Empty))

            dr = cmd.ExecuteReader

            While dr.Read()
                Ponderacion_Indicador = New Ponderacion_IndicadorOBD
                Ponderacion_Indicador.Codigo = dr("Codigo")
                Ponderacion_Indicador.Codigo_Ind = dr("Codigo_Ind")
                Ponderacion_Indicador.Descripcion = dr("Descripcion")
                Ponderacion_Indicador.Ponderacion0 = dr("Ponderacion0")
                Ponderacion_Indicador.Ponderacion1 = dr("Ponderacion1")
                Ponderacion_Indicador.Ponderacion2 = dr("Ponderacion2")
                Ponderacion_Indicador.Ponderacion3 = dr("Ponderacion3")
                Ponderacion_Indicador.Ponderacion4 = dr("Ponderacion4")
                Ponderacion_Indicador.Ponderacion5 = dr("Ponderacion5")

                Lista_Ponderaciones.Add(Ponderacion_Indicador)
            End While

        Catch ex As Exception
            MensajeError(cn.State, cmd.CommandText)
            Throw ex

        Finally
            cn.Close()
        End Try
        Return Lista_Ponderaciones
    End Function

    ''' <summary>
    ''' All six weights are written together, so callers must pass the unchanged ones as well.
    ''' Returns True when at least one row was updated. When nothing matches, the count is 0, the
    ''' Return is skipped and the default False results.
    ''' </summary>
    Public Shared Function Modificar(ByVal ponderacion0 As Integer, ByVal ponderacion1 As Integer, ByVal ponderacion2 As Integer, ByVal ponderacion3 As Integer, ByVal ponderacion4 As Integer, ByVal ponderacion5 As Integer, ByVal codigo As String, ByVal codigo_ind As String, ByVal id_plantilla As Integer, ByVal id_pais As Integer) As Boolean
        Dim StrConex As String = StringConexion
        Dim cn As New SqlConnection(StrConex)
        Dim cmd As New SqlCommand
        Try
            cn.Open()

            cmd.Connection = cn

            cmd.CommandText = "update ponderacion_indicador set  ponderacion0=" & ponderacion0 & ",ponderacion1=" & ponderacion1 & ",ponderacion2=" & ponderacion2 & ",ponderacion3=" & ponderacion3 & ",ponderacion4=" & ponderacion4 & ",ponderacion5=" & ponderacion5 & " where codigo=@codigo and codigo_ind=@codigo_ind and id_plantilla=" & id_plantilla & " and id_pais=" & id_pais
            cmd.Parameters.AddWithValue("@codigo", If(codigo, String.Empty))
            cmd.Parameters.AddWithValue("@codigo_ind", If(codigo_ind, String.Empty))
            If cmd.ExecuteNonQuery Then
                Return True
            End If
        Catch ex As Exception
            MensajeError(cn.State, cmd.CommandText)
            Throw ex
        Finally
            cn.Close()
        End Try
    End Function


End Class
