''' <summary>
''' Returns the data layer's Collection for a language id, unchanged.
''' </summary>
Public Class IdiomaCN

    Public Shared Function Carga_Idioma(ByVal Id_Idioma As Integer) As Collection
        Return CapaDatos.IdiomaCD.Carga_Idioma(Id_Idioma)
    End Function
End Class
