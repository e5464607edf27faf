' Lists account definitions for a plantilla and país, maintains them, and reads the account values
' stored for an evaluation. Every method opens its own connection, runs one command, and fills
' CuentaOBD objects, setting only the fields its query returns, before closing in Finally. The
' typed listings sort by account id with every 'R' removed. The value listings join
' Detalle_Evaluacion_Cuenta to Cuenta through the evaluation. Mantenedor_Cuentas returns a Boolean
' derived from the affected-row count instead of a Collection.
Imports System.Data.SqlClient
Imports ObjetosBD

Public Class CuentasCD

    ''' <summary>
    ''' All four fields, including Tipo_Cuenta, must be in the procedure's result. Reading a column
    ''' name the reader does not have makes Item throw IndexOutOfRangeException.
    ''' </summary>
    Public Shared Function Listar_Cuentas(ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Dim scnConnection As SqlConnection
        Dim sqlComando As SqlCommand

        Dim sConnection As String = StringConexion

        scnConnection = New SqlConnection(sConnection)
        sqlComando = New SqlCommand

        Dim datos As SqlDataReader
        Dim Col As New Collection
        Dim Cuadro As CuentaOBD
        Try
            scnConnection.Open()
            sqlComando.Connection = scnConnection
            sqlComando.CommandText = "SP_LISTADO_CUENTAS " & Id_Plantilla & "," & Id_Pais

            datos = sqlComando.ExecuteReader

            While datos.Read
                Cuadro = New CuentaOBD
                With Cuadro
                    .Id_Cuenta = datos.Item("Id_Cuenta")
                    .Descripcion = datos.Item("Descripcion")
                    .Tipo = datos.Item("Tipo")
                    .Tipo_Cuenta = datos.Item("Tipo_Cuenta")
                End With
                Col.Add(Cuadro, , , Nothing)
            End While

        Catch ex As Exception
            MensajeError(scnConnection.State, sqlComando.CommandText)
            Throw ex
        Finally
            scnConnection.Close()
        End Try

        Return Col
    End Function

    Public Shared Function Listar_Cuentas_por_Tipo(ByVal Tipo As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Dim scnConnection As SqlConnection
        Dim sqlComando As SqlCommand

        Dim sConnection As String = StringConexion

        scnConnection = New SqlConnection(sConnection)
        sqlComando = New SqlCommand

        Dim datos As SqlDataReader
        Dim Col As New Collection
        Dim Cuadro As CuentaOBD
        Try
            scnConnection.Open()
            sqlComando.Connection = scnConnection
            ' The sort key strips 'R' but stays text. Ids R2, 10 and R1 sort by "2", "10" and "1"
            ' as strings, giving R1, 10, R2. Tipo_Cuenta is not selected, so it keeps the object's
            ' default.
            sqlComando.CommandText = "Select Id_cuenta, Descripcion,Tipo from cuenta where Tipo = " & Tipo & " and id_plantilla=" & Id_Plantilla & " and Id_Pais=" & Id_Pais & "  order by REPLACE(Id_cuenta,'R','') asc"

            datos = sqlComando.ExecuteReader

            While datos.Read
                Cuadro = New CuentaOBD
                With Cuadro
                    .Id_Cuenta = datos.Item("Id_Cuenta")
                    .Descripcion = datos.Item("Descripcion")
                    .Tipo = datos.Item("Tipo")
                End With
                Col.Add(Cuadro, , , Nothing)
            End While

        Catch ex As Exception
            MensajeError(scnConnection.State, sqlComando.CommandText)
            Throw ex
        Finally
            scnConnection.Close()
        End Try

        Return Col
    End Function

    ''' <summary>
    ''' Returns True when the command reports a nonzero count. With zero rows affected, control
    ''' leaves the Try and the function returns False, the Boolean default.
    ''' </summary>
    Public Shared Function Mantenedor_Cuentas(ByVal Id_Cuenta As String, ByVal Descripcion As String, ByVal Tipo As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer, ByVal TipoMantencion As Integer) As Boolean
        Dim scnConnection As SqlConnection
        Dim sqlComando As SqlCommand

        Dim sConnection As String = StringConexion

        scnConnection = New SqlConnection(sConnection)
        sqlComando = New SqlCommand


        Try
            scnConnection.Open()
            sqlComando.Connection = scnConnection
            ' The procedure takes TipoMantencion before plantilla and país. For example, Tipo 5,
            ' type 2, plantilla 1 and país 3 give "SP_MANTENEDOR_CUENTAS
            ' @Id_Cuenta,@Descripcion,5,2,1,3". Id_Cuenta is text, so it is bound as a parameter
            ' like Descripcion.
            sqlComando.CommandText = "SP_MANTENEDOR_CUENTAS " & "@Id_Cuenta" & ",@Descripcion," & Tipo & "," & TipoMantencion & "," & Id_Plantilla & "," & Id_Pais
            sqlComando.Parameters.AddWithValue("@Id_Cuenta", If(Id_Cuenta, String.Empty))
            sqlComando.Parameters.AddWithValue("@Descripcion", If(Descripcion, String.Empty))

            ' The Integer count converts to Boolean, so any nonzero value counts as success. This
            ' includes -1, which SQL Server reports when row counting is switched off.
            If sqlComando.ExecuteNonQuery() Then
                Return True
            End If

        Catch ex As Exception
            MensajeError(scnConnection.State, sqlComando.CommandText)
            Throw ex
        Finally
            scnConnection.Close()
        End Try
    End Function

    ''' <summary>
    ''' Inner joins mean only accounts that have a stored value for this evaluation appear. The
    ''' evaluation's own plantilla and país select the Cuenta rows, so the caller passes neither.
    ''' </summary>
    Public Shared Function Listar_Valores_Cuentas_por_Tipo(ByVal Id_Evaluacion As Long, ByVal Tipo As Integer) As Collection
        Dim scnConnection As SqlConnection
        Dim sqlComando As SqlCommand

        Dim sConnection As String = StringConexion

        scnConnection = New SqlConnection(sConnection)
        sqlComando = New SqlCommand

        Dim datos As SqlDataReader
        Dim Col As New Collection
        Dim Cuadro As CuentaOBD
        Try
            scnConnection.Open()
            sqlComando.Connection = scnConnection
            sqlComando.CommandText = "SELECT Id_Cuenta=C.Id_Cuenta,Descripcion=C.Descripcion,Tipo=C.Tipo,Valor=D.Valor FROM Evaluacion E,   Detalle_Evaluacion_Cuenta D,    Cuenta C where  E.Id_Evaluacion=" & Id_Evaluacion & " and C.Tipo=" & Tipo & " and E.Id_Evaluacion=D.Id_Evaluacion and E.Id_Plantilla=C.Id_Plantilla and E.Id_Pais=C.Id_Pais and C.Id_Cuenta=D.Id_Cuenta order by REPLACE(C.Id_cuenta,'R','') asc"

            datos = sqlComando.ExecuteReader

            While datos.Read
                Cuadro = New CuentaOBD
                With Cuadro
                    .Id_Cuenta = datos.Item("Id_Cuenta")
                    .Descripcion = datos.Item("Descripcion")
                    .Tipo = datos.Item("Tipo")
                    .Valor = datos.Item("Valor")
                End With
                Col.Add(Cuadro, , , Nothing)
            End While

        Catch ex As Exception
            MensajeError(scnConnection.State, sqlComando.CommandText)
            Throw ex
        Finally
            scnConnection.Close()
        End Try

        Return Col
    End Function

    ''' <summary>
    ''' Returns every stored value of the evaluation, with no type filter and no ORDER BY, so row
    ''' order is whatever the server returns. Only Id_Cuenta and Valor are set.
    ''' </summary>
    Public Shared Function Listar_Valores_Cuentas_por_Evaluacion(ByVal Id_Evaluacion As Long) As Collection
        Dim scnConnection As SqlConnection
        Dim sqlComando As SqlCommand

        Dim sConnection As String = StringConexion

        scnConnection = New SqlConnection(sConnection)
        sqlComando = New SqlCommand

        Dim datos As SqlDataReader
        Dim Col As New Collection
        Dim Cuadro As CuentaOBD
        Try
            scnConnection.Open()
            sqlComando.Connection = scnConnection
            sqlComando.CommandText = "select Id_Cuenta,valor from Detalle_Evaluacion_Cuenta where id_evaluacion=" & Id_Evaluacion

            datos = sqlComando.ExecuteReader

            While datos.Read
                Cuadro = New CuentaOBD
                With Cuadro
                    .Id_Cuenta = datos.Item("Id_Cuenta")
                    .Valor = datos.Item("Valor")
                End With
                Col.Add(Cuadro, , , Nothing)
            End While

        Catch ex As Exception
            MensajeError(scnConnection.State, sqlComando.CommandText)
            Throw ex
        Finally
            scnConnection.Close()
        End Try

        Return Col
    End Function

End Class
