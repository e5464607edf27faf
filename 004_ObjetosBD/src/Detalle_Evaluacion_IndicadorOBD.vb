Imports Microsoft.VisualBasic
Imports System.Data.SqlClient

''' <summary>
''' Result of one indicator in one evaluation. It carries four parallel slots: Valor, EstadoSemaforo
''' and TextoSemaforo, then the same trio with suffixes 2, 3 and 4. Slot n of each trio belongs
''' together, but nothing here keeps them aligned.
''' </summary>
Public Class Detalle_Evaluacion_IndicadorOBD

    Private OId_Evaluacion As Long
    Private OId_Indicador As String
    Private OValor As Double
    ''' <summary>
    ''' Respuesta and the status fields are Long with no range check, so any Long is accepted. The
    ''' record does not map status numbers to texts.
    ''' </summary>
    Private ORespuesta As Long
    Private OEstadoSemaforo As Long
    Private OResultadoIndicador As String
    ''' <summary>
    ''' Rojos, Amarillos and Verdes are separate counts. Nothing requires them to add up to any
    ''' total or to be non-negative.
    ''' </summary>
    Private ORojos As Long
    Private OAmarillos As Long
    Private OVerdes As Long
    Private ONota As String
    ''' <summary>
    ''' TextoSemaforo is stored apart from EstadoSemaforo, so changing the number leaves the text as
    ''' it was.
    ''' </summary>
    Private OTextoSemaforo As String

    ''' <summary>
    ''' Descripcion and the suffixed slots are extras. An instance filled only with the first trio
    ''' reads 0.0, 0 and Nothing in the rest.
    ''' </summary>
    Private ODescripcion As String
    Private OValor2 As Double
    Private OValor3 As Double
    Private OValor4 As Double
    ''' <summary>
    ''' Unset status slots read 0, so a consumer cannot tell an unset status from a status stored as
    ''' 0.
    ''' </summary>
    Private OEstadoSemaforo2 As Long
    Private OEstadoSemaforo3 As Long
    Private OEstadoSemaforo4 As Long
    Private OTextoSemaforo2 As String
    Private OTextoSemaforo3 As String
    Private OTextoSemaforo4 As String

    Public Property Id_Evaluacion() As Long
        Get
            Return OId_Evaluacion
        End Get
        Set(ByVal value As Long)
            OId_Evaluacion = value
        End Set
    End Property

    Public Property Id_Indicador() As String
        Get
            Return OId_Indicador
        End Get
        Set(ByVal value As String)
            OId_Indicador = value
        End Set
    End Property

    Public Property Valor() As Double
        Get
            Return OValor
        End Get
        Set(ByVal value As Double)
            OValor = value
        End Set
    End Property

    Public Property Respuesta() As Long
        Get
            Return ORespuesta
        End Get
        Set(ByVal value As Long)
            ORespuesta = value
        End Set
    End Property

    Public Property EstadoSemaforo() As Long
        Get
            Return OEstadoSemaforo
        End Get
        Set(ByVal value As Long)
            OEstadoSemaforo = value
        End Set
    End Property

    Public Property ResultadoIndicador() As String
        Get
            Return OResultadoIndicador
        End Get
        Set(ByVal value As String)
            OResultadoIndicador = value
        End Set
    End Property

    Public Property Rojos() As Long
        Get
            Return ORojos
        End Get
        Set(ByVal value As Long)
            ORojos = value
        End Set
    End Property

    Public Property Amarillos() As Long
        Get
            Return OAmarillos
        End Get
        Set(ByVal value As Long)
            OAmarillos = value
        End Set
    End Property

    Public Property Verdes() As Long
        Get
            Return OVerdes
        End Get
        Set(ByVal value As Long)
            OVerdes = value
        End Set
    End Property

    Public Property Nota() As String
        Get
            Return ONota
        End Get
        Set(ByVal value As String)
            ONota = value
        End Set
    End Property

    Public Property TextoSemaforo() As String
        Get
            Return OTextoSemaforo
        End Get
        Set(ByVal value As String)
            OTextoSemaforo = value
        End Set
    End Property

    Public Property Descripcion() As String
        Get
            Return ODescripcion
        End Get
        Set(ByVal value As String)
            ODescripcion = value
        End Set
    End Property


    Public Property Valor2() As Double
        Get
            Return OValor2
        End Get
        Set(ByVal value As Double)
            OValor2 = value
        End Set
    End Property

    Public Property Valor3() As Double
        Get
            Return OValor3
        End Get
        Set(ByVal value As Double)
            OValor3 = value
        End Set
    End Property

    Public Property Valor4() As Double
        Get
            Return OValor4
        End Get
        Set(ByVal value As Double)
            OValor4 = value
        End Set
    End Property


    Public Property EstadoSemaforo2() As Long
        Get
            Return OEstadoSemaforo2
        End Get
        Set(ByVal value As Long)
            OEstadoSemaforo2 = value
        End Set
    End Property

    Public Property EstadoSemaforo3() As Long
        Get
            Return OEstadoSemaforo3
        End Get
        Set(ByVal value As Long)
            OEstadoSemaforo3 = value
        End Set
    End Property

    Public Property EstadoSemaforo4() As Long
        Get
            Return OEstadoSemaforo4
        End Get
        Set(ByVal value As Long)
            OEstadoSemaforo4 = value
        End Set
    End Property

    Public Property TextoSemaforo2() As String
        Get
            Return OTextoSemaforo2
        End Get
        Set(ByVal value As String)
            OTextoSemaforo2 = value
        End Set
    End Property
    Public Property TextoSemaforo3() As String
        Get
            Return OTextoSemaforo3
        End Get
        Set(ByVal value As String)
            OTextoSemaforo3 = value
        End Set
    End Property
    Public Property TextoSemaforo4() As String
        Get
            Return OTextoSemaforo4
        End Get
        Set(ByVal value As String)
            OTextoSemaforo4 = value
        End Set
    End Property

End Class
