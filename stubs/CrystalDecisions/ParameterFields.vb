' Stand-in for the parameter classes of CrystalDecisions.Shared (ParameterFields, ParameterField,
' ParameterValues) of the Crystal Reports renderer: each report parameter keeps the values the
' program adds to it.
Namespace CrystalDecisions.Shared

    ''' <summary>A report's parameters by position, from 0; asking for one makes it and those before it.</summary>
    Public Class ParameterFields
        Private ReadOnly Fields As New List(Of ParameterField)

        Default Public ReadOnly Property Item(ByVal Index As Integer) As ParameterField
            Get
                While Fields.Count <= Index
                    Fields.Add(New ParameterField())
                End While
                Return Fields(Index)
            End Get
        End Property

        Friend ReadOnly Property Count As Integer
            Get
                Return Fields.Count
            End Get
        End Property
    End Class

    Public Class ParameterField
        Public ReadOnly Property CurrentValues As New ParameterValues()
    End Class

    Public Class ParameterValues
        Friend ReadOnly Values As New List(Of Object)

        Public Sub AddValue(ByVal Value As Object)
            Values.Add(Value)
        End Sub
    End Class

End Namespace
