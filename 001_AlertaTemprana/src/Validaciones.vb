''' <summary>
''' Checks shared by the forms: edit rights on the administration screens, keys typed into number
''' boxes, and the online-user session calls of AdmSesionUsuario.
''' </summary>
Module Validaciones
    ''' <summary>
    ''' Disables an edit button of an administration screen for a user who may only view them
    ''' (VisualizarAdministracion = 1 on the user's record).
    ''' </summary>
    Public Sub Valida_Menu_Administracion(ByVal Boton As Button)
        Boton.Enabled = (GVisualizarAdministracion = 0)
    End Sub

    ''' <summary>
    ''' Returns KeyAscii for a digit or backspace, else 0 (the key is dropped).
    ''' </summary>
    Public Function Valida_Numeros(ByVal KeyAscii As Short) As Short
        If (KeyAscii >= Asc("0") And KeyAscii <= Asc("9")) Or KeyAscii = 8 Then Return KeyAscii
        Return 0
    End Function

    ''' <summary>
    ''' Also lets through one decimal separator, "," or ".", while Texto holds none; the callers
    ''' read the text with CDbl after turning "," into ".".
    ''' </summary>
    Public Function Valida_Numeros_Decimales(ByVal KeyAscii As Short, ByVal Texto As String) As Short
        If (KeyAscii = Asc(",") Or KeyAscii = Asc(".")) And InStr(Texto, ",") = 0 And InStr(Texto, ".") = 0 Then Return KeyAscii
        Return Valida_Numeros(KeyAscii)
    End Function

    Public Function Valida_Numeros_Separador_Miles(ByVal KeyAscii As Short, ByVal Texto As String) As Short
        Return Valida_Numeros_Decimales(KeyAscii, Texto)
    End Function

    Public Function Valida_Usuarios_en_Linea(ByVal LoginSql As String) As Boolean
        Return CapaNegocio.Validacion_Usuario.Valida_Usuarios_en_Linea(LoginSql)
    End Function

    Public Function Listado_Usuarios_en_Linea(ByVal Id_Pais As Integer) As Collection
        Return CapaNegocio.ListarCN.Listado_Usuarios_en_Linea(Id_Pais)
    End Function

    Public Function Desbloquear_Usuario(ByVal Id_Usuario As Integer, ByVal Id_Pais As Integer) As Boolean
        Return CapaNegocio.Validacion_Usuario.Desbloquear_Usuario(Id_Usuario, Id_Pais)
    End Function
End Module
