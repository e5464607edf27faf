''' <summary>
''' Start of the program: connection settings, language texts, version check, login, then the
''' main window.
''' </summary>
Module Arranque
    Sub Main()
        Dim Config As Specialized.NameValueCollection = Configuration.ConfigurationManager.AppSettings
        Dim Id_Idioma As Integer = CInt(Config("Id_Idioma"))

        Sql_Id_Login = Config("UsuarioSql")
        CapaDatos.Conexion.Datos_Conexion(Sql_Id_Login, Config("PasswordSql"), Config("Servidor"), Config("BaseDatos"), Id_Idioma)
        Idioma.Carga_Idioma(Id_Idioma)

        ' A build other than the one the database names must be updated first.
        GUrl = CapaNegocio.VersionCN.Validacion_Version(My.Application.Info.Version.ToString)
        ' A closed dialog is not disposed, and under Mono its finalizer fails at exit: each is
        ' disposed here.
        If GUrl <> "" Then
            FrmActualizador.ShowDialog()
            FrmActualizador.Dispose()
        Else
            Dim Respuesta As DialogResult = FrmLogin.ShowDialog()
            FrmLogin.Dispose()
            If Respuesta = DialogResult.OK Then Application.Run(Menu_Principal)
        End If
    End Sub

    ''' <summary>
    ''' Checks the login and password and the user's session on this machine, then fills the
    ''' session globals from the user's record. Returns "" when the user may go in, else the
    ''' message that says why not.
    ''' </summary>
    Public Function Ingreso_Usuario(ByVal Login As String, ByVal Password As String) As String
        Dim Usuarios As Collection = CapaNegocio.Validacion_Usuario.Validacion_Login(Login)
        If Usuarios.Count = 0 Then Return "Usuario o contraseña incorrectos"
        Dim Usuario As ObjetosBD.UsuarioOBD = Usuarios(1)
        If Usuario.Passwd <> Password Then Return "Usuario o contraseña incorrectos"

        If Not CapaNegocio.Validacion_Usuario.Valida_Sesion_Usuario(Usuario.Id_Usuario, Usuario.Id_Pais, Environment.MachineName, Direccion_Mac(), 1) Then
            Return "El usuario tiene una sesión abierta en otro equipo"
        End If

        GId_Usuario = Usuario.Id_Usuario
        GId_Pais = Usuario.Id_Pais
        GId_Tipo_Usuario = Usuario.Id_Tipo_Usuario
        GId_Institucion = Usuario.Id_Institucion
        GId_Plantilla = Usuario.Id_Plantilla
        GPais = Usuario.Descripcion_Pais
        GPuntoDecimal = Usuario.Puntodecimal
        GIngresoMetasEstadosFinancieros = Usuario.IngresoMetasEstadosFinancieros
        GVisualizarAdministracion = Usuario.VisualizarAdministracion
        Return ""
    End Function

    ' The address of the first network card that has one ("" when none has).
    Private Function Direccion_Mac() As String
        For Each Tarjeta As Net.NetworkInformation.NetworkInterface In Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
            Dim Mac As String = Tarjeta.GetPhysicalAddress().ToString()
            If Mac <> "" And Mac <> "000000000000" Then Return Mac
        Next
        Return ""
    End Function
End Module
