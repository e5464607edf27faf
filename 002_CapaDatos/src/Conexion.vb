Public Class Conexion
    ''' <summary>
    ''' Must run before any CapaDatos query, since those read StringConexion at call time. Always
    ''' returns True; nothing is checked or opened here.
    ''' </summary>
    Public Shared Function Datos_Conexion(ByVal UsuarioSql As String, ByVal PasswordSql As String, ByVal Servidor As String, ByVal BaseDatos As String, ByVal Id_Idioma As Integer) As Boolean

        'crea los datos para realizar la conexión con el servidor SQL
        StringConexion = "Data Source=" & Servidor & ";Initial Catalog=" & BaseDatos & ";User ID=" & UsuarioSql & ";Password=" & PasswordSql

        'Mensaje a sacar en caso de error de conexion
        MensajeErrorConexion = "No se ha podido conectar al servidor. Contacte al administrador."

        ' Spanish stays in place for any Id_Idioma other than 2, 3 or 4.
        Select Case Id_Idioma
            Case 2 : MensajeErrorConexion = "Could not connect to the server. Contact the administrator."
            Case 3 : MensajeErrorConexion = "Es konnte keine Verbindung zum Server. Wenden Sie sich an den Administrator."
            Case 4 : MensajeErrorConexion = "Não foi possível conectar ao servidor. Contacte o administrador."
        End Select
        Return True

    End Function
End Class
