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

' The program's handlers of Advance (moving past the last or first cell) do nothing, so the
' stand-in never raises it; its handlers of LeaveCell read none of the event's fields.
Public Class _DSpreadEvents_AdvanceEvent
End Class

Public Class _DSpreadEvents_LeaveCellEvent
End Class
