' Each public method forwards its arguments to a CapaDatos data-layer class and returns that
' class's Collection or Boolean result unchanged. The queries cover evaluation counts, variables
' to show, balance checks, monitoring and indicator goals, and hidden functions. The class holds
' no state, so calls can come in any order. Every method except Genera_Metas_Monitoreo passes
' Id_Pais along to the data layer.
Imports ObjetosBD

Public Class ValidarCN


    Public Shared Function Numero_Evaluaciones_por_Institucion(ByVal Id_Institucion As Integer, ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.EvaluacionCD.Numero_Evaluaciones_por_Institucion(Id_Institucion, Id_Pais)
    End Function
    Public Shared Function Numero_Evaluaciones_por_Tipo_Cooperativa(ByVal Id_Tipo_Cooperativa As Integer, ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.Tipo_CooperativaCD.Numero_Evaluaciones_por_Tipo_Cooperativa(Id_Tipo_Cooperativa, Id_Pais)
    End Function
    Public Shared Function Numero_Evaluaciones_por_Plantilla(ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.EvaluacionCD.Numero_Evaluaciones_por_Plantilla(Id_Plantilla, Id_Pais)
    End Function
    Public Shared Function Valida_Variables_Mostrar(ByVal Id_Institucion As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Collection
        Return CapaDatos.VariableCD.Valida_Variables_Mostrar(Id_Institucion, Id_Plantilla, Id_Pais)
    End Function
    ''' <summary>
    ''' Parametros and Parametros2 are passed through as raw strings; nothing here parses or checks
    ''' them.
    ''' </summary>
    Public Shared Function Cuadratura_Balance(ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer, ByVal Parametros As String, ByVal Parametros2 As String) As Collection
        Return CapaDatos.ValidarCD.Cuadratura_Balance(Id_Plantilla, Id_Pais, Parametros, Parametros2)
    End Function
    Public Shared Function Buscar_MetasMonitoreo(ByVal Id_Usuario As Integer, ByVal Id_Institucion As Integer, ByVal Año As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Boolean
        Return CapaDatos.MetasMonitoreoCD.Buscar_MetasMonitoreo(Id_Usuario, Id_Institucion, Año, Id_Plantilla, Id_Pais)
    End Function
    ''' <summary>
    ''' This is the only method that changes an argument: it queries the year before Año, so Año
    ''' 2024 reaches the data layer as 2023.
    ''' </summary>
    Public Shared Function Buscar_Evaluacion_Diciembre_MetasMonitoreo(ByVal Id_Institucion As Integer, ByVal Año As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Boolean
        Return CapaDatos.MetasMonitoreoCD.Buscar_Evaluacion_Diciembre_MetasMonitoreo(Id_Institucion, Año - 1, Id_Plantilla, Id_Pais)
    End Function
    ''' <summary>
    ''' Unlike the other methods, this one takes only the goal record id and no country id.
    ''' </summary>
    Public Shared Function Genera_Metas_Monitoreo(ByVal Id_MetasMonitoreo As Integer) As Boolean
        Return CapaDatos.MetasMonitoreoCD.Genera_Metas_Monitoreo(Id_MetasMonitoreo)
    End Function
    ''' <summary>
    ''' Same argument order as Buscar_MetasMonitoreo but handled by MetasIndicadorCD.
    ''' </summary>
    Public Shared Function Buscar_MetasIndicador(ByVal Id_Usuario As Integer, ByVal Id_Institucion As Integer, ByVal Año As Integer, ByVal Id_Plantilla As Integer, ByVal Id_Pais As Integer) As Boolean
        Return CapaDatos.MetasIndicadorCD.Buscar_MetasIndicador(Id_Usuario, Id_Institucion, Año, Id_Plantilla, Id_Pais)
    End Function
    Public Shared Function Funciones_Ocultas(ByVal Id_Funciones_Ocultas As Integer, ByVal Id_Pais As Integer) As Boolean
        Return CapaDatos.Funciones_OcultasCD.Funciones_Ocultas(Id_Funciones_Ocultas, Id_Pais)
    End Function
End Class
