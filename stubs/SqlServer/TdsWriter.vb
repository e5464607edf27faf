' Stands in for Microsoft SQL Server: writes the TDS tokens of its answers (login acknowledgement,
' environment changes, errors, column metadata, rows, DONE counts).
Public Class TdsWriter
    Public Const DoneMore As Integer = &H1, DoneError As Integer = &H2, DoneCount As Integer = &H10, DoneAttention As Integer = &H20
    Public Const TokenDone As Byte = &HFD, TokenDoneProc As Byte = &HFE, TokenDoneInProc As Byte = &HFF
    ' SQL_Latin1_General_CP1_CI_AS
    Private Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}
    Private Shared ReadOnly Day0 As New DateTime(1900, 1, 1)

    Private Enum ColumnKind
        Text
        Int
        BigInt
        Bit
        Real
        Float
        Dec
        DateTime
        Binary
    End Enum

    Private ReadOnly Buffer As New MemoryStream
    Private ReadOnly W As New BinaryWriter(Buffer)

    Public Function ToArray() As Byte()
        Return Buffer.ToArray()
    End Function

    Private Sub BVarchar(ByVal S As String)
        W.Write(CByte(S.Length))
        W.Write(Encoding.Unicode.GetBytes(S))
    End Sub

    ' A token whose body follows its two-byte length.
    Private Sub Token(ByVal Type As Byte, ByVal Body As TdsWriter)
        Dim B = Body.ToArray()
        W.Write(Type)
        W.Write(CUShort(B.Length))
        W.Write(B)
    End Sub

    Public Sub Done(ByVal Token As Byte, ByVal Status As Integer, ByVal CurCmd As Integer, ByVal Count As Long)
        W.Write(Token)
        W.Write(CUShort(Status))
        W.Write(CUShort(CurCmd))
        W.Write(Count)
    End Sub

    Public Sub [Error](ByVal Number As Integer, ByVal Severity As Byte, ByVal Message As String)
        Dim Body As New TdsWriter
        Body.W.Write(Number)
        ' The state byte here is always 1, the line number at the end of the body is always 1, and
        ' the procedure name is always empty. SQL Server sends the error's own state and the batch
        ' line where it arose.
        Body.W.Write(CByte(1))
        Body.W.Write(Severity)
        Body.W.Write(CUShort(Message.Length))
        Body.W.Write(Encoding.Unicode.GetBytes(Message))
        Body.BVarchar(Environment.MachineName)
        Body.BVarchar("")
        Body.W.Write(1)
        Token(&HAA, Body)
    End Sub

    Public Sub EnvChange(ByVal Type As Byte, ByVal NewValue As String, ByVal OldValue As String)
        Dim Body As New TdsWriter
        Body.W.Write(Type)
        Body.BVarchar(NewValue)
        Body.BVarchar(OldValue)
        Token(&HE3, Body)
    End Sub

    ' Collation (7) and reset-connection acknowledgement (18) carry bytes, not text.
    Public Sub EnvChangeBytes(ByVal Type As Byte, ByVal NewValue As Byte())
        Dim Body As New TdsWriter
        Body.W.Write(Type)
        Body.W.Write(CByte(NewValue.Length))
        Body.W.Write(NewValue)
        Body.W.Write(CByte(0))
        Token(&HE3, Body)
    End Sub

    Public Sub Collations()
        EnvChangeBytes(7, Collation)
    End Sub

    ' LOGINACK for TDS 7.4 (the version that SqlClient asks for).
    Public Sub LoginAck()
        Dim Body As New TdsWriter
        Body.W.Write(CByte(1))
        Body.W.Write(New Byte() {&H74, 0, 0, 4})
        ' The program name in this LOGINACK is fixed text, unlike SQL Server, which names itself.
        Body.BVarchar("SQL Server stand-in")
        Body.W.Write(New Byte() {15, 0, 7, &HD0})
        Token(&HAD, Body)
    End Sub

    ''' <summary>
    ''' Writes COLMETADATA and one ROW token per row of the reader's current result, and returns
    ''' the row count. On a failure midway nothing of this result stays in the buffer.
    ''' </summary>
    Public Function ResultSet(ByVal R As MySqlDataReader) As Long
        Dim Mark = Buffer.Length
        Try
            Dim N = R.FieldCount
            Dim Kinds(N - 1) As ColumnKind
            Dim Scales(N - 1) As Integer
            Dim Schema = R.GetSchemaTable()
            W.Write(CByte(&H81))
            W.Write(CUShort(N))
            For i = 0 To N - 1
                Dim T = R.GetFieldType(i)
                Kinds(i) = ColumnKind.Text
                If R.GetDataTypeName(i) = "BIT" OrElse T Is GetType(Boolean) Then
                    Kinds(i) = ColumnKind.Bit
                ElseIf T Is GetType(SByte) OrElse T Is GetType(Byte) OrElse T Is GetType(Short) OrElse T Is GetType(UShort) OrElse T Is GetType(Integer) Then
                    Kinds(i) = ColumnKind.Int
                ElseIf T Is GetType(UInteger) OrElse T Is GetType(Long) OrElse T Is GetType(ULong) Then
                    Kinds(i) = ColumnKind.BigInt
                ElseIf T Is GetType(Single) Then
                    Kinds(i) = ColumnKind.Real
                ElseIf T Is GetType(Double) Then
                    Kinds(i) = ColumnKind.Float
                ElseIf T Is GetType(Decimal) Then
                    Kinds(i) = ColumnKind.Dec
                    Dim S = Schema.Rows(i)("NumericScale")
                    Scales(i) = If(IsDBNull(S), 0, Math.Min(CInt(S), 28))
                ElseIf T Is GetType(DateTime) Then
                    Kinds(i) = ColumnKind.DateTime
                ElseIf T Is GetType(Byte()) Then
                    Kinds(i) = ColumnKind.Binary
                End If
                W.Write(0)                 ' user type
                ' Every column is flagged nullable, and all text and binary columns are declared
                ' as (max) types. Text columns also carry one fixed collation. SQL Server
                ' describes each column by its declared nullability, type, length and collation.
                W.Write(CUShort(1))        ' nullable
                Select Case Kinds(i)
                    Case ColumnKind.Text : W.Write(CByte(&HE7)) : W.Write(&HFFFFUS) : W.Write(Collation)
                    Case ColumnKind.Int : W.Write(New Byte() {&H26, 4})
                    Case ColumnKind.BigInt : W.Write(New Byte() {&H26, 8})
                    Case ColumnKind.Bit : W.Write(New Byte() {&H68, 1})
                    Case ColumnKind.Real : W.Write(New Byte() {&H6D, 4})
                    Case ColumnKind.Float : W.Write(New Byte() {&H6D, 8})
                    ' The precision is always written as 38, whatever the source column declares,
                    ' unlike SQL Server, which reports the column's declared precision.
                    Case ColumnKind.Dec : W.Write(New Byte() {&H6A, 17, 38, CByte(Scales(i))})
                    Case ColumnKind.DateTime : W.Write(New Byte() {&H6F, 8})
                    Case ColumnKind.Binary : W.Write(CByte(&HA5)) : W.Write(&HFFFFUS)
                End Select
                BVarchar(R.GetName(i))
            Next
            Dim Rows As Long = 0
            While R.Read()
                W.Write(CByte(&HD1))
                For i = 0 To N - 1
                    Value(Kinds(i), Scales(i), R.GetValue(i))
                Next
                Rows += 1
            End While
            Return Rows
        Catch
            Buffer.SetLength(Mark)
            Buffer.Position = Mark
            Throw
        End Try
    End Function

    Private Sub Value(ByVal Kind As ColumnKind, ByVal Scale As Integer, ByVal V As Object)
        If IsDBNull(V) Then
            If Kind = ColumnKind.Text OrElse Kind = ColumnKind.Binary Then W.Write(ULong.MaxValue) Else W.Write(CByte(0))
            Return
        End If
        Select Case Kind
            Case ColumnKind.Text
                Plp(Encoding.Unicode.GetBytes(Convert.ToString(V, CultureInfo.InvariantCulture)))
            Case ColumnKind.Binary
                Plp(DirectCast(V, Byte()))
            Case ColumnKind.Int
                W.Write(CByte(4)) : W.Write(Convert.ToInt32(V))
            Case ColumnKind.BigInt
                W.Write(CByte(8)) : W.Write(Convert.ToInt64(V))
            Case ColumnKind.Bit
                W.Write(CByte(1)) : W.Write(CByte(If(Convert.ToUInt64(V) <> 0, 1, 0)))
            Case ColumnKind.Real
                W.Write(CByte(4)) : W.Write(CSng(V))
            Case ColumnKind.Float
                W.Write(CByte(8)) : W.Write(CDbl(V))
            Case ColumnKind.Dec
                Dim D = CDec(V)
                Dim Mantissa = Decimal.GetBits(Decimal.Truncate(Math.Abs(Math.Round(D, Scale)) * CDec(Math.Pow(10, Scale))))
                W.Write(CByte(17))
                W.Write(CByte(If(D < 0, 0, 1)))
                W.Write(Mantissa(0)) : W.Write(Mantissa(1)) : W.Write(Mantissa(2)) : W.Write(0)
            Case ColumnKind.DateTime
                Dim D = CDate(V)
                Dim Days = CInt((D.Date - Day0).TotalDays)
                Dim Ticks = CLng(Math.Round(D.TimeOfDay.TotalMilliseconds * 0.3))
                If Ticks >= 25920000 Then Days += 1 : Ticks = 0
                W.Write(CByte(8)) : W.Write(Days) : W.Write(CUInt(Ticks))
        End Select
    End Sub

    ' A value of a (max) type: total length, one chunk, terminator.
    Private Sub Plp(ByVal B As Byte())
        W.Write(CULng(B.Length))
        If B.Length > 0 Then W.Write(B.Length) : W.Write(B)
        W.Write(0)
    End Sub

End Class
