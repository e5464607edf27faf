' Stand-in for AxMSChart20Lib.AxMSChart, the wrapper of the MSChart ActiveX control: a plain
' control (not an AxHost, which Mono can't show) that keeps the rows, columns, labels, data,
' title and series settings it is given and draws them flat as bars, lines or areas.

''' <summary>A chart of RowCount rows (the categories) by columns (the series, from 1).</summary>
Public Class AxMSChart
    Inherits Control
    Implements ISupportInitialize

    Private Shared ReadOnly Palette As Color() = {Color.SteelBlue, Color.IndianRed, Color.SeaGreen, Color.Goldenrod, Color.MediumPurple}

    Private mChartType As Integer
    Private mRowCount As Short
    Private ReadOnly Cells As New Dictionary(Of Point, String)
    Private ReadOnly RowLabels As New Dictionary(Of Short, String)
    Private ReadOnly mTitle As Title
    Private ReadOnly mPlot As Plot

    Public Event DblClick As EventHandler

    Public Sub New()
        mTitle = New Title(Me)
        mPlot = New Plot(Me)
        BackColor = Color.White
        SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer, True)
    End Sub

    Public Property OcxState As AxHost.State

    Public Property DataSource As Object

    ''' <summary>The chart type as the program numbers it: 0/1 bars, 2/3 lines, 4/5 areas, 3D then 2D.</summary>
    Public WriteOnly Property chartType As Integer
        Set(ByVal Value As Integer)
            mChartType = Value
            Invalidate()
        End Set
    End Property

    Public ReadOnly Property Chart3d As Boolean
        Get
            Return mChartType >= 0 AndAlso mChartType <= 5 AndAlso mChartType Mod 2 = 0
        End Get
    End Property

    Public WriteOnly Property RowCount As Short
        Set(ByVal Value As Short)
            mRowCount = Value
            For Each Key As Point In Cells.Keys.Where(Function(P) P.Y > Value).ToList()
                Cells.Remove(Key)
            Next
            Invalidate()
        End Set
    End Property

    ''' <summary>The current row, from 1, that RowLabel and Data refer to.</summary>
    Public Property Row As Short = 1

    ''' <summary>The current column (series), from 1, that Data refers to.</summary>
    Public Property Column As Short = 1

    Public WriteOnly Property RowLabel As String
        Set(ByVal Value As String)
            RowLabels(Row) = Value
            Invalidate()
        End Set
    End Property

    ''' <summary>The value of the current cell as text; an empty text is no point.</summary>
    Public WriteOnly Property Data As String
        Set(ByVal Value As String)
            Cells(New Point(Column, Row)) = Value
            Invalidate()
        End Set
    End Property

    Public ReadOnly Property Title As Title
        Get
            Return mTitle
        End Get
    End Property

    Public ReadOnly Property Plot As Plot
        Get
            Return mPlot
        End Get
    End Property

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub

    Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
        MyBase.OnDoubleClick(e)
        RaiseEvent DblClick(Me, e)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim G As Graphics = e.Graphics
        Dim Centered As New StringFormat With {.Alignment = StringAlignment.Center}
        G.DrawString(mTitle.Text, Font, Brushes.Black, New RectangleF(0, 2, Width, Font.Height), Centered)
        Dim Area As New Rectangle(8, Font.Height + 8, Width - 16, Height - 2 * Font.Height - 16)
        If mRowCount < 1 OrElse Area.Width < 10 OrElse Area.Height < 10 Then Return

        ' The values of each series that is not excluded, by row; NaN where there is no point.
        Dim Series As New List(Of Double())
        For C As Integer = 1 To If(Cells.Count = 0, 0, Cells.Keys.Max(Function(P) P.X))
            If mPlot.SeriesCollection.Item(C).Position.Excluded Then Continue For
            Dim Values(mRowCount - 1) As Double
            For R As Integer = 1 To mRowCount
                Dim Text As String = Nothing
                If Not Cells.TryGetValue(New Point(C, R), Text) OrElse Not Double.TryParse(Text, Globalization.NumberStyles.Any, Globalization.CultureInfo.CurrentCulture, Values(R - 1)) Then Values(R - 1) = Double.NaN
            Next
            Series.Add(Values)
        Next
        Dim Known As Double() = Series.SelectMany(Function(S) S).Where(Function(V) Not Double.IsNaN(V) AndAlso Not Double.IsInfinity(V)).Concat({0.0}).ToArray()
        Dim Lo As Double = Known.Min(), Hi As Double = Known.Max()
        If Hi = Lo Then Hi = Lo + 1
        Dim Y As Func(Of Double, Single) = Function(V) CSng(Area.Bottom - (V - Lo) / (Hi - Lo) * Area.Height)
        Dim Slot As Single = CSng(Area.Width / mRowCount)

        G.DrawLine(Pens.Gray, Area.Left, Y(0), Area.Right, Y(0))
        G.DrawLine(Pens.Gray, Area.Left, Area.Top, Area.Left, Area.Bottom)
        For R As Short = 1 To mRowCount
            Dim Label As String = Nothing
            If RowLabels.TryGetValue(R, Label) Then G.DrawString(Label, Font, Brushes.Black, New RectangleF(Area.Left + (R - 1) * Slot, Area.Bottom + 2, Slot, Font.Height), Centered)
        Next
        For S As Integer = 0 To Series.Count - 1
            Dim Brush As New SolidBrush(Palette(S Mod Palette.Length))
            Dim Points As New List(Of PointF)
            For R As Integer = 0 To mRowCount - 1
                Dim V As Double = Series(S)(R)
                If Double.IsNaN(V) OrElse Double.IsInfinity(V) Then Continue For
                If mChartType \ 2 = 0 Then
                    Dim BarWidth As Single = Slot / (Series.Count + 1)
                    Dim X As Single = Area.Left + R * Slot + BarWidth * (S + 0.5F)
                    G.FillRectangle(Brush, X, Math.Min(Y(V), Y(0)), BarWidth, Math.Abs(Y(V) - Y(0)))
                Else
                    Points.Add(New PointF(Area.Left + (R + 0.5F) * Slot, Y(V)))
                End If
            Next
            If mChartType \ 2 = 2 AndAlso Points.Count > 1 Then
                G.FillPolygon(Brush, Points.Concat({New PointF(Points.Last().X, Y(0)), New PointF(Points.First().X, Y(0))}).ToArray())
            ElseIf Points.Count > 1 Then
                Using Line As New Pen(Brush.Color, 2)
                    G.DrawLines(Line, Points.ToArray())
                End Using
            End If
            Brush.Dispose()
        Next
    End Sub

End Class

Public Class Title
    Private ReadOnly Owner As Control
    Private mText As String = ""

    Friend Sub New(ByVal Owner As Control)
        Me.Owner = Owner
    End Sub

    Public Property Text As String
        Get
            Return mText
        End Get
        Set(ByVal Value As String)
            mText = Value
            Owner.Invalidate()
        End Set
    End Property
End Class

Public Class Plot
    Private ReadOnly mSeriesCollection As SeriesCollection
    Private ReadOnly mView3d As New View3d()

    Friend Sub New(ByVal Owner As Control)
        mSeriesCollection = New SeriesCollection(Owner)
    End Sub

    Public ReadOnly Property SeriesCollection As SeriesCollection
        Get
            Return mSeriesCollection
        End Get
    End Property

    Public ReadOnly Property View3d As View3d
        Get
            Return mView3d
        End Get
    End Property
End Class

''' <summary>The chart's series by number, from 1; column n of the data is series n.</summary>
Public Class SeriesCollection
    Private ReadOnly Owner As Control
    Private ReadOnly Items As New Dictionary(Of Integer, Series)

    Friend Sub New(ByVal Owner As Control)
        Me.Owner = Owner
    End Sub

    Public Function Item(ByVal Index As Integer) As Series
        If Not Items.ContainsKey(Index) Then Items(Index) = New Series(Owner)
        Return Items(Index)
    End Function
End Class

Public Class Series
    Private ReadOnly mPosition As SeriesPosition

    Friend Sub New(ByVal Owner As Control)
        mPosition = New SeriesPosition(Owner)
    End Sub

    ''' <summary>Kept; the stand-in draws each series by the chart type alone.</summary>
    Public Property ShowLine As Boolean

    Public ReadOnly Property Position As SeriesPosition
        Get
            Return mPosition
        End Get
    End Property
End Class

Public Class SeriesPosition
    Private ReadOnly Owner As Control
    Private mExcluded As Boolean

    Friend Sub New(ByVal Owner As Control)
        Me.Owner = Owner
    End Sub

    ''' <summary>An excluded series is not drawn.</summary>
    Public Property Excluded As Boolean
        Get
            Return mExcluded
        End Get
        Set(ByVal Value As Boolean)
            mExcluded = Value
            Owner.Invalidate()
        End Set
    End Property
End Class

Public Class View3d
    ''' <summary>The viewing angle of a 3D chart; the stand-in draws every type flat.</summary>
    Public Sub [Set](ByVal Rotation As Single, ByVal Elevation As Single)
    End Sub
End Class
