Imports Microsoft.VisualBasic
Imports System.Data.SqlClient

''' <summary>
''' Monthly targets keyed by Id_MetasMonitoreo and Id_Cuenta, with the same layout as
''' Detalle_MetasIndicadorOBD. The two classes share no base type, so a change to one is not carried
''' to the other.
''' </summary>
Public Class Detalle_MetasMonitoreoOBD

    Private OId_MetasMonitoreo As Integer
    ''' <summary>
    ''' Id_Cuenta is stored as a String and is not checked against any account.
    ''' </summary>
    Private OId_Cuenta As String
    ''' <summary>
    ''' Months are twelve separate properties, Enero through Diciembre. Reading by month number
    ''' needs an explicit mapping, and an unset month reads 0.0.
    ''' </summary>
    Private OEnero As Double
    Private OFebrero As Double
    Private OMarzo As Double
    Private OAbril As Double
    Private OMayo As Double
    Private OJunio As Double
    Private OJulio As Double
    Private OAgosto As Double
    Private OSeptiembre As Double
    Private OOctubre As Double
    Private ONoviembre As Double
    Private ODiciembre As Double
    ''' <summary>
    ''' Valor does not follow the months: setting all twelve to 5 still leaves Valor at 0.0, not 60,
    ''' until it is assigned.
    ''' </summary>
    Private OValor As Double

    Public Property Id_MetasMonitoreo() As Integer
        Get
            Return OId_MetasMonitoreo
        End Get
        Set(ByVal value As Integer)
            OId_MetasMonitoreo = value
        End Set
    End Property

    Public Property Id_Cuenta() As String
        Get
            Return OId_Cuenta
        End Get
        Set(ByVal value As String)
            OId_Cuenta = value
        End Set
    End Property

    Public Property Enero() As Double
        Get
            Return OEnero
        End Get
        Set(ByVal value As Double)
            OEnero = value
        End Set
    End Property

    Public Property Febrero() As Double
        Get
            Return OFebrero
        End Get
        Set(ByVal value As Double)
            OFebrero = value
        End Set
    End Property

    Public Property Marzo() As Double
        Get
            Return OMarzo
        End Get
        Set(ByVal value As Double)
            OMarzo = value
        End Set
    End Property

    Public Property Abril() As Double
        Get
            Return OAbril
        End Get
        Set(ByVal value As Double)
            OAbril = value
        End Set
    End Property

    Public Property Mayo() As Double
        Get
            Return OMayo
        End Get
        Set(ByVal value As Double)
            OMayo = value
        End Set
    End Property

    Public Property Junio() As Double
        Get
            Return OJunio
        End Get
        Set(ByVal value As Double)
            OJunio = value
        End Set
    End Property

    Public Property Julio() As Double
        Get
            Return OJulio
        End Get
        Set(ByVal value As Double)
            OJulio = value
        End Set
    End Property

    Public Property Agosto() As Double
        Get
            Return OAgosto
        End Get
        Set(ByVal value As Double)
            OAgosto = value
        End Set
    End Property

    Public Property Septiembre() As Double
        Get
            Return OSeptiembre
        End Get
        Set(ByVal value As Double)
            OSeptiembre = value
        End Set
    End Property

    Public Property Octubre() As Double
        Get
            Return OOctubre
        End Get
        Set(ByVal value As Double)
            OOctubre = value
        End Set
    End Property

    Public Property Noviembre() As Double
        Get
            Return ONoviembre
        End Get
        Set(ByVal value As Double)
            ONoviembre = value
        End Set
    End Property

    Public Property Diciembre() As Double
        Get
            Return ODiciembre
        End Get
        Set(ByVal value As Double)
            ODiciembre = value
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

End Class
