' Stand-in for CrystalDecisions.Windows.Forms.CrystalReportViewer, the report viewer control of
' Crystal Reports: a read-only text box that shows the report's name and the parameter values
' the program handed it, so that a report's result can be read on screen.
Namespace CrystalDecisions.Windows.Forms

    Public Class CrystalReportViewer
        Inherits System.Windows.Forms.TextBox

        Private mReportSource As Object

        Public Sub New()
            Multiline = True
            [ReadOnly] = True
            ScrollBars = System.Windows.Forms.ScrollBars.Both
            WordWrap = False
        End Sub

        ''' <summary>The report to show (a ReportDocument).</summary>
        Public Property ReportSource As Object
            Get
                Return mReportSource
            End Get
            Set(ByVal Value As Object)
                mReportSource = Value
                Text = If(Value Is Nothing, "", Value.ToString())
            End Set
        End Property
    End Class

End Namespace
