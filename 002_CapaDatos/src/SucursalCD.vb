' Reads and maintains branch rows in SQL Server. The two listing methods map each returned row
' into an InstitucionOBD and append it to a Microsoft.VisualBasic.Collection, and the maintenance
' method reports whether its stored procedure touched any rows. Each method opens its own
' connection from StringConexion. On failure it passes the connection state and command text to
' MensajeError and rethrows, and it always closes the connection in Finally.
Imports ObjetosBD
Imports System.Data.SqlClient
Public Class SucursalCD

    ''' <summary>
    ''' The five integers are concatenated in as positional arguments, so their order must match the
    ''' procedure's parameter list. For example, (1, 0, 0, 1, 2) gives "SP_LISTADO_SUCURSALES
    ''' 1,0,0,1,2". When no rows come back, the result is an empty collection, not Nothing.
    ''' </summary>
    Public Shared Function Listar_Sucursales(ByVal Id_Pais As Integer, ByVal Id_federacion As Integer, ByVal Id_Cooperativa As Integer, ByVal Permitir_Bloqueo As Integer, ByVal Orden As Integer) As Collection
        Dim StrConn As String = StringConexion
        Dim Conex As New SqlConnection(StrConn)
        Dim Comando As New SqlCommand
        Dim ObjSucursal As InstitucionOBD
        Dim Resultados As SqlDataReader
        Dim Lista_Sucursales As New Collection
        Try
            Conex.Open()
            Comando.Connection = Conex
            Comando.CommandText = "SP_LISTADO_SUCURSALES " & Id_Pais & "," & Id_federacion & "," & Id_Cooperativa & "," & Permitir_Bloqueo & "," & Orden
            Resultados = Comando.ExecuteReader
            While Resultados.Read
                ObjSucursal = New InstitucionOBD
                ' Columns are read by name. If a column is missing from the result set, Item
                ' throws, and the exception goes through the Catch below.
                ObjSucursal.Id_Institucion = Resultados.Item("Id_Institucion")
                ObjSucursal.Descripcion = Resultados.Item("Desc_Institucion")
                ObjSucursal.Descripcion_Sucursal = Resultados.Item("Desc_Sucursal")
                ObjSucursal.Descripcion_Federacion = Resultados.Item("Desc_Federacion")
                ObjSucursal.Id_Cooperativa = Resultados.Item("Id_Cooperativa")
                ObjSucursal.Id_Federacion = Resultados.Item("Id_Federacion")
                ObjSucursal.Acronimo = Resultados.Item("Acronimo")
                ObjSucursal.Codigo_Auxiliar = Resultados.Item("Codigo_Auxiliar")
                ObjSucursal.Permitir_Bloqueo = Resultados.Item("Permitir_Bloqueo")
                Lista_Sucursales.Add(ObjSucursal)
            End While
        Catch ex As Exception
            MensajeError(Conex.State, Comando.CommandText)
            Throw ex
        Finally
            Conex.Close()
        End Try
        Return Lista_Sucursales
    End Function
    Public Shared Function Mantenedor_Sucursal(ByVal Id_Sucursal As Integer, ByVal Descripcion As String, ByVal Id_Federacion As Integer, ByVal Id_Cooperativa As Integer, ByVal Id_pais As Integer, ByVal Permitir_Bloqueo As Integer, ByVal Acronimo As String, ByVal Codigo_Auxiliar As String, ByVal Tipomantencion As Integer) As Boolean

        Dim perfil_creado As Boolean
        Dim StrConn As String = StringConexion
        Dim Conex As New SqlConnection(StrConn)
        Dim Comando As New SqlCommand
        Try
            Conex.Open()
            Comando.Connection = Conex
            Comando.CommandText = "SP_MANTENEDOR_SUCURSAL " & Id_Sucursal & ",@Descripcion," & Id_Federacion & "," & Id_Cooperativa & "," & Id_pais & "," & Permitir_Bloqueo & "," & Tipomantencion & ",@Acronimo,@Codigo_Auxiliar"
            ' Nothing becomes an empty string, so each placeholder always has a value to send.
            Comando.Parameters.AddWithValue("@Descripcion", If(Descripcion, String.Empty))
            Comando.Parameters.AddWithValue("@Acronimo", If(Acronimo, String.Empty))
            Comando.Parameters.AddWithValue("@Codigo_Auxiliar", If(Codigo_Auxiliar, String.Empty))
            ' Any nonzero count means True, including the -1 that ExecuteNonQuery returns when no
            ' row counts are reported. Only 0 leaves the result False.
            Dim filas As Integer = Comando.ExecuteNonQuery
            If filas <> 0 Then
                perfil_creado = True
            End If

        Catch ex As Exception
            MensajeError(Conex.State, Comando.CommandText)
            Throw ex
        Finally
            Conex.Close()
        End Try
        Return perfil_creado

    End Function
    Public Shared Function Listar_Sucursal_por_Cooperativa(ByVal Id_Cooperativa As Integer, ByVal Id_Pais As Integer) As Collection
        Dim StrConn As String = StringConexion
        Dim Conex As New SqlConnection(StrConn)
        Dim Comando As New SqlCommand
        Dim ObjSucursal As InstitucionOBD
        Dim Resultados As SqlDataReader
        Dim Lista_Sucursales As New Collection
        Try
            Conex.Open()
            Comando.Connection = Conex
            ' Filters to id_tipo_institucion 3 in the given country and cooperative, sorted by
            ' description. Only the id and description are set on each object; its other
            ' properties keep their defaults.
            Comando.CommandText = "SELECT id_institucion,descripcion FROM institucion WHERE id_tipo_institucion=3 and ID_PAIS=" & Id_Pais & " and id_cooperativa=" & Id_Cooperativa & " order by descripcion"

            Resultados = Comando.ExecuteReader
            While Resultados.Read
                ObjSucursal = New InstitucionOBD
                ObjSucursal.Id_Institucion = Resultados.Item("Id_Institucion")
                ObjSucursal.Descripcion = Resultados.Item("Descripcion")
                Lista_Sucursales.Add(ObjSucursal)
            End While
        Catch ex As Exception
            MensajeError(Conex.State, Comando.CommandText)
            Throw ex
        Finally
            Conex.Close()
        End Try
        Return Lista_Sucursales
    End Function


End Class
