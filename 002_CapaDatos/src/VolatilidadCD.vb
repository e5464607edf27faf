' Reads and writes volatility settings, a deviation and a number of periods, stored per template
' and country. Listar_Volatilidad loads the matching VOLATILIDAD rows into a Collection of
' VolatilidadOBD objects, and Mantenedor_Volatilidad passes the values and a maintenance mode to a
' stored procedure. Each call opens its own connection from StringConexion and closes it in
' Finally. On an error, MensajeError gets the connection state and the SQL text before the
' exception is rethrown.
Imports System.Data.SqlClient
Imports ObjetosBD
Public Class VolatilidadCD

    Public Shared Function Listar_Volatilidad(ByVal Id_plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Dim db As String = StringConexion
        Dim cn As New SqlConnection(db)
        Dim cm As New SqlCommand
        Dim dr As SqlDataReader
        Dim MiVolatilidadOBD As VolatilidadOBD
        Dim Salida As New Collection
        Try
            cn.Open()
            cm.Connection = cn
            cm.CommandText = "SELECT * FROM VOLATILIDAD WHERE Id_Plantilla=" & Id_plantilla & " and Id_Pais=" & Id_Pais
            dr = cm.ExecuteReader
            ' Each row becomes one VolatilidadOBD, so the collection is empty when nothing matches
            ' the template and country.
            While dr.Read
                MiVolatilidadOBD = New VolatilidadOBD
                MiVolatilidadOBD.Desviacion = dr("Desviacion")
                MiVolatilidadOBD.Periodos = dr("Periodos")
                Salida.Add(MiVolatilidadOBD)
            End While
        Catch ex As Exception
            MensajeError(cn.State, cm.CommandText)
            Throw ex
        Finally
            cn.Close()
        End Try
        Return Salida
    End Function

    Public Shared Function Mantenedor_Volatilidad(ByVal Desviacion As Double, ByVal Periodos As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer, ByVal TipoMantencion As Integer) As Boolean
        Dim db As String = StringConexion
        Dim cn As New SqlConnection(db)
        Dim cm As New SqlCommand
        Try
            cn.Open()
            cm.Connection = cn
            ' The Double is turned into text using the current culture, so 0.25 may become "0,25".
            ' Replacing the comma gives "0.25", which SQL reads as one decimal literal instead of
            ' two procedure arguments.
            cm.CommandText = "SP_MANTENEDOR_VOLATILIDAD " & Replace(Desviacion, ",", ".") & "," & Periodos & "," & Id_Plantilla & "," & Id_Pais & "," & TipoMantencion
            ' ExecuteNonQuery returns the affected row count, and any nonzero count converts to
            ' True. With zero rows no Return runs, so the function yields the Boolean default,
            ' False.
            If cm.ExecuteNonQuery Then Return True
        Catch ex As Exception
            MensajeError(cn.State, cm.CommandText)
            Throw ex
        Finally
            cn.Close()
        End Try
    End Function

End Class
