''' <summary>
''' Passes evaluation actions straight to CapaDatos.EvaluacionCD: changing state or approval,
''' validating a period, generating analysis and reevaluating. Each returns the data layer's
''' Collection or Boolean unchanged, and the class keeps no state.
''' </summary>
Public Class Validacion_Evaluacion

    Public Shared Function Cambia_Estado_Evaluacion(ByVal Id_Evaluacion As Long) As Collection
        ' Ejecuta comando en la BD
        Return CapaDatos.EvaluacionCD.Cambia_Estado_Evaluacion(Id_Evaluacion)
    End Function

    Public Shared Function Cambia_VistoBueno_Evaluacion(ByVal Id_Evaluacion As Long) As Collection
        Return CapaDatos.EvaluacionCD.Cambia_VistoBueno_Evaluacion(Id_Evaluacion)
    End Function

    ''' <summary>
    ''' Fecha_Contable is passed as a String in the caller's format. Id_Institucion is a Long here,
    ''' while Id_Plantilla and Id_Pais are Integer.
    ''' </summary>
    Public Shared Function Valida_Evaluacion(ByVal Id_Institucion As Long, ByVal Fecha_Contable As String, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.EvaluacionCD.Valida_Evaluacion(Id_Institucion, Fecha_Contable, Id_Plantilla, Id_Pais)
    End Function

    ''' <summary>
    ''' Id_Usuario is forwarded with the evaluation id. The Boolean result comes directly from
    ''' Genera_Analisis.
    ''' </summary>
    Public Shared Function Genera_Analisis(ByVal Id_Evaluacion As Long, ByVal Id_Usuario As Integer) As Boolean
        Return CapaDatos.EvaluacionCD.Genera_Analisis(Id_Evaluacion, Id_Usuario)
    End Function

    Public Shared Function Proceso_Reevaluacion(ByVal Id_Evaluacion As Long) As Boolean
        Return CapaDatos.EvaluacionCD.Proceso_Reevaluacion(Id_Evaluacion)
    End Function
End Class
