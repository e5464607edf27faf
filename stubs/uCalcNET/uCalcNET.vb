' Stand-in for uCalc, the formula engine reached through module uCalcNET: threads that each keep
' their own variables, formulas parsed and evaluated on a thread, and the error state that the
' callers read. The parsing and the arithmetic are handed on to the NCalc package.

''' <summary>An error handler registered with uCalc(40, ...); it is given the thread's handle.</summary>
Public Delegate Function ucErrCallback(ByVal t As Integer) As Integer

Public Module uCalcNET

    ' Error numbers kept on a thread; 0 is no error.
    Private Const ErrSyntax As Integer = 1
    Private Const ErrUndefined As Integer = 2
    Private Const ErrEvaluation As Integer = 3
    ' The uCalc command that registers an error handler on a thread.
    Private Const AddErrorHandler As Integer = 40

    Private Class CalcThread
        Public ReadOnly Variables As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Public Handler As ucErrCallback
        Public ErrorNumber As Integer
        Public ErrorMessage As String = ""
        Public ErrorSymbol As String = ""
        Public ErrorLocation As Integer
    End Class

    Private Class ParsedFormula
        Public Thread As Integer
        Public Formula As Expression
    End Class

    ' Threads and parsed formulas by handle; handle 0 is never given out.
    Private ReadOnly Items As New Dictionary(Of Integer, Object)
    Private LastHandle As Integer
    Private ReadOnly Generator As New Random()
    Private ReadOnly Functions As Dictionary(Of String, ExpressionFunction) = FormulaFunctions()

    ''' <summary>A new thread with no variables. The callers pass 0.</summary>
    Public Function ucNewThread(ByVal BaseThread As Integer) As Integer
        Return AddItem(New CalcThread())
    End Function

    ''' <summary>
    ''' Defines or redefines a variable of the thread from the text "name = value". The value is a
    ''' number as CStr writes it with a dot for decimals (Infinity and NaN too), or a formula.
    ''' </summary>
    Public Sub ucDefineVariable(ByVal Definition As String, ByVal ValueAddress As Integer, ByVal Thread As Integer)
        Dim T As CalcThread = ThreadOf(Thread)
        ClearError(T)
        Dim Equal As Integer = Definition.IndexOf("="c)
        Dim Name As String = If(Equal < 0, Definition, Definition.Substring(0, Equal)).Trim()
        If Not Regex.IsMatch(Name, "^[A-Za-z_][A-Za-z0-9_]*$") Then
            RaiseError(Thread, T, ErrSyntax, "Invalid variable name", Name, 0)
            Return
        End If
        Dim Value As Double = 0
        If Equal >= 0 Then
            Dim Text As String = Definition.Substring(Equal + 1).Trim()
            If Not Double.TryParse(Text, NumberStyles.Float, CultureInfo.InvariantCulture, Value) AndAlso
               Not Double.TryParse(Text, NumberStyles.Float, CultureInfo.CurrentCulture, Value) Then
                Dim Formula As Expression = Parse(Text, Thread, T)
                If Formula Is Nothing Then Return
                Value = Evaluate(Formula, Thread, T)
                If T.ErrorNumber <> 0 Then Return
            End If
        End If
        T.Variables(Name) = Value
    End Sub

    ''' <summary>
    ''' Parses a formula on the thread and returns its handle, or 0 after a syntax error or a name
    ''' that the thread does not define (the thread's error handler is called first).
    ''' </summary>
    Public Function ucParse(ByVal Expr As String, ByVal Thread As Integer, ByVal Flags As Integer) As Integer
        Dim T As CalcThread = ThreadOf(Thread)
        ClearError(T)
        Dim Formula As Expression = Parse(Expr, Thread, T)
        If Formula Is Nothing Then Return 0
        Return AddItem(New ParsedFormula With {.Thread = Thread, .Formula = Formula})
    End Function

    ''' <summary>
    ''' The value of a parsed formula with the thread's current variables; a true comparison is 1.
    ''' A formula that could not be parsed or evaluated gives NaN.
    ''' </summary>
    Public Function ucEvaluate(ByVal ExprHandle As Integer) As Double
        Dim Item As Object = Nothing
        Items.TryGetValue(ExprHandle, Item)
        Dim P As ParsedFormula = TryCast(Item, ParsedFormula)
        If P Is Nothing Then Return Double.NaN
        Return Evaluate(P.Formula, P.Thread, ThreadOf(P.Thread))
    End Function

    ''' <summary>Releases a formula, or a thread with its variables and formulas. 0 is ignored.</summary>
    Public Sub ucReleaseItem(ByVal Handle As Integer)
        Dim Item As Object = Nothing
        If Not Items.TryGetValue(Handle, Item) Then Return
        Items.Remove(Handle)
        If TypeOf Item Is CalcThread Then
            For Each Key As Integer In Items.Where(Function(I) TypeOf I.Value Is ParsedFormula AndAlso DirectCast(I.Value, ParsedFormula).Thread = Handle).Select(Function(I) I.Key).ToList()
                Items.Remove(Key)
            Next
        End If
    End Sub

    ''' <summary>uCalc(40, 0, handler, 0, 0, thread) registers the thread's error handler.</summary>
    Public Sub uCalc(ByVal Command As Integer, ByVal Arg1 As Integer, ByVal Handler As ucErrCallback, ByVal Arg3 As Integer, ByVal Arg4 As Integer, ByVal Thread As Integer)
        If Command = AddErrorHandler Then ThreadOf(Thread).Handler = Handler
    End Sub

    ''' <summary>The number of the thread's last error, 0 when its last define or parse went well.</summary>
    Public Function ucError(ByVal Thread As Integer) As Integer
        Return ThreadOf(Thread).ErrorNumber
    End Function

    ''' <summary>The text of the thread's last error. The callers pass 0 as the number.</summary>
    Public Function ucErrorMessage(ByVal ErrorNumber As Integer, ByVal Thread As Integer) As String
        Return ThreadOf(Thread).ErrorMessage
    End Function

    ''' <summary>The symbol that caused the thread's last error.</summary>
    Public Function ucErrSymbol(ByVal Thread As Integer) As String
        Return ThreadOf(Thread).ErrorSymbol
    End Function

    ''' <summary>Where the thread's last error is in the formula, counted from 0.</summary>
    Public Function ucErrLocation(ByVal Thread As Integer) As Integer
        Return ThreadOf(Thread).ErrorLocation
    End Function

    Private Function AddItem(ByVal Item As Object) As Integer
        LastHandle += 1
        Items(LastHandle) = Item
        Return LastHandle
    End Function

    Private Function ThreadOf(ByVal Thread As Integer) As CalcThread
        Dim Item As Object = Nothing
        Items.TryGetValue(Thread, Item)
        Dim T As CalcThread = TryCast(Item, CalcThread)
        If T Is Nothing Then Throw New ArgumentException("No uCalc thread " & Thread, "Thread")
        Return T
    End Function

    Private Sub ClearError(ByVal T As CalcThread)
        T.ErrorNumber = 0
        T.ErrorMessage = ""
        T.ErrorSymbol = ""
        T.ErrorLocation = 0
    End Sub

    Private Sub RaiseError(ByVal Thread As Integer, ByVal T As CalcThread, ByVal Number As Integer, ByVal Message As String, ByVal Symbol As String, ByVal Location As Integer)
        T.ErrorNumber = Number
        T.ErrorMessage = Message
        T.ErrorSymbol = Symbol
        T.ErrorLocation = Location
        If T.Handler IsNot Nothing Then T.Handler(Thread)
    End Sub

    ' "^" is the formulas' power operator, which NCalc writes "**". Every name in the formula must
    ' be a variable of the thread.
    Private Function Parse(ByVal Expr As String, ByVal Thread As Integer, ByVal T As CalcThread) As Expression
        Dim Formula As New Expression(Expr.Replace("^", "**"), New ExpressionContext(T.Variables, Nothing, Functions, Nothing, Nothing))
        Formula.CultureInfo = CultureInfo.InvariantCulture
        Formula.Options = ExpressionOptions.IgnoreCaseAtBuiltInFunctions Or ExpressionOptions.AllowBooleanCalculation
        If Formula.HasErrors(Nothing) Then
            Dim Reason As Exception = If(Formula.Error.InnerException, Formula.Error)
            Dim At As Match = Regex.Match(Reason.Message, "\(\d+:(\d+)\)")
            Dim Location As Integer = If(At.Success, Math.Min(CInt(At.Groups(1).Value) - 1, Expr.Length), Expr.Length)
            RaiseError(Thread, T, ErrSyntax, "Syntax error: " & Reason.Message, Regex.Match(Expr.Substring(Location), "^\s*(\w+|\S?)").Groups(1).Value, Location)
            Return Nothing
        End If
        For Each Name As String In Formula.GetParameterNames(Nothing)
            If Not T.Variables.ContainsKey(Name) Then
                RaiseError(Thread, T, ErrUndefined, "Undefined identifier", Name, Regex.Match(Expr, "\b" & Regex.Escape(Name) & "\b", RegexOptions.IgnoreCase).Index)
                Return Nothing
            End If
        Next
        Return Formula
    End Function

    Private Function Evaluate(ByVal Formula As Expression, ByVal Thread As Integer, ByVal T As CalcThread) As Double
        Try
            Return ToDouble(Formula.Evaluate(Nothing))
        Catch Ex As Exception
            RaiseError(Thread, T, ErrEvaluation, Ex.Message, "", 0)
            Return Double.NaN
        End Try
    End Function

    Private Function ToDouble(ByVal Value As Object) As Double
        Return Convert.ToDouble(Value, CultureInfo.InvariantCulture)
    End Function

    Private Function Arguments(ByVal Data As FunctionData) As Double()
        Return Enumerable.Range(0, Data.Count).Select(Function(I) ToDouble(Data.Evaluate(I))).ToArray()
    End Function

    ' The functions that the formula editor offers, in any letter case. iif evaluates only the
    ' branch it returns; log is base 10 and ln natural; int rounds down; rnd(x) is a random number
    ' from 0 up to x. NCalc's own functions stay available besides.
    Private Function FormulaFunctions() As Dictionary(Of String, ExpressionFunction)
        Dim F As New Dictionary(Of String, ExpressionFunction)(StringComparer.OrdinalIgnoreCase)
        F("iif") = Function(D) If(Convert.ToBoolean(D.Evaluate(0), CultureInfo.InvariantCulture), D.Evaluate(1), D.Evaluate(2))
        F("sum") = Function(D) Arguments(D).Sum()
        F("max") = Function(D) Arguments(D).Max()
        F("min") = Function(D) Arguments(D).Min()
        F("inlist") = Function(D)
                          Dim A As Double() = Arguments(D)
                          Return A.Skip(1).Contains(A(0))
                      End Function
        F("ln") = Function(D) Math.Log(ToDouble(D.Evaluate(0)))
        F("log") = Function(D) Math.Log10(ToDouble(D.Evaluate(0)))
        F("int") = Function(D) Math.Floor(ToDouble(D.Evaluate(0)))
        F("sqr") = Function(D) Math.Sqrt(ToDouble(D.Evaluate(0)))
        F("exp") = Function(D) Math.Exp(ToDouble(D.Evaluate(0)))
        F("abs") = Function(D) Math.Abs(ToDouble(D.Evaluate(0)))
        F("sgn") = Function(D) CDbl(Math.Sign(ToDouble(D.Evaluate(0))))
        F("rnd") = Function(D) Generator.NextDouble() * ToDouble(D.Evaluate(0))
        Return F
    End Function

End Module
