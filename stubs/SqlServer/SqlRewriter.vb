' Stands in for Microsoft SQL Server: turns the Transact-SQL forms that the program sends into
' statements that MariaDB runs, one general rule per form. Text inside quotes is never touched;
' @parameters stay in the text and are bound by MySqlConnector.
Public Class SqlRewriter

    Private Enum Kind
        Space       ' white space
        Literal     ' 'text'
        Word        ' identifier or keyword
        Variable    ' @name
        Number
        Sign        ' operators and punctuation
        Group       ' ( ... )
        CaseBlock   ' CASE ... END
        Done        ' an expression already written in MariaDB's form
    End Enum

    Private Class Node
        Public Type As Kind
        Public Text As String
        Public Children As List(Of Node)
        Public IsString As Boolean      ' a Done expression that yields text

        Public Sub New(ByVal Type As Kind, ByVal Text As String)
            Me.Type = Type
            Me.Text = Text
        End Sub

        Public Function Matches(ByVal ParamArray Words() As String) As Boolean
            If Type = Kind.Sign Then Return Array.IndexOf(Words, Text) >= 0
            Return Type = Kind.Word AndAlso Array.IndexOf(Words, Text.ToUpperInvariant()) >= 0
        End Function

        Public Overrides Function ToString() As String
            If Type = Kind.Group Then Return "(" & JoinNodes(Children) & ")"
            If Type = Kind.CaseBlock Then Return "CASE" & JoinNodes(Children) & "END"
            Return Text
        End Function
    End Class

    ' Words that start a statement; any other word at the start of a batch names a procedure.
    Private Shared ReadOnly StatementWords As String() = {"SELECT", "INSERT", "UPDATE", "DELETE"}
    ' Words that end an operand of + (and so a chain of string concatenation).
    Private Shared ReadOnly Boundaries As String() = {",", "=", "<", ">", "<=", ">=", "<>", "!=", ":=", "SELECT", "FROM",
        "WHERE", "AND", "OR", "NOT", "WHEN", "THEN", "ELSE", "AS", "ON", "JOIN", "ORDER", "GROUP", "BY", "HAVING",
        "UNION", "ALL", "DISTINCT", "IS", "IN", "LIKE", "BETWEEN", "SET", "VALUES", "INTO", "ASC", "DESC", "LIMIT",
        "TOP", "LEFT", "RIGHT", "INNER", "OUTER", "CROSS", "EXISTS"}
    ' Clauses that end a select list.
    Private Shared ReadOnly SelectListEnd As String() = {"FROM", "INTO", "WHERE", "GROUP", "ORDER", "HAVING", "UNION", "LIMIT"}
    ' convert(varchar(n), date, style): the styles as MariaDB's DATE_FORMAT patterns.
    Private Shared ReadOnly DateStyles As New Dictionary(Of String, String) From {{"112", "%Y%m%d"}, {"105", "%d-%m-%Y"}}

    ''' <summary>Splits a batch into its statements and returns each one in MariaDB's form.</summary>
    Public Shared Function Rewrite(ByVal Batch As String) As List(Of String)
        Dim Position As Integer = 0
        Dim Statements = SplitStatements(Nest(Tokenize(Batch), Position, Nothing))
        Return Statements.ConvertAll(Function(St) RewriteStatement(St, St Is Statements(0)))
    End Function

    Private Shared Function Tokenize(ByVal S As String) As List(Of Node)
        Dim Tokens As New List(Of Node)
        Dim i As Integer = 0
        While i < S.Length
            Dim C = S(i)
            Dim NextC = If(i + 1 < S.Length, S(i + 1), ChrW(0))
            Dim j As Integer = i + 1
            Dim Type As Kind
            If Char.IsWhiteSpace(C) Then
                While j < S.Length AndAlso Char.IsWhiteSpace(S(j)) : j += 1 : End While
                Type = Kind.Space
            ElseIf C = "'"c Then
                While j < S.Length
                    If S(j) = "'"c Then
                        If j + 1 < S.Length AndAlso S(j + 1) = "'"c Then j += 1 Else Exit While
                    End If
                    j += 1
                End While
                j = Math.Min(j + 1, S.Length)
                Type = Kind.Literal
            ElseIf C = "@"c Then
                While j < S.Length AndAlso (Char.IsLetterOrDigit(S(j)) OrElse "_@#$".IndexOf(S(j)) >= 0) : j += 1 : End While
                Type = Kind.Variable
            ElseIf Char.IsDigit(C) OrElse (C = "."c AndAlso Char.IsDigit(NextC)) Then
                While j < S.Length AndAlso (Char.IsDigit(S(j)) OrElse S(j) = "."c OrElse
                      ((S(j) = "e"c OrElse S(j) = "E"c) AndAlso j + 1 < S.Length AndAlso (Char.IsDigit(S(j + 1)) OrElse S(j + 1) = "+"c OrElse S(j + 1) = "-"c)) OrElse
                      ((S(j) = "+"c OrElse S(j) = "-"c) AndAlso (S(j - 1) = "e"c OrElse S(j - 1) = "E"c)))
                    j += 1
                End While
                Type = Kind.Number
            ElseIf Char.IsLetter(C) OrElse C = "_"c OrElse C = "#"c Then
                While j < S.Length AndAlso (Char.IsLetterOrDigit(S(j)) OrElse "_#$".IndexOf(S(j)) >= 0) : j += 1 : End While
                Type = Kind.Word
            Else
                If j < S.Length AndAlso Array.IndexOf({"<=", ">=", "<>", "!=", ":="}, S.Substring(i, 2)) >= 0 Then j += 1
                Type = Kind.Sign
            End If
            Tokens.Add(New Node(Type, S.Substring(i, j - i)))
            i = j
        End While
        Return Tokens
    End Function

    ' Builds the tree: ( ... ) become Group nodes, CASE ... END become CaseBlock nodes.
    Private Shared Function Nest(ByVal Tokens As List(Of Node), ByRef i As Integer, ByVal Closer As String) As List(Of Node)
        Dim Result As New List(Of Node)
        While i < Tokens.Count
            Dim T = Tokens(i)
            i += 1
            If Closer IsNot Nothing AndAlso T.Matches(Closer) Then Return Result
            If T.Matches("(") Then
                T = New Node(Kind.Group, "") With {.Children = Nest(Tokens, i, ")")}
            ElseIf T.Matches("CASE") Then
                T = New Node(Kind.CaseBlock, "") With {.Children = Nest(Tokens, i, "END")}
            End If
            Result.Add(T)
        End While
        Return Result
    End Function

    ' A new statement starts at each INSERT, UPDATE or DELETE after the first.
    Private Shared Function SplitStatements(ByVal Root As List(Of Node)) As List(Of List(Of Node))
        Dim Result As New List(Of List(Of Node)) From {New List(Of Node)}
        For Each N In Root
            ' Only INSERT, UPDATE and DELETE open a new statement, so a SELECT or any other
            ' statement after the first stays joined to the one before it, whereas SQL Server runs
            ' each statement of a batch on its own.
            If N.Matches("INSERT", "UPDATE", "DELETE") AndAlso FirstNode(Result.Last()) IsNot Nothing Then Result.Add(New List(Of Node))
            Result.Last().Add(N)
        Next
        Return Result.FindAll(Function(St) FirstNode(St) IsNot Nothing)
    End Function

    Private Shared Function RewriteStatement(ByVal St As List(Of Node), ByVal FirstInBatch As Boolean) As String
        RewriteExpressions(St)
        Dim F = NextSignificant(St, -1)
        Dim Head = St(F)
        ' Only the first statement of a batch can become a procedure call, and any leading word
        ' other than SELECT, INSERT, UPDATE or DELETE counts as a procedure name. So DECLARE, SET,
        ' EXEC or IF turn into CALL here, unlike SQL Server, which runs them as statements.
        If FirstInBatch AndAlso Head.Type = Kind.Word AndAlso Not Head.Matches(StatementWords) Then Return ProcedureCall(St, F)
        If Head.Matches("DELETE") AndAlso Not St(NextSignificant(St, F)).Matches("FROM") Then St.Insert(F + 1, New Node(Kind.Word, " FROM"))
        If Head.Matches("UPDATE") Then Return UpdateFrom(St, F)
        Return JoinNodes(St)
    End Function

    ' SP_X a,@b,'c'  becomes  CALL SP_X(a,@b,'c').
    Private Shared Function ProcedureCall(ByVal St As List(Of Node), ByVal NameAt As Integer) As String
        Return "CALL " & St(NameAt).Text & "(" & JoinNodes(St.GetRange(NameAt + 1, St.Count - NameAt - 1)).Trim() & ")"
    End Function

    ' UPDATE T SET c=P.c FROM P WHERE ...  becomes  UPDATE T, P SET T.c=P.c WHERE ...
    Private Shared Function UpdateFrom(ByVal St As List(Of Node), ByVal F As Integer) As String
        Dim SetAt = St.FindIndex(F, Function(x) x.Matches("SET"))
        Dim FromAt = If(SetAt < 0, -1, St.FindIndex(SetAt, Function(x) x.Matches("FROM")))
        If FromAt < 0 Then Return JoinNodes(St)
        Dim WhereAt = St.FindIndex(FromAt, Function(x) x.Matches("WHERE"))
        If WhereAt < 0 Then WhereAt = St.Count
        Dim Target = JoinNodes(St.GetRange(F + 1, SetAt - F - 1)).Trim()
        Dim Sets As New List(Of String)
        For Each Item In SplitOn(St.GetRange(SetAt + 1, FromAt - SetAt - 1), ",")
            Dim A = NextSignificant(Item, -1)
            Dim B = If(A < 0, -1, NextSignificant(Item, A))
            Dim Text = JoinNodes(Item).Trim()
            If B >= 0 AndAlso Item(B).Matches("=") AndAlso Item(A).Type = Kind.Word Then Text = Target & "." & Text
            Sets.Add(Text)
        Next
        Dim Tables = Target & ", " & JoinNodes(St.GetRange(FromAt + 1, WhereAt - FromAt - 1)).Trim()
        Return "UPDATE " & Tables & " SET " & String.Join(", ", Sets) & " " & JoinNodes(St.GetRange(WhereAt, St.Count - WhereAt))
    End Function

    ' The rules for expressions, at every level of parentheses and CASE blocks.
    Private Shared Sub RewriteExpressions(ByVal L As List(Of Node))
        For Each N In L
            If N.Children IsNot Nothing Then RewriteExpressions(N.Children)
        Next
        Functions(L)
        Concatenations(L)
        SelectAliases(L)
    End Sub

    ' isnull(a,b) -> ifnull(a,b); getdate() -> now(); convert(varchar(n),x[,style]) and
    ' convert(numeric,x) -> cast.
    Private Shared Sub Functions(ByVal L As List(Of Node))
        For i = L.Count - 1 To 0 Step -1
            If L(i).Type <> Kind.Word Then Continue For
            Dim G = NextSignificant(L, i)
            If G < 0 OrElse L(G).Type <> Kind.Group Then Continue For
            Dim Args = SplitOn(L(G).Children, ",")
            If L(i).Matches("ISNULL") AndAlso Args.Count = 2 Then
                L(i).Text = "IFNULL"
            ElseIf L(i).Matches("GETDATE") AndAlso NextSignificant(L(G).Children, -1) < 0 Then
                L(i).Text = "NOW"
            ElseIf L(i).Matches("CONVERT") AndAlso Args.Count >= 2 Then
                Dim Cast = ConvertToCast(Args)
                If Cast Is Nothing Then Continue For
                L.RemoveRange(i, G - i + 1)
                L.Insert(i, Cast)
            End If
        Next
    End Sub

    Private Shared Function ConvertToCast(ByVal Args As List(Of List(Of Node))) As Node
        Dim T = Args(0).FindAll(Function(x) x.Type <> Kind.Space)
        If T.Count = 0 OrElse T(0).Type <> Kind.Word Then Return Nothing
        Dim Size = If(T.Count > 1 AndAlso T(1).Type = Kind.Group, JoinNodes(T(1).Children).Trim(), Nothing)
        Dim Value = JoinNodes(Args(1)).Trim()
        If T(0).Matches("VARCHAR", "NVARCHAR", "CHAR", "NCHAR") Then
            If Args.Count = 3 Then
                Dim Pattern As String = Nothing
                ' Only styles 112 and 105 are known. Any other style leaves the CONVERT call as
                ' written, where SQL Server would take its other date styles.
                If Not DateStyles.TryGetValue(JoinNodes(Args(2)).Trim(), Pattern) Then Return Nothing
                Value = "DATE_FORMAT(" & Value & ",'" & Pattern & "')"
            End If
            If Size Is Nothing Then Size = "30"
            Return New Node(Kind.Done, "CAST(" & Value & " AS CHAR" & If(Size.ToUpperInvariant() = "MAX", "", "(" & Size & ")") & ")") With {.IsString = True}
        ElseIf T(0).Matches("NUMERIC", "DECIMAL") AndAlso Args.Count = 2 Then
            Return New Node(Kind.Done, "CAST(" & Value & " AS DECIMAL(" & If(Size, "18,0") & "))")
        End If
        Return Nothing
    End Function

    ' a + 'text' + b -> CONCAT(a,'text',b), where one operand is a literal or a known string.
    Private Shared Sub Concatenations(ByVal L As List(Of Node))
        Dim SegmentEnd = L.Count
        For i = L.Count To 0 Step -1
            If i > 0 AndAlso Not L(i - 1).Matches(Boundaries) Then Continue For
            ' L(i .. SegmentEnd-1) holds no boundary.
            Dim Parts = SplitOn(L.GetRange(i, SegmentEnd - i), "+")
            ' SQL Server chooses concatenation or addition by the operands' types. Here + becomes
            ' CONCAT only when some operand is a literal or an expression already made text, so
            ' two text columns joined by + stay an addition for MariaDB.
            If Parts.Count > 1 AndAlso Parts.TrueForAll(Function(p) NextSignificant(p, -1) >= 0) AndAlso Parts.Exists(AddressOf IsKnownString) Then
                Dim First = NextSignificant(L, i - 1)
                Dim Last = PreviousSignificant(L, SegmentEnd)
                Dim Text = "CONCAT(" & String.Join(",", Parts.ConvertAll(Function(p) JoinNodes(p).Trim())) & ")"
                L.RemoveRange(First, Last - First + 1)
                L.Insert(First, New Node(Kind.Done, Text) With {.IsString = True})
            End If
            SegmentEnd = i - 1
        Next
    End Sub

    Private Shared Function IsKnownString(ByVal Part As List(Of Node)) As Boolean
        Dim S = Part.FindAll(Function(x) x.Type <> Kind.Space)
        If S.Count <> 1 Then Return False
        If S(0).Type = Kind.Group Then Return IsKnownString(S(0).Children)
        Return S(0).Type = Kind.Literal OrElse S(0).IsString
    End Function

    ' SELECT alias=expr, ...  ->  SELECT expr AS alias, ...
    Private Shared Sub SelectAliases(ByVal L As List(Of Node))
        For s = L.Count - 1 To 0 Step -1
            If Not L(s).Matches("SELECT") Then Continue For
            Dim Items As New List(Of Integer())
            Dim Start = NextSignificant(L, s)
            If Start >= 0 AndAlso L(Start).Matches("DISTINCT", "ALL") Then Start += 1
            If Start < 0 Then Continue For
            Dim k = Start
            While k <= L.Count
                If k = L.Count OrElse L(k).Matches(",") OrElse L(k).Matches(SelectListEnd) Then
                    Items.Add({Start, k})
                    If k = L.Count OrElse Not L(k).Matches(",") Then Exit While
                    Start = k + 1
                End If
                k += 1
            End While
            For n = Items.Count - 1 To 0 Step -1
                Dim A = NextSignificant(L, Items(n)(0) - 1)
                If A < 0 OrElse A >= Items(n)(1) OrElse L(A).Type <> Kind.Word Then Continue For
                Dim B = NextSignificant(L, A)
                If B < 0 OrElse B >= Items(n)(1) OrElse Not L(B).Matches("=") Then Continue For
                Dim AliasName = L(A)
                Dim Last = PreviousSignificant(L, Items(n)(1))
                L.Insert(Last + 1, New Node(Kind.Word, " AS " & AliasName.Text))
                L.RemoveRange(A, B - A + 1)
            Next
        Next
    End Sub

    Private Shared Function SplitOn(ByVal L As List(Of Node), ByVal Separator As String) As List(Of List(Of Node))
        Dim Result As New List(Of List(Of Node)) From {New List(Of Node)}
        For Each N In L
            If N.Matches(Separator) Then Result.Add(New List(Of Node)) Else Result(Result.Count - 1).Add(N)
        Next
        Return Result
    End Function

    Private Shared Function NextSignificant(ByVal L As List(Of Node), ByVal i As Integer) As Integer
        For k = i + 1 To L.Count - 1
            If L(k).Type <> Kind.Space Then Return k
        Next
        Return -1
    End Function

    Private Shared Function PreviousSignificant(ByVal L As List(Of Node), ByVal i As Integer) As Integer
        For k = i - 1 To 0 Step -1
            If L(k).Type <> Kind.Space Then Return k
        Next
        Return -1
    End Function

    Private Shared Function FirstNode(ByVal L As List(Of Node)) As Node
        Dim F = NextSignificant(L, -1)
        Return If(F >= 0, L(F), Nothing)
    End Function

    Private Shared Function JoinNodes(ByVal L As List(Of Node)) As String
        Dim Sb As New StringBuilder
        For Each N In L
            Sb.Append(N.ToString())
        Next
        Return Sb.ToString()
    End Function

End Class
