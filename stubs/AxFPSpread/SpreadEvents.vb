' Stand-ins for the event-argument classes of AxFPSpread.AxvaSpread (FarPoint Spread ActiveX
' wrapper), with the fields that AlertaTemprana's handlers read and write.

' A click on a cell; row 0 is the column header and col 0 the row header.
Public Class _DSpreadEvents_ClickEvent
    Public col As Integer
    Public row As Integer

    Public Sub New(ByVal col As Integer, ByVal row As Integer)
        Me.col = col
        Me.row = row
    End Sub
End Class

Public Class _DSpreadEvents_DblClickEvent
    Public col As Integer
    Public row As Integer

    Public Sub New(ByVal col As Integer, ByVal row As Integer)
        Me.col = col
        Me.row = row
    End Sub
End Class

' A key typed into a cell; a handler that sets keyAscii to 0 discards it.
Public Class _DSpreadEvents_KeyPressEvent
    Public keyAscii As Short

    Public Sub New(ByVal keyAscii As Short)
        Me.keyAscii = keyAscii
    End Sub
End Class

' The user moves past the last cell (advanceNext True) or before the first one (False).
Public Class _DSpreadEvents_AdvanceEvent
    Public advanceNext As Boolean

    Public Sub New(ByVal advanceNext As Boolean)
        Me.advanceNext = advanceNext
    End Sub
End Class

' The user leaves the cell col, row for newCol, newRow.
Public Class _DSpreadEvents_LeaveCellEvent
    Public col As Integer
    Public row As Integer
    Public newCol As Integer
    Public newRow As Integer
    Public cancel As Boolean

    Public Sub New(ByVal col As Integer, ByVal row As Integer, ByVal newCol As Integer, ByVal newRow As Integer, ByVal cancel As Boolean)
        Me.col = col
        Me.row = row
        Me.newCol = newCol
        Me.newRow = newRow
        Me.cancel = cancel
    End Sub
End Class
