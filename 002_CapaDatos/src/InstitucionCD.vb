' Fetches institution lists through two stored procedures and copies each row into an
' ObjetosBD.InstitucionOBD inside a VB Collection. Each call opens its own connection from
' StringConexion and closes it in Finally. Errors go to MensajeError with the command text and are
' rethrown. The two lists fill different members of the same object type.
Imports System.Data.SqlClient
Imports System.Web
Public Class InstitucionCD
    Public Shared Function Listar(ByVal Id_Usuario As Integer, ByVal Id_Pais As Integer, ByVal Tipo_Listado As Integer) As Collection

        Dim cn As New SqlConnection(StringConexion)
        Dim cm As New SqlCommand()
        Dim lista As New Collection()
        Dim dr As SqlDataReader
        Dim IOBD As ObjetosBD.InstitucionOBD

        Try
            cn.Open()
            cm.Connection = cn
            ' All three arguments are numbers written straight into the call, e.g.
            ' SP_LISTADO_INSTITUCIONES 10,1,0; Tipo_Listado is handed to the procedure as is.
            cm.CommandText = "SP_LISTADO_INSTITUCIONES " & Id_Usuario & "," & Id_Pais & "," & Tipo_Listado

            dr = cm.ExecuteReader

            While dr.Read
                IOBD = New ObjetosBD.InstitucionOBD
                ' The procedure returns short column names (Id_Instit, Descrip, Id_Tipo_Inst),
                ' which are mapped onto the longer property names.
                IOBD.Id_Institucion = dr("Id_Instit")
                IOBD.Descripcion = dr("Descrip")
                IOBD.Permitido = dr("Permitido")
                IOBD.Id_Tipo_Institucion = dr("Id_Tipo_Inst")
                lista.Add(IOBD)
            End While

        Catch ex As System.Exception
            MensajeError(cn.State, cm.CommandText)
            Throw ex
        Finally
            cn.Close()
        End Try
        Return lista


    End Function

    Public Shared Function Listar_Instituciones_Consolidacion(ByVal Fecha_Contable As String, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer, _
                                                              ByVal Id_Tipo_Cooperativa As Integer, ByVal Id_Federacion As Integer, ByVal Id_Usuario As Integer) As Collection

        Dim cn As New SqlConnection(StringConexion)
        Dim cm As New SqlCommand()
        Dim lista As New Collection()
        Dim dr As SqlDataReader
        Dim IOBD As ObjetosBD.InstitucionOBD

        Try
            cn.Open()
            cm.Connection = cn
            cm.CommandText = "SP_LISTA_INSTITUCIONES_CONSOLIDACION @Fecha_Contable," & Id_Plantilla & "," & _
             Id_Pais & "," & Id_Tipo_Cooperativa & "," & Id_Federacion & "," & Id_Usuario
            cm.Parameters.AddWithValue("@Fecha_Contable", If(Fecha_Contable, ""))

            dr = cm.ExecuteReader

            While dr.Read
                IOBD = New ObjetosBD.InstitucionOBD
                ' Only Id_Institucion, Descripcion and Id_Federacion are set here; Permitido and
                ' Id_Tipo_Institucion keep whatever defaults the object gives them.
                IOBD.Id_Institucion = dr("Id_Institucion")
                IOBD.Descripcion = dr("Descripcion")
                IOBD.Id_Federacion = dr("Id_Federacion")
                lista.Add(IOBD)
            End While

        Catch ex As System.Exception
            MensajeError(cn.State, cm.CommandText)
            Throw ex
        Finally
            cn.Close()
        End Try
        Return lista


    End Function
End Class
