' Reads and maintains the templates stored in PLANTILLA for one country. Each shared function
' opens its own SqlConnection from StringConexion and closes it in Finally, so calls share no
' connection or state. Listing functions copy selected reader columns into new PlantillaOBD
' objects and add them to a VB Collection. The maintenance functions run a stored procedure and
' turn its affected-row count into a Boolean. On error each function passes the connection state
' and command text to MensajeError, then rethrows.
Imports ObjetosBD
Imports System.Data.SqlClient

Public Class PlantillaCD


    ''' <summary>
    ''' Returns every template of the country, highest identifier first. The result is a
    ''' Microsoft.VisualBasic.Collection, so items are indexed from 1, and a country with no
    ''' templates gives an empty Collection rather than Nothing.
    ''' </summary>
    Public Shared Function Listar_Plantilla(ByVal Id_Pais As Integer) As Collection
        Dim strConex As String = StringConexion
        Dim cn As New SqlConnection(strConex)
        Dim cmd As New SqlCommand
        Dim dr As SqlClient.SqlDataReader
        Dim Lista_Plantillas As New Collection
        Dim Plantilla As PlantillaOBD

        Try
            cn.Open()
            cmd.Connection = cn
            ' The creator and modifier names are looked up in USUARIO for the same country. isnull
            ' turns a user with no match into an empty name, so those two reads never meet DBNull;
            ' the other columns are assigned as returned.
            cmd.CommandText = "SELECT Id_Plantilla,Descripcion,Fecha_Creacion,Fecha_Modificacion,Usuario_Creador=isnull((SELECT NOMBRE FROM USUARIO WHERE ID_USUARIO=CREADO_USUARIO and Id_Pais=" & Id_Pais & "),''),Usuario_Modificador=isnull((SELECT NOMBRE FROM USUARIO WHERE ID_USUARIO=MODIFICADO_USUARIO and Id_Pais=" & Id_Pais & "),''), " & _
                              "          Plantilla_Vigente, Id_Tipo_Cuadratura FROM PLANTILLA WHERE ID_PAIS=" & Id_Pais & " ORDER BY Id_Plantilla desc"

            dr = cmd.ExecuteReader

            While dr.Read()
                Plantilla = New PlantillaOBD
                Plantilla.Id_Plantilla = dr("Id_Plantilla")
                Plantilla.Descripcion = dr("Descripcion")
                Plantilla.Fecha_Creacion = dr("Fecha_Creacion")
                Plantilla.Fecha_Modificacion = dr("Fecha_Modificacion")
                Plantilla.Usuario_Creador = dr("Usuario_Creador")
                Plantilla.Usuario_Modificador = dr("Usuario_Modificador")
                Plantilla.Plantilla_Vigente = dr("Plantilla_Vigente")
                Plantilla.Id_Tipo_Cuadratura = dr("Id_Tipo_Cuadratura")
                Lista_Plantillas.Add(Plantilla)

            End While

        Catch ex As Exception
            MensajeError(cn.State, cmd.CommandText)
            Throw ex

        Finally
            cn.Close()
        End Try
        Return Lista_Plantillas
    End Function

    ''' <summary>
    ''' Copies a template through SP_DUPLICA_PLANTILLA, passing template, user and country
    ''' positionally.
    ''' </summary>
    Public Shared Function Duplicar_Plantilla(ByVal Id_Plantilla As Integer, ByVal Id_Usuario As Integer, ByVal Id_Pais As Integer) As Boolean
        Dim strConex As String = StringConexion
        Dim cn As New SqlConnection(strConex)
        Dim cmd As New SqlCommand

        Dim Plantilla As PlantillaOBD

        Try
            cn.Open()
            cmd.Connection = cn
            cmd.CommandText = "SP_DUPLICA_PLANTILLA " & Id_Plantilla & "," & Id_Usuario & "," & Id_Pais

            ' The row count converts to Boolean, so any nonzero value returns True. That includes
            ' the -1 ADO.NET gives when no count is available. A count of 0 skips the Return, and
            ' the function ends with its default False.
            If cmd.ExecuteNonQuery() Then
                Return True
            End If

        Catch ex As System.Exception
            MensajeError(cn.State, cmd.CommandText)
            Throw ex

        Finally
            cn.Close()
        End Try

    End Function

    Public Shared Function Mantenedor_Plantilla(ByVal Id_Plantilla As Integer, ByVal Descripcion As String, ByVal Modificado_Usuario As Integer, ByVal Id_Pais As Integer, ByVal Plantilla_Vigente As Integer, ByVal Id_Tipo_Cuadratura As Integer, ByVal Tipomantencion As Integer) As Boolean
        Dim strConex As String = StringConexion
        Dim cn As New SqlConnection(strConex)
        Dim cmd As New SqlCommand

        Dim Plantilla As PlantillaOBD

        Try
            cn.Open()
            cmd.Connection = cn
            ' The positional order differs from the method's parameters: Tipomantencion goes
            ' fifth, between the country and Plantilla_Vigente. Moving arguments here changes what
            ' the procedure receives. Tipomantencion's values are interpreted only by the
            ' procedure.
            cmd.CommandText = "SP_MANTENEDOR_PLANTILLA " & Id_Plantilla & ",@Descripcion," & Modificado_Usuario & "," & Id_Pais & "," & Tipomantencion & "," & Plantilla_Vigente & "," & Id_Tipo_Cuadratura
            ' A Nothing description is sent as an empty string rather than NULL.
            cmd.Parameters.AddWithValue("@Descripcion", If(Descripcion, String.Empty))

            If cmd.ExecuteNonQuery() Then
                Return True
            End If

        Catch ex As System.Exception
            MensajeError(cn.State, cmd.CommandText)
            Throw ex

        Finally
            cn.Close()
        End Try

    End Function

    ''' <summary>
    ''' NuevaEvaluacion is forwarded unchanged. The procedure's result must include Id_Plantilla,
    ''' Descripcion, Id_Tipo_Plantilla, Plantilla_Vigente and Id_Num, or the column reads below
    ''' fail.
    ''' </summary>
    Public Shared Function Listar_Plantilla_Usuario(ByVal Id_Usuario As Integer, ByVal Id_Pais As Integer, ByVal NuevaEvaluacion As Integer) As Collection
        Dim strConex As String = StringConexion
        Dim cn As New SqlConnection(strConex)
        Dim cmd As New SqlCommand
        Dim dr As SqlClient.SqlDataReader
        Dim Lista_Plantillas As New Collection
        Dim Plantilla As PlantillaOBD

        Try
            cn.Open()
            cmd.Connection = cn
            cmd.CommandText = "SP_BUSCA_PLANTILLA_USUARIO " & Id_Usuario & "," & Id_Pais & "," & NuevaEvaluacion

            dr = cmd.ExecuteReader

            While dr.Read()
                Plantilla = New PlantillaOBD
                Plantilla.Id_Plantilla = dr("Id_Plantilla")
                Plantilla.Descripcion = dr("Descripcion")
                Plantilla.Id_Tipo_Plantilla = dr("Id_Tipo_Plantilla")
                Plantilla.Plantilla_Vigente = dr("Plantilla_Vigente")
                Plantilla.Id_Num = dr("Id_Num")

                Lista_Plantillas.Add(Plantilla)

            End While

        Catch ex As Exception
            MensajeError(cn.State, cmd.CommandText)
            Throw ex

        Finally
            cn.Close()
        End Try
        Return Lista_Plantillas
    End Function

    ''' <summary>
    ''' Adds one PlantillaOBD per matching row, with only Id_Tipo_Cuadratura filled. Callers get the
    ''' value from item 1 when the template exists and an empty Collection when it does not.
    ''' </summary>
    Public Shared Function Listar_Tipo_Cuadratura(ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Dim strConex As String = StringConexion
        Dim cn As New SqlConnection(strConex)
        Dim cmd As New SqlCommand
        Dim dr As SqlClient.SqlDataReader
        Dim Lista_Plantillas As New Collection
        Dim Plantilla As PlantillaOBD

        Try
            cn.Open()
            cmd.Connection = cn
            cmd.CommandText = "select Id_Tipo_Cuadratura from Plantilla where  id_plantilla=" & Id_Plantilla & " and id_pais=" & Id_Pais
            dr = cmd.ExecuteReader

            While dr.Read()
                Plantilla = New PlantillaOBD
                Plantilla.Id_Tipo_Cuadratura = dr("Id_Tipo_Cuadratura")
                Lista_Plantillas.Add(Plantilla)

            End While

        Catch ex As Exception
            MensajeError(cn.State, cmd.CommandText)
            Throw ex

        Finally
            cn.Close()
        End Try
        Return Lista_Plantillas
    End Function
    Public Shared Function Listar_Plantillas_Simples(ByVal Id_Pais As Integer) As Collection
        Dim strConex As String = StringConexion
        Dim cn As New SqlConnection(strConex)
        Dim cmd As New SqlCommand
        Dim dr As SqlClient.SqlDataReader
        Dim Lista_Plantillas As New Collection
        Dim Plantilla As PlantillaOBD

        Try
            cn.Open()
            cmd.Connection = cn
            ' Builds display text in SQL, ordered by ascending identifier. Template 7 with
            ' Plantilla_Vigente=1 and description X becomes "7.- [Vigente] X". With any other
            ' Plantilla_Vigente value it becomes "7.- X".
            cmd.CommandText = "SELECT id_plantilla,Descripcion=convert(varchar(30),id_plantilla) + '.- ' + case when Plantilla_Vigente=1 then '[Vigente] ' else '' end + Descripcion FROM Plantilla where id_pais=" & Id_Pais & " order by id_plantilla"
            dr = cmd.ExecuteReader

            While dr.Read()
                Plantilla = New PlantillaOBD
                Plantilla.Id_Plantilla = dr("Id_Plantilla")
                Plantilla.Descripcion = dr("descripcion")

                Lista_Plantillas.Add(Plantilla)

            End While

        Catch ex As Exception
            MensajeError(cn.State, cmd.CommandText)
            Throw ex

        Finally
            cn.Close()
        End Try
        Return Lista_Plantillas
    End Function

End Class
