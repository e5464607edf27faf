' Stand-in for CrystalDecisions.Windows.Forms.CrystalReportViewer, the report viewer control of
' Crystal Reports: a read-only text box that shows the report's name and the parameter values
' the program handed it, so that a report's result can be read on screen.
Namespace CrystalDecisions.Windows.Forms

    Public Class CrystalReportViewer
        Inherits System.Windows.Forms.TextBox

        Public Sub New()
            Multiline = True
            [ReadOnly] = True
            ScrollBars = System.Windows.Forms.ScrollBars.Both
            WordWrap = False
        End Sub

        ''' <summary>The report to show (a ReportDocument).</summary>
        Public WriteOnly Property ReportSource As Object
            Set(ByVal Value As Object)
                Text = If(Value Is Nothing, "", Value.ToString())
            End Set
        End Property
    End Class

End Namespace
