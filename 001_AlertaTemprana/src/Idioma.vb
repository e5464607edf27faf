''' <summary>
''' Interface texts of the language chosen at the start, by code.
''' </summary>
Module Idioma
    Private Textos As New Dictionary(Of Integer, String)

    ''' <summary>
    ''' Loads the texts of one language (SP_CARGA_IDIOMA) in place of those loaded before.
    ''' </summary>
    Public Sub Carga_Idioma(ByVal Id_Idioma As Integer)
        Textos.Clear()
        For Each Texto As ObjetosBD.IdiomaOBD In CapaNegocio.IdiomaCN.Carga_Idioma(Id_Idioma)
            Textos(Texto.Codigo) = Texto.Texto
        Next
    End Sub

    ''' <summary>
    ''' The text of Codigo in the loaded language, or Texto when that language has none.
    ''' </summary>
    Public Function BuscaIdioma(ByVal Codigo As Integer, ByVal Texto As String) As String
        Dim Encontrado As String = Nothing
        If Textos.TryGetValue(Codigo, Encontrado) Then Return Encontrado
        Return Texto
    End Function
End Module
