''' <summary>
''' Handles login and session checks by forwarding to CapaDatos.UsuarioCD and Sesion_UsuarioCD. Each
''' function returns that layer's Collection or Boolean unchanged, with no state or checks added
''' here.
''' </summary>
Public Class Validacion_Usuario

    Public Shared Function Validacion_Login(ByVal Login As String) As Collection
        ' Ejecuta comando en la BD
        Return CapaDatos.UsuarioCD.Validacion_Login(Login)
    End Function

    Public Shared Function Valida_Usuarios_en_Linea(ByVal LoginSql As String) As Boolean
        Return CapaDatos.Sesion_UsuarioCD.Valida_Usuarios_en_Linea(LoginSql)
    End Function

    ''' <summary>
    ''' The machine name, MAC text and Tipo_Validacion are passed exactly as received. This layer
    ''' does not read or normalise them, so their format is whatever the caller collects.
    ''' </summary>
    Public Shared Function Valida_Sesion_Usuario(ByVal Id_Usuario As Integer, ByVal Id_Pais As Integer, ByVal NombreComputador As String, ByVal Mac As String, ByVal Tipo_Validacion As Integer) As Boolean
        Return CapaDatos.Sesion_UsuarioCD.Valida_Sesion_Usuario(Id_Usuario, Id_Pais, NombreComputador, Mac, Tipo_Validacion)
    End Function

    ''' <summary>
    ''' Forwards the user and country ids and returns the data layer's Boolean result unchanged.
    ''' </summary>
    Public Shared Function Desbloquear_Usuario(ByVal Id_Usuario As Integer, ByVal Id_Pais As Integer) As Boolean
        Return CapaDatos.Sesion_UsuarioCD.Desbloquear_Usuario(Id_Usuario, Id_Pais)
    End Function

    Public Shared Function Listado_Evaluacion_por_Usuario(ByVal Id_Usuario As Integer, ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.UsuarioCD.Listado_Evaluacion_por_Usuario(Id_Usuario, Id_Pais)
    End Function

End Class
