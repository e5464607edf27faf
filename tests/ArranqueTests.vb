' The start's login path (Arranque.Ingreso_Usuario) over the database script's administrator, and
' the main window it opens then for users of country 917: its help buttons and messages.
Public Class ArranqueTests
    Implements IDisposable

    Const P As Integer = 917

    Public Sub New()
        Conecta()
        Dispose()
        Sql("INSERT INTO Usuario (Id_Usuario, Id_Pais, Login, Passwd, Id_Institucion) VALUES (9171, 917, 'ana917', 'clave', 9170), (9172, 917, 'beto917', 'clave', 9170)")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Comun.Limpia(P, "Ayuda", "Detalle_Mensaje", "Mensaje", "Sesion_Usuario", "Usuario")
    End Sub

    ' Logs Login in as the start does and opens the main window; returns its help buttons' captions
    ' and the texts of the message boxes it shows.
    Private Shared Function Entra(ByVal Login As String) As String()
        Assert.Equal("", AlertaTemprana.Arranque.Ingreso_Usuario(Login, "clave"))
        Dim Menu = Formas.Menu_Principal
        Dim Mensajes = Haz(Sub() Menu.Show())
        Dim Botones = Menu.BarraAyuda.Items.Cast(Of ToolStripItem)().Select(Function(x) x.Text).ToList()
        Menu.Close()
        Return Botones.Concat(Mensajes).ToArray()
    End Function

    <Fact>
    Public Sub Administrador_entra_y_llena_los_globales()
        AlertaTemprana.GId_Usuario = 0
        Assert.Equal("", AlertaTemprana.Arranque.Ingreso_Usuario("admin", "admin"))
        Assert.Equal(1, AlertaTemprana.GId_Usuario)
        Assert.Equal(1, AlertaTemprana.GId_Pais)
        Assert.Equal(1, AlertaTemprana.GId_Plantilla)
    End Sub

    <Fact>
    Public Sub Clave_o_usuario_errados_se_rechazan()
        Assert.NotEqual("", AlertaTemprana.Arranque.Ingreso_Usuario("admin", "otra"))
        Assert.NotEqual("", AlertaTemprana.Arranque.Ingreso_Usuario("nadie", "admin"))
    End Sub

    <Fact>
    Public Sub Menu_muestra_las_ayudas_activas()
        AgregarCN.Ayuda(1, "GA Manual", "http://ayuda/manual", P, 1)
        AgregarCN.Ayuda(2, "GA Contacto", "http://ayuda/contacto", P, 0)
        Assert.Equal({"GA Manual"}, Entra("ana917"))
    End Sub

    <Fact>
    Public Sub Mensaje_llega_solo_a_su_usuario()
        Sql("INSERT INTO Mensaje (Id_Mensaje, Descripcion, Texto, Id_Tipo_Mensaje, Estado, Id_Pais) VALUES (9171, 'Cierre de mes', 'Enviar los estados', 1, 1, 917)")
        Sql("INSERT INTO Detalle_Mensaje (Id_Mensaje, Id_Usuario, Id_Pais) VALUES (9171, 9171, 917)")
        Assert.Equal({"Cierre de mes" & vbCrLf & vbCrLf & "Enviar los estados"}, Entra("ana917"))
        Assert.Empty(Entra("beto917"))
    End Sub
End Class
