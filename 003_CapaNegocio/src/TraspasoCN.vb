''' <summary>
''' Fills report tables by handing the selection straight to CapaDatos.TraspasoCD. Both functions
''' return the data layer's Boolean unchanged and hold no state, so they can be called in any order.
''' </summary>
Public Class TraspasoCN

    Public Shared Function Carga_Tabla_Informe_Evaluacion_Graficos(ByVal Id_Evaluaciones As String, ByVal Codigos As String, ByVal Id_Pais As Integer, ByVal Id_Usuario As Integer) As Boolean
        Return CapaDatos.TraspasoCD.Carga_Tabla_Informe_Evaluacion_Graficos(Id_Evaluaciones, Codigos, Id_Pais, Id_Usuario)
    End Function


    ''' <summary>
    ''' Up to five indicator codes, Ind1 to Ind5, pair by position with five ordering strings, Ord1
    ''' to Ord5. Mejores and Peores are counts passed through with no limit checks here.
    ''' </summary>
    Public Shared Function Carga_Tabla_Informe_Ranging(ByVal Id_Usuario As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer, ByVal Fecha_contable As String, ByVal Instituciones As String, ByVal Ind1 As String, ByVal Ind2 As String, ByVal Ind3 As String, ByVal Ind4 As String, ByVal Ind5 As String, ByVal Ord1 As String, ByVal Ord2 As String, ByVal Ord3 As String, ByVal Ord4 As String, ByVal Ord5 As String, ByVal Mejores As Integer, ByVal Peores As Integer) As Boolean
        Return CapaDatos.TraspasoCD.Carga_Tabla_Informe_Ranging(Id_Usuario, Id_Plantilla, Id_Pais, Fecha_contable, Instituciones, Ind1, Ind2, Ind3, Ind4, Ind5, Ord1, Ord2, Ord3, Ord4, Ord5, Mejores, Peores)
    End Function

End Class
