' Handles VarTemp definitions and their stored values. Listar_VarTemp and Mantenedor_VarTemp read
' and maintain the Id_Vartemp, Descripcion and Formula of one Id_Plantilla and Id_Pais pair.
' Listar_Valores_VarTemp reads the Valor recorded for each Id_Vartemp in
' Detalle_Evaluacion_Vartemp for one Id_Evaluacion. All three use VarTempOBD as the carrier and
' fill only the fields their query returns. Each method opens and closes its own connection and
' passes errors to MensajeError before rethrowing them.
Imports System.Data.SqlClient
Imports ObjetosBD
Imports System

Public Class VarTempCD

    Public Shared Function Listar_VarTemp(ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Dim cn As SqlConnection
        Dim cmd As SqlCommand
        Dim dr As SqlDataReader
        Dim vartemp As VarTempOBD
        Dim Lista_vartemp As New Collection

        Dim sConn As String
        sConn = StringConexion
        cn = New SqlConnection(sConn)
        cmd = New SqlCommand
        Try
            cn.Open()
            cmd.Connection = cn
            ' The sort drops the first two characters of Id_vartemp (SQL SUBSTRING is 1-based and
            ' starts here at position 3) and compares the rest as a number. Ids AB2 and AB10
            ' therefore come out 2 then 10, not in the text order AB10, AB2. An id whose remainder
            ' is not numeric makes the whole query fail.
            cmd.CommandText = "Select Id_Vartemp, Descripcion, Formula from VarTemp where id_plantilla=@Id_Plantilla and id_pais=@Id_Pais order by convert(numeric,substring(Id_vartemp,3,50))"
            cmd.Parameters.AddWithValue("@Id_Plantilla", Id_Plantilla)
            cmd.Parameters.AddWithValue("@Id_Pais", Id_Pais)
            dr = cmd.ExecuteReader()
            While dr.Read
                vartemp = New VarTempOBD
                vartemp.Id_VarTemp = dr("Id_VarTemp")
                vartemp.Descripcion = dr("Descripcion")
                vartemp.Formula = dr("Formula")
                Lista_vartemp.Add(vartemp)
            End While
        Catch ex As Exception
            MensajeError(CInt(cn.State), cmd.CommandText)
            Throw ex
        Finally
            cn.Close()
        End Try
        Return Lista_vartemp
    End Function

    Public Shared Function Mantenedor_VarTemp(ByVal Id_Cuenta As String, ByVal Descripcion As String, ByVal Formula As String, _
                                             ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer, ByVal TipoMantencion As Integer) As Boolean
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
            ' The caller's Id_Cuenta argument is the first positional value of the EXEC, ahead of
            ' Descripcion and Formula. TipoMantencion comes before Id_Plantilla and Id_Pais.
            cmd.CommandText = "SP_MANTENEDOR_VARTEMP @Id_Cuenta,@Descripcion,@Formula,@TipoMantencion,@Id_Plantilla,@Id_Pais"
            cmd.Parameters.AddWithValue("@Id_Cuenta", If(Id_Cuenta, ""))
            cmd.Parameters.AddWithValue("@Descripcion", If(Descripcion, ""))
            cmd.Parameters.AddWithValue("@Formula", If(Formula, ""))
            cmd.Parameters.AddWithValue("@TipoMantencion", TipoMantencion)
            cmd.Parameters.AddWithValue("@Id_Plantilla", Id_Plantilla)
            cmd.Parameters.AddWithValue("@Id_Pais", Id_Pais)
            ' A non-zero row count from ExecuteNonQuery converts to True; zero leaves the method
            ' returning False.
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


    Public Shared Function Listar_Valores_VarTemp(ByVal Id_Evaluacion As Long) As Collection
        Dim cn As SqlConnection
        Dim cmd As SqlCommand
        Dim dr As SqlDataReader
        Dim VarTemp As VarTempOBD
        Dim Lista_VarTemp As New Collection

        Dim sConn As String

        sConn = StringConexion
        cn = New SqlConnection(sConn)
        cmd = New SqlCommand
        Try
            cn.Open()
            cmd.Connection = cn
            ' There is no ORDER BY, so the Collection comes back in whatever order the server
            ' produces. Descripcion and Formula stay at their defaults on these objects.
            cmd.CommandText = "Select Id_Vartemp, Valor From Detalle_Evaluacion_Vartemp where Id_Evaluacion=@Id_Evaluacion"
            cmd.Parameters.AddWithValue("@Id_Evaluacion", Id_Evaluacion)
            dr = cmd.ExecuteReader()
            While dr.Read
                VarTemp = New VarTempOBD
                VarTemp.Id_VarTemp = dr("Id_VarTemp")
                VarTemp.Valor = dr("Valor")
                Lista_VarTemp.Add(VarTemp)
            End While
        Catch ex As Exception
            MensajeError(CInt(cn.State), cmd.CommandText)
            Throw ex
        Finally
            cn.Close()
        End Try
        Return Lista_VarTemp
    End Function


End Class
