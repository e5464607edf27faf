' The start's login path (Arranque.Ingreso_Usuario) over the database script's administrator.
Public Class ArranqueTests
    Public Sub New()
        Conecta()
    End Sub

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
End Class
