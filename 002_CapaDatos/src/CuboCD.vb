' Reads and maintains Cubo rows for a plantilla and país, and fetches the generated file text for
' an evaluation. Each method opens its own connection from StringConexion, runs one command,
' copies each reader row into a new CuboOBD, and closes the connection in Finally. Results come
' back as a 1-based VB Collection with no keys, in reader order. On failure, the caller receives
' the exception that MensajeError builds, which carries the connection state and the command text.
Imports System.Data.SqlClient
Imports ObjetosBD

Public Class CuboCD

    ''' <summary>
    ''' Both ids are joined into the SQL as numbers. For example, 4 and 2 give "...Id_Plantilla=4
    ''' and Id_Pais=2". No matching rows yields an empty Collection, not Nothing.
    ''' </summary>
    Public Shared Function Listar(ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection

        Dim scnConnection As SqlConnection
        Dim sqlComando As SqlCommand

        Dim sConnection As String = StringConexion

        scnConnection = New SqlConnection(sConnection)
        sqlComando = New SqlCommand

        Dim datos As SqlDataReader
        Dim Col As New Collection
        Dim Cuadro As CuboOBD
        Try
            scnConnection.Open()
            sqlComando.Connection = scnConnection
            sqlComando.CommandText = "select * from Cubo where Id_Plantilla=" & Id_Plantilla & " and Id_Pais=" & Id_Pais
            datos = sqlComando.ExecuteReader

            While datos.Read
                Cuadro = New CuboOBD
                With Cuadro
                    .Id_Cubo = datos.Item("Id_Cubo")
                    .Cabecera = datos.Item("Cabecera")
                    .Separador = datos.Item("Separador")
                End With
                Col.Add(Cuadro, , , Nothing)
            End While

        Catch ex As Exception
            ' MensajeError always throws, so the exception that reaches the caller is the one it
            ' builds. Finally still closes the connection.
            MensajeError(scnConnection.State, sqlComando.CommandText)
            Throw ex
        Finally
            scnConnection.Close()
        End Try

        Return Col

    End Function


    ''' <summary>
    ''' Only Id_Cubo is read back from the procedure's rows, so each returned CuboOBD has just that
    ''' field set.
    ''' </summary>
    Public Shared Function Mantenedor_Cubo(Id_Cubo As Integer, Cabecera As String, Separador As String, Id_Plantilla As Integer, Id_Pais As Integer, TipoMantencion As Integer) As Collection
        Dim scnConnection As SqlConnection
        Dim sqlComando As SqlCommand

        Dim sConnection As String = StringConexion

        scnConnection = New SqlConnection(sConnection)
        sqlComando = New SqlCommand

        Dim datos As SqlDataReader
        Dim Col As New Collection
        Dim Cubo As CuboOBD

        Try
            scnConnection.Open()
            sqlComando.Connection = scnConnection
            ' Numbers are spliced into the text and strings are bound as parameters. For example,
            ' cubo 3, plantilla 1, país 2 and type 1 give "SP_MANTENEDOR_CUBO
            ' 3,@Cabecera,@Separador,1,2,1". A procedure name that starts a text batch runs
            ' without EXEC.
            sqlComando.CommandText = "SP_MANTENEDOR_CUBO " & Id_Cubo & ",@Cabecera,@Separador," & Id_Plantilla & "," & Id_Pais & "," & TipoMantencion
            ' Nothing is replaced with an empty string, because a parameter with a null value is
            ' not supplied and the command would fail.
            sqlComando.Parameters.AddWithValue("@Cabecera", If(Cabecera, String.Empty))
            sqlComando.Parameters.AddWithValue("@Separador", If(Separador, String.Empty))
            datos = sqlComando.ExecuteReader

            While datos.Read
                Cubo = New CuboOBD
                With Cubo
                    .Id_Cubo = datos.Item("Id_Cubo")
                End With
                Col.Add(Cubo, , , Nothing)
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
    ''' Each returned CuboOBD has only Texto, Nombre_Archivo and Nombre_Federacion filled, one
    ''' object per procedure row.
    ''' </summary>
    Public Shared Function Generacion_Archivo_Cubo(ByVal Id_Evaluacion As Long, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Dim scnConnection As SqlConnection
        Dim sqlComando As SqlCommand

        Dim sConnection As String = StringConexion

        scnConnection = New SqlConnection(sConnection)
        sqlComando = New SqlCommand

        Dim datos As SqlDataReader
        Dim Col As New Collection
        Dim Cubo As CuboOBD

        Try
            scnConnection.Open()
            sqlComando.Connection = scnConnection
            sqlComando.CommandText = "SP_GENERACION_ARCHIVO_CUBO " & Id_Evaluacion & "," & Id_Plantilla & "," & Id_Pais
            datos = sqlComando.ExecuteReader

            While datos.Read
                Cubo = New CuboOBD
                With Cubo
                    .Texto = datos.Item("Texto")
                    .Nombre_Archivo = datos.Item("Nombre_Archivo")
                    .Nombre_Federacion = datos.Item("Nombre_Federacion")
                End With
                Col.Add(Cubo, , , Nothing)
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
