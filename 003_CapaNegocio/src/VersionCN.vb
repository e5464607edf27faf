' Returns an empty string when the build version matches the stored one, otherwise the stored Url.
Imports ObjetosBD

Public Class VersionCN
    Public Shared Function Validacion_Version(ByVal BuildVersion As String) As String
        Dim Coleccion_Detalle As Collection
        Dim VersionOBD As VersionOBD

        Coleccion_Detalle = CapaDatos.VersionCD.Validacion_Version()

        ' VB Collections are 1-based, so this reads the first record.
        VersionOBD = Coleccion_Detalle(1)
        If BuildVersion = VersionOBD.Descripcion Then
            Return ""
        Else
            Return VersionOBD.Url
        End If

    End Function
End Class
