' Stand-in for CrystalDecisions.CrystalReports.Engine.ReportDocument, the report of the Crystal
' Reports renderer: it loads a report file by path and keeps the parameter values the program
' hands it, for the viewer to show; it renders nothing.
Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Private mFileName As String = ""
        Private ReadOnly mParameterFields As New [Shared].ParameterFields()

        ''' <summary>Loads the report file; the file must exist.</summary>
        Public Sub Load(ByVal FileName As String)
            If Not File.Exists(FileName) Then Throw New FileNotFoundException("Report file not found", FileName)
            mFileName = FileName
        End Sub

        ''' <summary>The report's parameters by position, from 0.</summary>
        Public ReadOnly Property ParameterFields As [Shared].ParameterFields
            Get
                Return mParameterFields
            End Get
        End Property

        ''' <summary>The report's name (its file name without folder or extension) and each parameter's values.</summary>
        Public Overrides Function ToString() As String
            Dim Name As String = mFileName.Substring(mFileName.LastIndexOfAny({"\"c, "/"c}) + 1)
            Dim Lines As New List(Of String) From {Path.GetFileNameWithoutExtension(Name)}
            For I As Integer = 0 To mParameterFields.Count - 1
                Lines.Add("  " & I & ": " & String.Join(", ", mParameterFields(I).CurrentValues.Values))
            Next
            Return String.Join(Environment.NewLine, Lines)
        End Function
    End Class

End Namespace
