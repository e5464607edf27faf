' Reads the fund indicators for one template and country from a stored procedure and turns each
' result row into an Indicador_FondoOBD, returning them in a Collection in the order the rows
' arrive. The single shared function opens a connection from the ModuleConexion connection string,
' runs the procedure, copies every column by name into a new object, and closes the connection
' whether or not an error occurs. Each object carries an identifier, description, four level
' values plus an overall level, a type, a range type, five range blocks R0 to R4 and an order
' value.
Imports ObjetosBD
Imports System.Data.SqlClient

Public Class Indicador_FondoCD

    ''' <summary>
    ''' Both arguments go straight into the command text. If the procedure returns no rows, an empty
    ''' Collection is returned. Any failure is reported through ModuleConexion and then rethrown, so
    ''' callers get either a full list or an exception.
    ''' </summary>
    Public Shared Function Listado_Indicadores_Fondo(ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection


        Dim strConexion As String = ModuleConexion.StringConexion

        Dim objConexion As New SqlConnection(strConexion)
        ' No CommandType is set, so the text runs as a plain batch: the procedure name followed by
        ' its comma-separated arguments.
        Dim Comando As New SqlClient.SqlCommand

        Dim elemento As Indicador_FondoOBD
        Dim reader As SqlDataReader

        Dim lista As New Collection

        Try

            objConexion.Open()
            Comando.Connection = objConexion

            ' Example: Id_Plantilla 3 and Id_Pais 7 build "SP_LISTADO_INDICADORES_FONDO 3,7".
            Comando.CommandText = "SP_LISTADO_INDICADORES_FONDO " & Id_Plantilla & "," & Id_Pais

            reader = Comando.ExecuteReader

            While reader.Read
                ' A fresh object per row keeps entries in the list from sharing state.
                elemento = New Indicador_FondoOBD
                ' Columns are looked up by name, so a renamed or missing column throws. CStr, CInt
                ' and CDbl throw on DBNull, so the procedure must return a value in every column
                ' for every row. Either failure ends the loop and goes to the Catch block.
                elemento.Id_Indicador = CStr(reader("Id_Indicador"))
                elemento.Descripcion = CStr(reader("Descripcion"))
                elemento.Nivel1 = CInt(reader("Nivel1"))
                elemento.Nivel2 = CInt(reader("Nivel2"))
                elemento.Nivel3 = CInt(reader("Nivel3"))
                elemento.Nivel4 = CInt(reader("Nivel4"))
                elemento.Nivel = CInt(reader("Nivel"))

                elemento.Tipo = CInt(reader("Tipo"))

                ' Each range block Rn holds a usage flag, a description, four comparison operators
                ' with four values, and three logical operators that sit between consecutive
                ' comparisons.
                elemento.TipoRango = CInt(reader("TipoRango"))
                elemento.R0_Usar = CInt(reader("R0_Usar"))
                elemento.R0_Descripcion = CStr(reader("R0_Descripcion"))
                elemento.R0_Opcomparacion1 = CInt(reader("R0_Opcomparacion1"))
                elemento.R0_Valor1 = CDbl(reader("R0_Valor1"))
                elemento.R0_Oplogico1 = CInt(reader("R0_Oplogico1"))
                elemento.R0_Opcomparacion2 = CInt(reader("R0_Opcomparacion2"))
                elemento.R0_Valor2 = CDbl(reader("R0_Valor2"))
                elemento.R0_Oplogico2 = CInt(reader("R0_Oplogico2"))
                elemento.R0_Opcomparacion3 = CInt(reader("R0_Opcomparacion3"))
                elemento.R0_Valor3 = CDbl(reader("R0_Valor3"))
                elemento.R0_Oplogico3 = CInt(reader("R0_Oplogico3"))
                elemento.R0_Opcomparacion4 = CInt(reader("R0_Opcomparacion4"))
                elemento.R0_Valor4 = CDbl(reader("R0_Valor4"))

                elemento.R1_Usar = CInt(reader("R1_Usar"))
                elemento.R1_Descripcion = CStr(reader("R1_Descripcion"))
                elemento.R1_OPComparacion1 = CInt(reader("R1_OPComparacion1"))
                elemento.R1_Valor1 = CDbl(reader("R1_Valor1"))
                elemento.R1_Oplogico1 = CInt(reader("R1_Oplogico1"))
                elemento.R1_OpComparacion2 = CInt(reader("R1_OpComparacion2"))
                elemento.R1_Valor2 = CDbl(reader("R1_Valor2"))
                elemento.R1_Oplogico2 = CInt(reader("R1_Oplogico2"))
                elemento.R1_Opcomparacion3 = CInt(reader("R1_Opcomparacion3"))
                elemento.R1_Valor3 = CDbl(reader("R1_Valor3"))
                elemento.R1_Oplogico3 = CInt(reader("R1_Oplogico3"))
                elemento.R1_Opcomparacion4 = CInt(reader("R1_Opcomparacion4"))
                elemento.R1_Valor4 = CDbl(reader("R1_Valor4"))

                elemento.R2_Usar = CInt(reader("R2_Usar"))
                elemento.R2_Descripcion = CStr(reader("R2_Descripcion"))
                elemento.R2_OpComparacion1 = CInt(reader("R2_OpComparacion1"))
                elemento.R2_Valor1 = CDbl(reader("R2_Valor1"))
                elemento.R2_Oplogico1 = CInt(reader("R2_Oplogico1"))
                elemento.R2_Opcomparacion2 = CInt(reader("R2_Opcomparacion2"))
                elemento.R2_Valor2 = CDbl(reader("R2_Valor2"))
                elemento.R2_Oplogico2 = CInt(reader("R2_Oplogico2"))
                elemento.R2_Opcomparacion3 = CInt(reader("R2_Opcomparacion3"))
                elemento.R2_Valor3 = CDbl(reader("R2_Valor3"))
                elemento.R2_Oplogico3 = CInt(reader("R2_Oplogico3"))
                elemento.R2_Opcomparacion4 = CInt(reader("R2_Opcomparacion4"))
                elemento.R2_Valor4 = CDbl(reader("R2_Valor4"))

                elemento.R3_Usar = CInt(reader("R3_Usar"))
                elemento.R3_Descripcion = CStr(reader("R3_Descripcion"))
                elemento.R3_OPComparacion1 = CInt(reader("R3_OPComparacion1"))
                elemento.R3_Valor1 = CDbl(reader("R3_Valor1"))
                elemento.R3_Oplogico1 = CInt(reader("R3_Oplogico1"))
                elemento.R3_OpComparacion2 = CInt(reader("R3_OpComparacion2"))
                elemento.R3_Valor2 = CDbl(reader("R3_Valor2"))
                elemento.R3_Oplogico2 = CInt(reader("R3_Oplogico2"))
                elemento.R3_Opcomparacion3 = CInt(reader("R3_Opcomparacion3"))
                elemento.R3_Valor3 = CDbl(reader("R3_Valor3"))
                elemento.R3_Oplogico3 = CInt(reader("R3_Oplogico3"))
                elemento.R3_Opcomparacion4 = CInt(reader("R3_Opcomparacion4"))
                elemento.R3_Valor4 = CDbl(reader("R3_Valor4"))

                elemento.R4_Usar = CInt(reader("R4_Usar"))
                elemento.R4_Descripcion = CStr(reader("R4_Descripcion"))
                elemento.R4_OpComparacion1 = CInt(reader("R4_OpComparacion1"))
                elemento.R4_Valor1 = CDbl(reader("R4_Valor1"))
                elemento.R4_Oplogico1 = CInt(reader("R4_Oplogico1"))
                elemento.R4_Opcomparacion2 = CInt(reader("R4_Opcomparacion2"))
                elemento.R4_Valor2 = CDbl(reader("R4_Valor2"))
                elemento.R4_Oplogico2 = CInt(reader("R4_Oplogico2"))
                elemento.R4_Opcomparacion3 = CInt(reader("R4_Opcomparacion3"))
                elemento.R4_Valor3 = CDbl(reader("R4_Valor3"))
                elemento.R4_Oplogico3 = CInt(reader("R4_Oplogico3"))
                elemento.R4_Opcomparacion4 = CInt(reader("R4_Opcomparacion4"))
                elemento.R4_Valor4 = CDbl(reader("R4_Valor4"))

                elemento.Orden = CInt(reader("Orden"))

                ' Items are added without keys, so duplicate indicators are kept. Collection
                ' indexing starts at 1.
                lista.Add(elemento)
            End While

        Catch ex As Exception

            ' Passes the connection state and the command text to ModuleConexion.MensajeError
            ' before rethrowing. If Open failed, the text is still empty because it has not been
            ' assigned yet.
            ModuleConexion.MensajeError(objConexion.State, Comando.CommandText)
            Throw ex

        Finally
            ' Runs on both the success and failure paths. Closing a SqlConnection that never
            ' opened does not throw.
            objConexion.Close()
        End Try

        ' Reached only when no exception was raised, after the connection has been closed.
        Return lista

    End Function


End Class
