' Reads and maintains the set of indicators attached to a plantilla and pais. The listing joins
' Esquema_MetasIndicador to Indicador and returns IndicadorOBD objects, not schema rows. The
' maintenance call adds or changes one link through SP_MANTENEDOR_ESQUEMA_METASINDICADOR according
' to TipoMantencion. Connections are per call and closed in Finally, and errors are passed to
' MensajeError and rethrown.
Imports System.Data.SqlClient
Imports ObjetosBD

Public Class Esquema_MetasIndicadorCD
    Public Shared Function Listar_Esquema_MetasIndicador(ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Dim StringConn As String = StringConexion
        Dim Conn As SqlConnection = New SqlConnection(StringConn)
        Dim Comm As SqlCommand = New SqlCommand
        Dim Oberindicador As IndicadorOBD
        Dim Reader As SqlDataReader

        Dim coBarindicador As New Collection

        Try
            Conn.Open()
            Comm.Connection = Conn
            ' The join matches on indicator, plantilla and pais together, so an indicator appears
            ' only when it exists in the same plantilla and pais as its link row. There is no
            ' ORDER BY, so row order is whatever the server returns.
            Comm.CommandText = "select I.Id_Indicador,I.Descripcion from Esquema_MetasIndicador E,Indicador I WHERE E.Id_Indicador=I.Id_Indicador and e.Id_Plantilla=i.Id_Plantilla and e.Id_Pais=i.Id_Pais and E.Id_Plantilla = " & Id_Plantilla & " And E.Id_Pais = " & Id_Pais
            Reader = Comm.ExecuteReader

            Do While Reader.Read
                Oberindicador = New IndicadorOBD
                Oberindicador.Id_Indicador = Reader.Item("Id_Indicador")
                Oberindicador.Descripcion = Reader.Item("Descripcion")
                coBarindicador.Add(Oberindicador)
            Loop
            ' If no links exist, an empty Collection is returned.
            Return coBarindicador
        Catch ex As Exception
            MensajeError(Conn.State, Comm.CommandText)
            Throw ex
        Finally
            Conn.Close()
        End Try

    End Function

    Public Shared Function Mantenedor_Esquema_MetasIndicador(ByVal Id_Indicador As String, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer, ByVal TipoMantencion As Integer) As Boolean
        Dim StringConn As String = StringConexion
        Dim Conn As SqlConnection = New SqlConnection(StringConn)
        Dim Comm As SqlCommand = New SqlCommand
        Try
            Conn.Open()
            Comm.Connection = Conn
            ' Only Id_Indicador is a parameter; plantilla, pais and TipoMantencion are written
            ' into the text, e.g. "SP_MANTENEDOR_ESQUEMA_METASINDICADOR @Id_Indicador,2,1,1".
            Comm.CommandText = "SP_MANTENEDOR_ESQUEMA_METASINDICADOR @Id_Indicador," & Id_Plantilla & "," & Id_Pais & "," & TipoMantencion
            Comm.Parameters.AddWithValue("@Id_Indicador", If(Id_Indicador, String.Empty))
            ' A nonzero count, including -1, returns True; zero falls through to False.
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
