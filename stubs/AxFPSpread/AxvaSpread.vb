' Stand-in for AxFPSpread.AxvaSpread, the wrapper of the FarPoint Spread ActiveX control, which
' cannot be had here. A plain UserControl, not an AxHost (under Mono a form holding an AxHost
' cannot be shown), that keeps its cells in a DataGridView and shows them, with only the members
' that AlertaTemprana calls. Cells are addressed as Spread does: columns 1..MaxCols, rows
' 1..MaxRows, row 0 the column headers, column 0 the row headers, -1 all rows or columns. Row
' and Col (with Row2 and Col2 in block mode) say which cells Text and the cell settings act on.
' The design-time layout held in OcxState is not read: writing a cell past MaxRows or MaxCols
' grows the sheet.
Public Class AxvaSpread
    Inherits UserControl
    Implements ISupportInitialize

    Private WithEvents Sheet As New DataGridView
    Private WithEvents Editor As Control
    Private mMaxRows As Integer
    Private mMaxCols As Integer
    Private mTopRow As Integer = 1
    Private LastCell As DataGridViewCell

    Public Event ClickEvent(ByVal sender As Object, ByVal e As _DSpreadEvents_ClickEvent)
    Public Event DblClick(ByVal sender As Object, ByVal e As _DSpreadEvents_DblClickEvent)
    Public Event KeyPressEvent(ByVal sender As Object, ByVal e As _DSpreadEvents_KeyPressEvent)
    Public Event Advance(ByVal sender As Object, ByVal e As _DSpreadEvents_AdvanceEvent)
    Public Event LeaveCell(ByVal sender As Object, ByVal e As _DSpreadEvents_LeaveCellEvent)

    Public Sub New()
        Sheet.Dock = DockStyle.Fill
        Sheet.AllowUserToAddRows = False
        Sheet.AllowUserToDeleteRows = False
        Sheet.AllowUserToResizeRows = False
        Sheet.MultiSelect = False
        Sheet.SelectionMode = DataGridViewSelectionMode.CellSelect
        Sheet.RowTemplate.Height = 20
        Controls.Add(Sheet)
    End Sub

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property OcxState As AxHost.State

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub

    ' Setting MaxRows or MaxCols keeps the cells that remain.
    Public Property MaxRows As Integer
        Get
            Return mMaxRows
        End Get
        Set(ByVal value As Integer)
            mMaxRows = Math.Max(value, 0)
            Fit()
        End Set
    End Property

    Public Property MaxCols As Integer
        Get
            Return mMaxCols
        End Get
        Set(ByVal value As Integer)
            mMaxCols = Math.Max(value, 0)
            Fit()
        End Set
    End Property

    ' A DataGridView holds no rows without columns, so rows wait until there is a column.
    Private Sub Fit()
        Dim Before As Integer = Sheet.ColumnCount
        If Before <> mMaxCols Then
            Sheet.ColumnCount = mMaxCols
            For c As Integer = Before To mMaxCols - 1
                Sheet.Columns(c).SortMode = DataGridViewColumnSortMode.NotSortable
                Sheet.Columns(c).HeaderText = ColumnLetters(c + 1)
            Next
        End If
        Before = Sheet.RowCount
        Dim Wanted As Integer = If(mMaxCols > 0, mMaxRows, 0)
        If Before <> Wanted Then
            Sheet.RowCount = Wanted
            For r As Integer = Before To Wanted - 1
                Sheet.Rows(r).HeaderCell.Value = CStr(r + 1)
            Next
        End If
    End Sub

    Private Shared Function ColumnLetters(ByVal Number As Integer) As String
        Dim Letters As String = ""
        Do While Number > 0
            Letters = ChrW(AscW("A"c) + (Number - 1) Mod 26) & Letters
            Number = (Number - 1) \ 26
        Loop
        Return Letters
    End Function

    ' Rows that hold text, counted up to the last one that does.
    <Browsable(False)>
    Public ReadOnly Property DataRowCnt As Integer
        Get
            For r As Integer = mMaxRows To 1 Step -1
                For c As Integer = 1 To mMaxCols
                    If CellText(c, r) <> "" Then Return r
                Next
            Next
            Return 0
        End Get
    End Property

    Public Property Row As Integer
    Public Property Col As Integer
    Public Property Row2 As Integer
    Public Property Col2 As Integer
    ' True: the cell settings act on the block Col,Row to Col2,Row2; False: on the cell Col,Row.
    Public Property BlockMode As Boolean

    Private Function CellText(ByVal c As Integer, ByVal r As Integer) As String
        If c < 0 OrElse r < 0 OrElse c > mMaxCols OrElse r > Sheet.RowCount Then Return ""
        If c = 0 AndAlso r = 0 Then Return CStr(If(Sheet.TopLeftHeaderCell.Value, ""))
        If r = 0 Then Return Sheet.Columns(c - 1).HeaderText
        If c = 0 Then Return CStr(If(Sheet.Rows(r - 1).HeaderCell.Value, ""))
        Return CStr(If(Sheet(c - 1, r - 1).Value, ""))
    End Function

    Private Sub SetCellText(ByVal c As Integer, ByVal r As Integer, ByVal Value As String)
        If c < 0 OrElse r < 0 Then Return
        If c > mMaxCols Then mMaxCols = c
        If r > mMaxRows Then mMaxRows = r
        Fit()
        If r > Sheet.RowCount Then Return
        If c = 0 AndAlso r = 0 Then
            Sheet.TopLeftHeaderCell.Value = Value
        ElseIf r = 0 Then
            Sheet.Columns(c - 1).HeaderText = Value
        ElseIf c = 0 Then
            Sheet.Rows(r - 1).HeaderCell.Value = Value
        Else
            Sheet(c - 1, r - 1).Value = Value
        End If
    End Sub

    Public Sub SetText(ByVal col As Integer, ByVal row As Integer, ByVal var As Object)
        SetCellText(col, row, If(var Is Nothing OrElse TypeOf var Is DBNull, "", CStr(var)))
    End Sub

    ' The text of the cell Col, Row.
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Overrides Property Text As String
        Get
            If Sheet Is Nothing Then Return ""
            Return CellText(Col, Row)
        End Get
        Set(ByVal value As String)
            SetCellText(Col, Row, value)
        End Set
    End Property

    ' The data cells that the cell settings act on now.
    Private Iterator Function Addressed() As IEnumerable(Of DataGridViewCell)
        Dim R1 As Integer = Row, R2 As Integer = If(BlockMode, Row2, Row)
        Dim C1 As Integer = Col, C2 As Integer = If(BlockMode, Col2, Col)
        If R1 = -1 OrElse R2 = -1 Then R1 = 1 : R2 = mMaxRows
        If C1 = -1 OrElse C2 = -1 Then C1 = 1 : C2 = mMaxCols
        For r As Integer = Math.Max(Math.Min(R1, R2), 1) To Math.Min(Math.Max(R1, R2), Sheet.RowCount)
            For c As Integer = Math.Max(Math.Min(C1, C2), 1) To Math.Min(Math.Max(C1, C2), Sheet.ColumnCount)
                Yield Sheet(c - 1, r - 1)
            Next
        Next
    End Function

    Private Function Current() As DataGridViewCell
        If Row < 1 OrElse Col < 1 OrElse Row > Sheet.RowCount OrElse Col > Sheet.ColumnCount Then Return Nothing
        Return Sheet(Col - 1, Row - 1)
    End Function

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Shadows WriteOnly Property BackColor As Color
        Set(ByVal value As Color)
            For Each Cell As DataGridViewCell In Addressed()
                Cell.Style.BackColor = value
            Next
        End Set
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Shadows WriteOnly Property ForeColor As Color
        Set(ByVal value As Color)
            For Each Cell As DataGridViewCell In Addressed()
                Cell.Style.ForeColor = value
            Next
        End Set
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Shadows Property Font As Font
        Get
            Dim Cell As DataGridViewCell = Current()
            Return If(Cell Is Nothing, Sheet.Font, Cell.InheritedStyle.Font)
        End Get
        Set(ByVal value As Font)
            For Each Cell As DataGridViewCell In Addressed()
                Cell.Style.Font = value
            Next
        End Set
    End Property

    ' The sheet draws one border colour for all its cells: the last one set.
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public WriteOnly Property CellBorderColor As Color
        Set(ByVal value As Color)
            Sheet.GridColor = value
        End Set
    End Property

    ' Locked cells cannot be edited by the user.
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public WriteOnly Property Lock As Boolean
        Set(ByVal value As Boolean)
            For Each Cell As DataGridViewCell In Addressed()
                Cell.ReadOnly = value
            Next
        End Set
    End Property

    ' The first row shown below the column headers.
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property TopRow As Integer
        Get
            Return If(Sheet.FirstDisplayedScrollingRowIndex >= 0, Sheet.FirstDisplayedScrollingRowIndex + 1, mTopRow)
        End Get
        Set(ByVal value As Integer)
            mTopRow = value
            If Not Sheet.IsHandleCreated OrElse value < 1 OrElse value > Sheet.RowCount Then Return
            ' Moving the sheet's own cursor to the last row and back scrolls the row to the top.
            Sheet.CurrentCell = Sheet(0, Sheet.RowCount - 1)
            Sheet.CurrentCell = Sheet(0, value - 1)
            Sheet.FirstDisplayedScrollingRowIndex = value - 1
        End Set
    End Property

    ' Float cell settings: kept, the cells show the text they are given.
    Public Property TypeFloatMax As Double
    Public Property TypeFloatMin As Double
    Public Property TypeFloatSepChar As Integer
    Public Property TypeFloatDecimalChar As Integer
    Public Property TypeFloatDecimalPlaces As Short

    ' Picture cells: the picture is drawn in the addressed cells, centred or stretched.
    Public Property TypePictCenter As Boolean
    Public Property TypePictStretch As Boolean
    Public Property TypePictMaintainScale As Boolean

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public WriteOnly Property TypePictPicture As Image
        Set(ByVal value As Image)
            For Each Cell As DataGridViewCell In Addressed()
                Cell.Tag = value
                Sheet.InvalidateCell(Cell)
            Next
        End Set
    End Property

    Private Sub Sheet_CellPainting(ByVal sender As Object, ByVal e As DataGridViewCellPaintingEventArgs) Handles Sheet.CellPainting
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
        Dim Picture As Image = TryCast(Sheet(e.ColumnIndex, e.RowIndex).Tag, Image)
        If Picture Is Nothing Then Return
        e.PaintBackground(e.CellBounds, False)
        Dim Box As Rectangle = e.CellBounds
        Box.Inflate(-1, -1)
        Dim Size As Size = Picture.Size
        If TypePictStretch OrElse TypePictMaintainScale Then
            Size = Box.Size
            If TypePictMaintainScale Then
                Dim Scale As Double = Math.Min(Box.Width / Picture.Width, Box.Height / Picture.Height)
                Size = New Size(CInt(Picture.Width * Scale), CInt(Picture.Height * Scale))
            End If
        End If
        Dim Left As Integer = If(TypePictCenter, Box.Left + (Box.Width - Size.Width) \ 2, Box.Left)
        Dim Top As Integer = If(TypePictCenter, Box.Top + (Box.Height - Size.Height) \ 2, Box.Top)
        e.Graphics.SetClip(Box)
        e.Graphics.DrawImage(Picture, New Rectangle(Left, Top, Size.Width, Size.Height))
        e.Graphics.ResetClip()
        e.Handled = True
    End Sub

    ' The program marks cells with its own colours, so the sheet's selection does not repaint them.
    Private Sub Sheet_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles Sheet.CellFormatting
        e.CellStyle.SelectionBackColor = e.CellStyle.BackColor
        e.CellStyle.SelectionForeColor = e.CellStyle.ForeColor
    End Sub

    Private Sub Sheet_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles Sheet.CellClick
        RaiseEvent ClickEvent(Me, New _DSpreadEvents_ClickEvent(e.ColumnIndex + 1, e.RowIndex + 1))
    End Sub

    Private Sub Sheet_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles Sheet.CellDoubleClick
        RaiseEvent DblClick(Me, New _DSpreadEvents_DblClickEvent(e.ColumnIndex + 1, e.RowIndex + 1))
    End Sub

    Private Sub Sheet_CurrentCellChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Sheet.CurrentCellChanged
        Dim Cell As DataGridViewCell = Sheet.CurrentCell
        If LastCell IsNot Nothing AndAlso LastCell.DataGridView Is Sheet Then
            RaiseEvent LeaveCell(Me, New _DSpreadEvents_LeaveCellEvent())
        End If
        LastCell = Cell
    End Sub

    Private Sub Sheet_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles Sheet.EditingControlShowing
        Editor = e.Control
    End Sub

    Private Sub Editor_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Editor.KeyPress
        Dim Args As New _DSpreadEvents_KeyPressEvent(CShort(AscW(e.KeyChar)))
        RaiseEvent KeyPressEvent(Me, Args)
        If Args.keyAscii = 0 Then e.Handled = True Else e.KeyChar = ChrW(Args.keyAscii)
    End Sub

End Class
