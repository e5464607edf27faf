' Holds one row of ranking-report data as plain mutable properties: a number, an institution
' number, five Double values (Ind1 to Ind5), five String ids (Id_Ind1 to Id_Ind5), five String Ord
' values, a String date, and user, template and country ids. Each property reads and writes only
' its own private field, with no validation or side effect, so any order of calls works and the
' last value set is the value read back. Unset numbers read 0 and unset strings read Nothing.
Imports System.Data.SqlTypes
Public Class Informe_RankingOBD
    Private OId_Num As Integer
    Property Id_Num() As Integer
        Get
            ' Assigning to the property's own name inside Get sets the value that Get returns;
            ' every getter in these classes uses this pattern.
            Id_Num = OId_Num
        End Get
        Set(ByVal Value As Integer)
            OId_Num = Value
        End Set
    End Property

    Private OInstitucion As Integer
    Property Institucion() As Integer
        Get
            Institucion = OInstitucion

        End Get
        Set(ByVal Value As Integer)
            OInstitucion = Value
        End Set
    End Property

    ''' <summary>
    ''' Ind1 to Ind5 are five independent Double slots; nothing here ties Ind1 to Id_Ind1 or Ord1,
    ''' so any alignment by number rests entirely on the code that fills them. As binary doubles,
    ''' values such as 0.1 are not stored exactly.
    ''' </summary>
    Private OInd1 As Double
    Property Ind1() As Double
        Get
            Ind1 = OInd1
        End Get
        Set(ByVal Value As Double)
            OInd1 = Value
        End Set
    End Property

    Private OInd2 As Double
    Property Ind2() As Double
        Get
            Ind2 = OInd2
        End Get
        Set(ByVal Value As Double)
            OInd2 = Value
        End Set
    End Property

    Private OInd3 As Double
    Property Ind3() As Double
        Get
            Ind3 = OInd3
        End Get
        Set(ByVal Value As Double)
            OInd3 = Value
        End Set
    End Property

    Private OInd4 As Double
    Property Ind4() As Double
        Get
            Ind4 = OInd4
        End Get
        Set(ByVal Value As Double)
            OInd4 = Value
        End Set
    End Property

    Private OInd5 As Double
    Property Ind5() As Double
        Get
            Ind5 = OInd5
        End Get
        Set(ByVal Value As Double)
            OInd5 = Value
        End Set
    End Property

    ''' <summary>
    ''' Id_Ind values are Strings, so Nothing and an empty string are both possible, distinct from
    ''' each other, and neither is rejected.
    ''' </summary>
    Private OId_Ind1 As String
    Property Id_Ind1() As String
        Get
            Id_Ind1 = OId_Ind1
        End Get
        Set(ByVal Value As String)
            OId_Ind1 = Value
        End Set
    End Property

    Private OId_Ind2 As String
    Property Id_Ind2() As String
        Get
            Id_Ind2 = OId_Ind2
        End Get
        Set(ByVal Value As String)
            OId_Ind2 = Value
        End Set
    End Property

    Private OId_Ind3 As String
    Property Id_Ind3() As String
        Get
            Id_Ind3 = OId_Ind3
        End Get
        Set(ByVal Value As String)
            OId_Ind3 = Value
        End Set
    End Property

    Private OId_Ind4 As String
    Property Id_Ind4() As String
        Get
            Id_Ind4 = OId_Ind4
        End Get
        Set(ByVal Value As String)
            OId_Ind4 = Value
        End Set
    End Property

    Private OId_Ind5 As String
    Property Id_Ind5() As String
        Get
            Id_Ind5 = OId_Ind5
        End Get
        Set(ByVal Value As String)
            OId_Ind5 = Value
        End Set
    End Property

    ''' <summary>
    ''' Ord values are held as text; compared as strings, "10" sorts before "9", so numeric ordering
    ''' needs conversion first.
    ''' </summary>
    Private OOrd1 As String
    Property Ord1() As String
        Get
            Ord1 = OOrd1
        End Get
        Set(ByVal Value As String)
            OOrd1 = Value
        End Set
    End Property

    Private OOrd2 As String
    Property Ord2() As String
        Get
            Ord2 = OOrd2
        End Get
        Set(ByVal Value As String)
            OOrd2 = Value
        End Set
    End Property

    Private OOrd3 As String
    Property Ord3() As String
        Get
            Ord3 = OOrd3
        End Get
        Set(ByVal Value As String)
            OOrd3 = Value
        End Set
    End Property

    Private OOrd4 As String
    Property Ord4() As String
        Get
            Ord4 = OOrd4
        End Get
        Set(ByVal Value As String)
            OOrd4 = Value
        End Set
    End Property

    Private OOrd5 As String
    Property Ord5() As String
        Get
            Ord5 = OOrd5
        End Get
        Set(ByVal Value As String)
            OOrd5 = Value
        End Set
    End Property

    ''' <summary>
    ''' The date is a String with no parsing or format check; whatever text is set is returned
    ''' unchanged.
    ''' </summary>
    Private OFecha_Contable As String
    Property Fecha_Contable() As String
        Get
            Fecha_Contable = OFecha_Contable
        End Get
        Set(ByVal Value As String)
            OFecha_Contable = Value
        End Set
    End Property

    Private OId_Usuario As Integer
    Property Id_Usuario() As Integer
        Get
            Id_Usuario = OId_Usuario
        End Get
        Set(ByVal Value As Integer)
            OId_Usuario = Value
        End Set
    End Property

    ''' <summary>
    ''' Integer here, while PlantillaOBD stores Id_Plantilla as Long; a Long above 2147483647, such
    ''' as 3000000000, does not fit, and converting it to Integer throws OverflowException.
    ''' </summary>
    Private OId_Plantilla As Integer
    Property Id_Plantilla() As Integer
        Get
            Id_Plantilla = OId_Plantilla
        End Get
        Set(ByVal Value As Integer)
            OId_Plantilla = Value
        End Set
    End Property

    Private OId_Pais As Integer
    Property Id_Pais() As Integer
        Get
            Id_Pais = OId_Pais
        End Get
        Set(ByVal Value As Integer)
            OId_Pais = Value
        End Set
    End Property
     

End Class
