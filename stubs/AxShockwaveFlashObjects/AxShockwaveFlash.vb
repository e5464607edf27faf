' Stand-in for AxShockwaveFlashObjects.AxShockwaveFlash, the wrapper of the Shockwave Flash
' ActiveX player: a plain control (not an AxHost, which Mono can't show) that takes the movie's
' path and shows its file name in place of playing it.

Public Class AxShockwaveFlash
    Inherits Control
    Implements ISupportInitialize

    Private mMovie As String = ""

    Public Property OcxState As AxHost.State

    ''' <summary>The path of the .swf file to play.</summary>
    Public WriteOnly Property Movie As String
        Set(ByVal Value As String)
            mMovie = Value
            Invalidate()
        End Set
    End Property

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim Centered As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
        Using Brush As New SolidBrush(ForeColor)
            e.Graphics.DrawString(mMovie.Substring(mMovie.LastIndexOfAny({"\"c, "/"c}) + 1), Font, Brush, ClientRectangle, Centered)
        End Using
    End Sub

End Class
