' Runs SP_VERIFICA_ERRORES_EVALUACIONES for one Id_Pais and turns each returned row into an
' EvaluacionOBD. It opens and closes its own connection per call and passes errors to MensajeError
' before rethrowing, as the other data classes do.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports ObjetosBD
Imports System

Public Class VerificacionErroresCD

    Public Shared Function Listar_Errores(ByVal Id_Pais As Integer) As Collection
        Dim cn As SqlConnection
        Dim cmd As SqlCommand
        Dim dr As SqlDataReader
        Dim Error_rio As EvaluacionOBD
        Dim Lista_Errores As New Collection

        Dim sConn As String
        sConn = StringConexion
        cn = New SqlConnection(sConn)
        cmd = New SqlCommand
        Try
            cn.Open()
            cmd.Connection = cn
            cmd.CommandText = "SP_VERIFICA_ERRORES_EVALUACIONES @Id_Pais"
            cmd.Parameters.AddWithValue("@Id_Pais", Id_Pais)
            dr = cmd.ExecuteReader()
            While dr.Read
                ' The procedure's column names differ from the property names: InstDescip fills
                ' NombreInstitucion, TEstado fills DescripcionEstado, TipDescrip fills
                ' TipoCooperativa and TVistoBueno fills DescripcionVistoBueno. Other EvaluacionOBD
                ' fields are left unset.
                Error_rio = New EvaluacionOBD
                Error_rio.Id_Evaluacion = dr("Id_Evaluacion")
                Error_rio.Fecha = dr("Fecha")
                Error_rio.NombreInstitucion = dr("InstDescip")
                Error_rio.Descripcion = dr("Descripcion")
                Error_rio.Id_Plantilla = dr("Id_Plantilla")
                Error_rio.DescripcionEstado = dr("TEstado")
                Error_rio.TipoCooperativa = dr("TipDescrip")
                Error_rio.DescripcionVistoBueno = dr("TVistoBueno")
                Lista_Errores.Add(Error_rio)
            End While
        Catch ex As Exception
            MensajeError(CInt(cn.State), cmd.CommandText)
            Throw ex
        Finally
            cn.Close()
        End Try
        ' The Collection is empty when the procedure returns no rows.
        Return Lista_Errores
    End Function
End Class
