' Reads, maintains and evaluates the VARPERIODO_ANTERIOR variables of a template and country.
' Listar_VarPeriodo_Anterior and Mantenedor_Variable_Periodo_Anterior follow the same pattern as
' the VarPromedio classes but carry no Incluir_Evaluacion field. Calcula_Variable_Periodo_Anterior
' asks SP_CALCULA_VARIABLE_PERIODO_ANTERIOR for the values of one evaluation and returns them as
' VarPeriodo_AnteriorOBD objects holding only an id and a Valor. Every method creates, uses and
' closes its own connection, so the three can be called in any order.
Imports System.Data.SqlClient
Imports ObjetosBD
Imports System

Public Class VarPeriodo_AnteriorCD

    ''' <summary>
    ''' Result objects hold Id_VarPeriodo_Anterior, Descripcion, Id_Origen, Periodo and Mes. The
    ''' Collection is ordered by Id_VarPeriodo_Anterior, starts at index 1 and is empty when the
    ''' pair has no rows.
    ''' </summary>
    Public Shared Function Listar_VarPeriodo_Anterior(ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Dim cn As SqlConnection
        Dim cmd As SqlCommand
        Dim dr As SqlDataReader
        Dim VarPeriodo_Anterior As VarPeriodo_AnteriorOBD
        Dim Lista_VarPeriodo_Anterior As New Collection

        Dim sConn As String


        sConn = StringConexion
        cn = New SqlConnection(sConn)
        cmd = New SqlCommand
        Try
            cn.Open()
            cmd.Connection = cn
            cmd.CommandText = "Select Id_VarPeriodo_Anterior, Id_Origen, Descripcion, Periodo, Mes from VARPERIODO_ANTERIOR where id_plantilla=@Id_Plantilla and id_pais=@Id_Pais order by Id_VarPeriodo_Anterior"
            cmd.Parameters.AddWithValue("@Id_Plantilla", Id_Plantilla)
            cmd.Parameters.AddWithValue("@Id_Pais", Id_Pais)
            dr = cmd.ExecuteReader()
            While dr.Read
                VarPeriodo_Anterior = New VarPeriodo_AnteriorOBD
                VarPeriodo_Anterior.Id_VarPeriodo_Anterior = dr("Id_VarPeriodo_Anterior")
                VarPeriodo_Anterior.Descripcion = dr("Descripcion")
                VarPeriodo_Anterior.Id_Origen = dr("Id_Origen")
                VarPeriodo_Anterior.Periodo = dr("Periodo")
                VarPeriodo_Anterior.Mes = dr("Mes")
                Lista_VarPeriodo_Anterior.Add(VarPeriodo_Anterior)
            End While
        Catch ex As Exception
            ' Any failure, including one in Open, lands here. The connection state and the SQL
            ' text go to MensajeError before the exception is rethrown, and Finally then closes
            ' the connection.
            MensajeError(CInt(cn.State), cmd.CommandText)
            Throw ex
        Finally
            cn.Close()
        End Try
        Return Lista_VarPeriodo_Anterior
    End Function

    Public Shared Function Mantenedor_Variable_Periodo_Anterior(ByVal Id_VarPeriodo_Anterior As String, ByVal Descripcion As String, ByVal Id_Origen As String, _
                                                        ByVal Periodo As Integer, ByVal Mes As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer, _
                                                        ByVal Tipomantencion As Integer) As Boolean
        Dim cn As SqlConnection
        Dim cmd As SqlCommand
        Dim flag As Boolean
        Dim sConn As String


        sConn = StringConexion
        cn = New SqlConnection(sConn)
        cmd = New SqlCommand
        Try
            cn.Open()
            cmd.Connection = cn

            ' There are eight positional placeholders, and the procedure must declare its
            ' parameters in this same order, with @Tipomantencion sixth, between @Mes and
            ' @Id_Plantilla.
            cmd.CommandText = "SP_MANTENEDOR_VARIABLE_PERIODO_ANTERIOR @Id_VarPeriodo_Anterior,@Descripcion,@Id_Origen,@Periodo," & _
                               "@Mes,@Tipomantencion,@Id_Plantilla,@Id_Pais"
            ' If() sends an empty string in place of a Nothing id, description or origin.
            cmd.Parameters.AddWithValue("@Id_VarPeriodo_Anterior", If(Id_VarPeriodo_Anterior, ""))
            cmd.Parameters.AddWithValue("@Descripcion", If(Descripcion, ""))
            cmd.Parameters.AddWithValue("@Id_Origen", If(Id_Origen, ""))
            cmd.Parameters.AddWithValue("@Periodo", Periodo)
            cmd.Parameters.AddWithValue("@Mes", Mes)
            cmd.Parameters.AddWithValue("@Tipomantencion", Tipomantencion)
            cmd.Parameters.AddWithValue("@Id_Plantilla", Id_Plantilla)
            cmd.Parameters.AddWithValue("@Id_Pais", Id_Pais)

            ' The row count from ExecuteNonQuery drives the result: 0 gives False, and any other
            ' value, such as 1, gives True.
            If cmd.ExecuteNonQuery Then
                flag = True
            End If
        Catch ex As Exception
            MensajeError(CInt(cn.State), cmd.CommandText)
            Throw ex
        Finally
            cn.Close()
        End Try

        Return flag
    End Function

    Public Shared Function Calcula_Variable_Periodo_Anterior(ByVal Id_Evaluacion As Long) As Collection
        Dim cn As SqlConnection
        Dim cmd As SqlCommand
        Dim dr As SqlDataReader
        Dim VarPeriodo_Anterior As VarPeriodo_AnteriorOBD
        Dim Lista_VarPeriodo_Anterior As New Collection

        Dim sConn As String
        sConn = StringConexion
        cn = New SqlConnection(sConn)
        cmd = New SqlCommand
        Try
            cn.Open()
            cmd.Connection = cn
            ' Only Id_Evaluacion is passed. The procedure's result set must expose columns named
            ' VarPeriodo and Valor, which are read below.
            cmd.CommandText = "SP_CALCULA_VARIABLE_PERIODO_ANTERIOR @Id_Evaluacion"
            cmd.Parameters.AddWithValue("@Id_Evaluacion", Id_Evaluacion)
            dr = cmd.ExecuteReader()
            While dr.Read

                VarPeriodo_Anterior = New VarPeriodo_AnteriorOBD
                ' The VarPeriodo column is stored in Id_VarPeriodo_Anterior, so these objects use
                ' the same id field as the ones from Listar_VarPeriodo_Anterior. Descripcion,
                ' Id_Origen, Periodo and Mes stay unset.
                VarPeriodo_Anterior.Id_VarPeriodo_Anterior = dr("VarPeriodo")
                VarPeriodo_Anterior.Valor = dr("Valor")

                Lista_VarPeriodo_Anterior.Add(VarPeriodo_Anterior)
            End While
        Catch ex As Exception
            MensajeError(CInt(cn.State), cmd.CommandText)
            Throw ex
        Finally
            cn.Close()
        End Try
        Return Lista_VarPeriodo_Anterior
    End Function
End Class
