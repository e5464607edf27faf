' Stand-in for AxMSFlexGridLib.AxMSFlexGrid, the wrapper of the MSFlexGrid ActiveX control
' (MSFLXGRD.OCX), which cannot be had here. A plain UserControl, not an AxHost (under Mono a form
' holding an AxHost cannot be shown), that keeps its cells in a read-only DataGridView and shows
' them, with only the members that AlertaTemprana calls. Row 0 and column 0 (FixedCols) are the
' fixed (header) cells. The design-time layout held in OcxState is not read: writing past the last
' column widens the grid.
Public Class AxMSFlexGrid
    Inherits UserControl
    Implements ISupportInitialize

    Private Const FixedRows As Integer = 1
    Private mFixedCols As Integer = 1
    Private Const TwipsPerPixel As Integer = 15
    Private Const DefaultColWidth As Integer = 64

    Private WithEvents Sheet As New DataGridView
    Private mRow As Integer = 1
    Private mCol As Integer = 1

    ' Raised when a cell is clicked, after Row and Col have moved to it (fixed cells leave them).
    Public Event ClickEvent As EventHandler

    Public Sub New()
        Sheet.Dock = DockStyle.Fill
        Sheet.ReadOnly = True
        Sheet.AllowUserToAddRows = False
        Sheet.AllowUserToDeleteRows = False
        Sheet.AllowUserToResizeRows = False
        Sheet.ColumnHeadersVisible = False
        Sheet.RowHeadersVisible = False
        Sheet.MultiSelect = False
        Sheet.SelectionMode = DataGridViewSelectionMode.CellSelect
        Sheet.RowTemplate.Height = 20
        Controls.Add(Sheet)
        Cols = 2
        Rows = 2
    End Sub

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property OcxState As AxHost.State

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub

    ' Setting Rows or Cols keeps the cells that remain.
    Public Property Rows As Integer
        Get
            Return Sheet.RowCount
        End Get
        Set(ByVal value As Integer)
            Sheet.RowCount = value
            For r As Integer = 0 To Math.Min(FixedRows, value) - 1
                Sheet.Rows(r).Frozen = True
                FixedStyle(Sheet.Rows(r).DefaultCellStyle)
            Next
            If mRow >= value Then mRow = Math.Max(value - 1, 0)
        End Set
    End Property

    Public Property Cols As Integer
        Get
            Return Sheet.ColumnCount
        End Get
        Set(ByVal value As Integer)
            Dim Before As Integer = Sheet.ColumnCount
            Sheet.ColumnCount = value
            For c As Integer = Before To value - 1
                Sheet.Columns(c).SortMode = DataGridViewColumnSortMode.NotSortable
                Sheet.Columns(c).MinimumWidth = 2
                Sheet.Columns(c).Width = DefaultColWidth
            Next
            For c As Integer = 0 To Math.Min(FixedCols, value) - 1
                Sheet.Columns(c).Frozen = True
                FixedStyle(Sheet.Columns(c).DefaultCellStyle)
            Next
            If mCol >= value Then mCol = Math.Max(value - 1, 0)
        End Set
    End Property

    ' The header columns at the left, 1 unless the form sets another number; clicks on them leave
    ' Row and Col where they are.
    Public Property FixedCols As Integer
        Get
            Return mFixedCols
        End Get
        Set(ByVal value As Integer)
            mFixedCols = value
            For c As Integer = 0 To Cols - 1
                Sheet.Columns(c).Frozen = c < value
                Sheet.Columns(c).DefaultCellStyle = New DataGridViewCellStyle
                If c < value Then FixedStyle(Sheet.Columns(c).DefaultCellStyle)
            Next
        End Set
    End Property

    Private Shared Sub FixedStyle(ByVal Style As DataGridViewCellStyle)
        Style.BackColor = SystemColors.Control
        Style.ForeColor = SystemColors.ControlText
        Style.SelectionBackColor = SystemColors.Control
        Style.SelectionForeColor = SystemColors.ControlText
    End Sub

    ' The current cell, which Text and CellBackColor act on.
    Public Property Row As Integer
        Get
            Return mRow
        End Get
        Set(ByVal value As Integer)
            If value < 0 OrElse value >= Rows Then Throw New ArgumentOutOfRangeException("Row")
            mRow = value
        End Set
    End Property

    Public Property Col As Integer
        Get
            Return mCol
        End Get
        Set(ByVal value As Integer)
            If value < 0 OrElse value >= Cols Then Throw New ArgumentOutOfRangeException("Col")
            mCol = value
        End Set
    End Property

    Public Function get_TextMatrix(ByVal row As Integer, ByVal col As Integer) As String
        Return CStr(If(Sheet(col, row).Value, ""))
    End Function

    Public Sub set_TextMatrix(ByVal row As Integer, ByVal col As Integer, ByVal value As String)
        If col >= Cols Then Cols = col + 1
        Sheet(col, row).Value = If(value, "")
    End Sub

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Overrides Property Text As String
        Get
            If Sheet Is Nothing OrElse mRow >= Rows OrElse mCol >= Cols Then Return ""
            Return get_TextMatrix(mRow, mCol)
        End Get
        Set(ByVal value As String)
            set_TextMatrix(mRow, mCol, value)
        End Set
    End Property

    ' Width in twips; 0 hides the column, whose cells stay readable.
    Public Sub set_ColWidth(ByVal index As Integer, ByVal value As Integer)
        If index >= Cols Then Cols = index + 1
        Sheet.Columns(index).Visible = value > 0
        If value > 0 Then Sheet.Columns(index).Width = Math.Max(2, value \ TwipsPerPixel)
    End Sub

    ' 0-8: left, centre, right (in steps of 3) by top, middle, bottom; 9 (general) and others: as the grid decides.
    Public Sub set_ColAlignment(ByVal index As Integer, ByVal value As Short)
        Dim Alignments() As DataGridViewContentAlignment = {
            DataGridViewContentAlignment.TopLeft, DataGridViewContentAlignment.MiddleLeft, DataGridViewContentAlignment.BottomLeft,
            DataGridViewContentAlignment.TopCenter, DataGridViewContentAlignment.MiddleCenter, DataGridViewContentAlignment.BottomCenter,
            DataGridViewContentAlignment.TopRight, DataGridViewContentAlignment.MiddleRight, DataGridViewContentAlignment.BottomRight}
        If index >= Cols Then Cols = index + 1
        Sheet.Columns(index).DefaultCellStyle.Alignment = If(value >= 0 AndAlso value <= 8, Alignments(value), DataGridViewContentAlignment.NotSet)
    End Sub

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public WriteOnly Property CellBackColor As Color
        Set(ByVal value As Color)
            Sheet(mCol, mRow).Style.BackColor = value
        End Set
    End Property

    ' Empties every cell's text and formatting; rows, columns and widths stay.
    Public Sub Clear()
        For Each r As DataGridViewRow In Sheet.Rows
            For Each c As DataGridViewCell In r.Cells
                c.Value = Nothing
                c.Style = Nothing
            Next
        Next
    End Sub

    Private Sub Sheet_CellMouseDown(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles Sheet.CellMouseDown
        If e.RowIndex >= FixedRows AndAlso e.ColumnIndex >= FixedCols Then
            mRow = e.RowIndex
            mCol = e.ColumnIndex
        End If
    End Sub

    Private Sub Sheet_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles Sheet.CellClick
        RaiseEvent ClickEvent(Me, EventArgs.Empty)
    End Sub

    ' The arrow keys move the current cell as a click does.
    Private Sub Sheet_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Sheet.KeyUp
        Dim Current As DataGridViewCell = Sheet.CurrentCell
        If Current IsNot Nothing AndAlso Current.RowIndex >= FixedRows AndAlso Current.ColumnIndex >= FixedCols Then
            mRow = Current.RowIndex
            mCol = Current.ColumnIndex
        End If
    End Sub

End Class
