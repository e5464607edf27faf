' Lists and maintains dynamic report definitions for a plantilla and country. Each call uses its
' own connection, closed in Finally, and failures are reported to MensajeError and rethrown.
Imports System.Data.SqlClient
Imports System.Web
Public Class Informe_DinamicoCD

    Public Shared Function Listar(ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer, ByVal Estado As Integer) As Collection
        Dim cn As New SqlConnection(StringConexion)
        Dim cm As New SqlCommand()
        Dim lista As New Collection()
        Dim dr As SqlDataReader
        Dim IDOBD As ObjetosBD.Informe_DinamicoOBD

        Try
            cn.Open()
            cm.Connection = cn
            ' Estado -1 means no state filter: with plantilla 3 and country 1 it returns every row
            ' for that pair, while Estado 1 adds Estado= 1 to the WHERE clause.
            If Estado = -1 Then
                cm.CommandText = "select * from Informe_Dinamico where Id_Plantilla=" & Id_Plantilla & " and Id_Pais=" & Id_Pais
            Else
                cm.CommandText = "select * from Informe_Dinamico where Id_Plantilla=" & Id_Plantilla & " and Id_Pais=" & Id_Pais & " and Estado= " & Estado
            End If

            dr = cm.ExecuteReader

            While dr.Read
                IDOBD = New ObjetosBD.Informe_DinamicoOBD
                ' Although the query uses select *, only Id_Informe_Dinamico, Descripcion and
                ' Estado are copied by name; other columns are ignored.
                IDOBD.Id_Informe_Dinamico = dr("Id_Informe_Dinamico")
                IDOBD.Descripcion = dr("Descripcion")
                IDOBD.Estado = dr("Estado")
                lista.Add(IDOBD)
            End While

        Catch ex As System.Exception
            MensajeError(cn.State, cm.CommandText)
            Throw ex
        Finally
            cn.Close()
        End Try
        Return lista
    End Function

    Public Shared Function Mantenedor_Informe_Dinamico(ByVal Id_Informe_Dinamico As Integer, ByVal Descripcion As String, ByVal Id_Plantilla As Integer, _
                                                       ByVal Id_Pais As Integer, ByVal Estado As Integer, ByVal TipoMantencion As Integer) As Boolean
        Dim cn As New SqlConnection(StringConexion)
        Dim cm As New SqlCommand()

        Try
            cn.Open()
            cm.Connection = cn
            ' Only Descripcion is parameterized; the ids, Estado and TipoMantencion are written
            ' into the text, e.g. SP_MANTENEDOR_INFORME_DINAMICO 5,@Descripcion,3,1,1,2. The
            ' result is True for a nonzero row count and otherwise the default False.
            cm.CommandText = "SP_MANTENEDOR_INFORME_DINAMICO " & Id_Informe_Dinamico & ",@Descripcion," & _
                Id_Plantilla & "," & Id_Pais & "," & Estado & "," & TipoMantencion
            cm.Parameters.AddWithValue("@Descripcion", If(Descripcion, ""))

            If (cm.ExecuteNonQuery <> 0) Then
                Return True
            End If
        Catch ex As System.Exception
            MensajeError(cn.State, cm.CommandText)
            Throw ex
        Finally
            cn.Close()
        End Try
    End Function

End Class
