' Stand-in for Microsoft.VisualBasic.Compatibility.VB6.Support, the Visual Basic 6 compatibility
' library that Mono does not ship: only the members AlertaTemprana calls, doing the real work.
Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public Module Support

        ' The number kept with each item of a ListBox or ComboBox (VB6 ItemData), per control and
        ' index, together with the item it was set on, so that it follows the item if others are
        ' removed before it, and a list refilled with new items starts again at 0.
        Private ReadOnly ItemDataTable As New System.Runtime.CompilerServices.ConditionalWeakTable(Of Control, Dictionary(Of Integer, KeyValuePair(Of Object, Integer)))

        Private Function ItemsOf(ByVal Ctl As Control) As IList
            If TypeOf Ctl Is ListBox Then Return DirectCast(Ctl, ListBox).Items
            If TypeOf Ctl Is ComboBox Then Return DirectCast(Ctl, ComboBox).Items
            Throw New ArgumentException("ItemData needs a ListBox or a ComboBox", "Ctl")
        End Function

        Public Sub SetItemData(ByVal Ctl As Control, ByVal Index As Integer, ByVal ItemData As Integer)
            Dim Item As Object = ItemsOf(Ctl)(Index)
            ItemDataTable.GetOrCreateValue(Ctl)(Index) = New KeyValuePair(Of Object, Integer)(Item, ItemData)
        End Sub

        Public Function GetItemData(ByVal Ctl As Control, ByVal Index As Integer) As Integer
            Dim Item As Object = ItemsOf(Ctl)(Index)
            Dim Entries As Dictionary(Of Integer, KeyValuePair(Of Object, Integer)) = Nothing
            If Not ItemDataTable.TryGetValue(Ctl, Entries) Then Return 0
            Dim Entry As KeyValuePair(Of Object, Integer)
            If Entries.TryGetValue(Index, Entry) AndAlso Entry.Key Is Item Then Return Entry.Value
            For Each Entry In Entries.Values
                If Entry.Key Is Item Then Return Entry.Value
            Next
            Return 0
        End Function

        Public Function GetItemString(ByVal Ctl As Control, ByVal Index As Integer) As String
            Return DirectCast(Ctl, ListControl).GetItemText(ItemsOf(Ctl)(Index))
        End Function

        Public Function FontChangeBold(ByVal CurrentFont As Font, ByVal Bold As Boolean) As Font
            Dim Style As FontStyle = If(Bold, CurrentFont.Style Or FontStyle.Bold, CurrentFont.Style And Not FontStyle.Bold)
            Return New Font(CurrentFont, Style)
        End Function

        ' VB6 Format: numbers take the digit placeholders (# 0 , .) that .NET's custom numeric
        ' formats read the same way; dates take the VB6 letters (y m d h n s, either case).
        Public Function Format(ByVal Expression As Object, ByVal Style As String) As String
            If Expression Is Nothing OrElse TypeOf Expression Is DBNull Then Return ""
            If TypeOf Expression Is String AndAlso Not IsNumeric(Expression) AndAlso IsDate(Expression) Then
                Return CDate(Expression).ToString(DatePattern(Style))
            End If
            If IsNumeric(Expression) Then
                If TypeOf Expression Is String Then Return CDbl(Expression).ToString(Style)
                Return DirectCast(Expression, IFormattable).ToString(Style, Nothing)
            End If
            Return CStr(Expression)
        End Function

        Private Function DatePattern(ByVal Style As String) As String
            Dim Pattern As New System.Text.StringBuilder
            Dim AfterHour As Boolean = False
            For Each Ch As Char In Style
                Select Case Char.ToLowerInvariant(Ch)
                    Case "y"c, "d"c
                        Pattern.Append(Char.ToLowerInvariant(Ch))
                        AfterHour = False
                    Case "m"c
                        Pattern.Append(If(AfterHour, "m"c, "M"c))
                    Case "h"c
                        Pattern.Append("H"c)
                        AfterHour = True
                    Case "n"c, "s"c
                        Pattern.Append(If(Char.ToLowerInvariant(Ch) = "n"c, "m"c, "s"c))
                        AfterHour = False
                    Case Else
                        Pattern.Append("\"c).Append(Ch)
                End Select
            Next
            Return Pattern.ToString()
        End Function

    End Module

End Namespace
