''' <summary>
''' Runs SQL text that the program builds itself, forwarded unchanged to the data layer.
''' </summary>
Public Class EjecutarSentenciaCN

    Public Shared Function EjecutarSentencia(ByVal Sql As String) As Boolean
        Return CapaDatos.EjecutarSentenciaCD.EjecutarSentencia(Sql)
    End Function

End Class
