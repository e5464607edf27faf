' Stands in for Microsoft SQL Server: one client connection. It answers PRELOGIN without
' encryption, hands the LOGIN7 user, password and database on to a MariaDB connection, runs SQL
' batches and sp_executesql calls there and sends back results, counts and errors as TDS 7.4.
Public Class TdsSession
    Private ReadOnly Client As TcpClient
    Private ReadOnly Net As NetworkStream
    Private ReadOnly Spid As Integer
    Private ReadOnly MariaDbServer As String
    Private ReadOnly MariaDbPort As Integer
    Private PacketSize As Integer = 4096
    Private PacketId As Byte
    Private Db As MySqlConnection

    Public Sub New(ByVal Client As TcpClient, ByVal Spid As Integer, ByVal MariaDbServer As String, ByVal MariaDbPort As Integer)
        Me.Client = Client
        Me.Net = Client.GetStream()
        Me.Spid = Spid
        Me.MariaDbServer = MariaDbServer
        Me.MariaDbPort = MariaDbPort
    End Sub

    Public Sub Run()
        Try
            Do
                Dim Type As Byte, Status As Byte
                Dim Message = ReadMessage(Type, Status)
                If Message Is Nothing Then Exit Do
                Dim W As New TdsWriter
                Select Case Type
                    Case &H12                           ' PRELOGIN
                        Send(PreLoginAnswer())
                        Continue Do
                    Case &H10                           ' LOGIN7
                        If Not Login(Message) Then Exit Do
                        Continue Do
                    Case &H1, &H3                       ' SQL batch, RPC
                        If (Status And &H18) <> 0 Then ResetSession(W)
                        Try
                            Dim Params As New List(Of KeyValuePair(Of String, Object))
                            Dim Text = If(Type = &H1, BatchText(Message), RpcText(Message, Params))
                            Execute(Text, Params, W, Type = &H3)
                        Catch ex As NotSupportedException
                            W.Error(50000, 16, ex.Message)
                            W.Done(TdsWriter.TokenDone, TdsWriter.DoneError, 0, 0)
                        End Try
                    Case &H6                            ' attention: the answer before it is already sent
                        W.Done(TdsWriter.TokenDone, TdsWriter.DoneAttention, 0, 0)
                    ' Transaction manager requests (type 14), which SqlClient sends for
                    ' BeginTransaction, Commit and Rollback, get this error here, whereas SQL
                    ' Server runs them.
                    Case Else
                        W.Error(50000, 16, "Request type " & Type & " is not supported.")
                        W.Done(TdsWriter.TokenDone, TdsWriter.DoneError, 0, 0)
                End Select
                Send(W.ToArray())
            Loop
        Catch ex As IOException
            ' the client closed the connection
        Catch ex As Exception
            Console.WriteLine(ex.ToString())
        Finally
            If Db IsNot Nothing Then Db.Dispose()
            Client.Close()
        End Try
    End Sub

    ' One message: the payloads of its packets up to the one marked end-of-message.
    Private Function ReadMessage(ByRef Type As Byte, ByRef Status As Byte) As Byte()
        Dim Body As New MemoryStream
        Dim Header(7) As Byte
        Do
            If Not ReadExact(Header) Then Return Nothing
            If Body.Length = 0 Then Type = Header(0) : Status = Header(1)
            Dim Payload(Header(2) * 256 + Header(3) - 9) As Byte
            If Not ReadExact(Payload) Then Return Nothing
            Body.Write(Payload, 0, Payload.Length)
        Loop While (Header(1) And 1) = 0
        Return Body.ToArray()
    End Function

    Private Function ReadExact(ByVal B As Byte()) As Boolean
        Dim Got = 0
        While Got < B.Length
            Dim N = Net.Read(B, Got, B.Length - Got)
            If N <= 0 Then Return False
            Got += N
        End While
        Return True
    End Function

    ' Sends a tabular-result message, split into packets of the negotiated size.
    Private Sub Send(ByVal Data As Byte())
        Dim Room = PacketSize - 8
        Dim Offset = 0
        Do
            Dim N = Math.Min(Room, Data.Length - Offset)
            Dim Last = Offset + N >= Data.Length
            Dim Packet(N + 7) As Byte
            Packet(0) = 4
            Packet(1) = CByte(If(Last, 1, 0))
            Packet(2) = CByte((N + 8) >> 8) : Packet(3) = CByte((N + 8) And 255)
            Packet(4) = CByte(Spid >> 8) : Packet(5) = CByte(Spid And 255)
            PacketId = CByte((PacketId + 1) And 255)
            Packet(6) = PacketId
            Array.Copy(Data, Offset, Packet, 8, N)
            Net.Write(Packet, 0, Packet.Length)
            Offset += N
            If Last Then Exit Do
        Loop
    End Sub

    ' VERSION, ENCRYPTION = not supported (so the login and all else travel in plain TDS), INSTOPT.
    Private Shared Function PreLoginAnswer() As Byte()
        Return New Byte() {0, 0, 16, 0, 6, 1, 0, 22, 0, 1, 2, 0, 23, 0, 1, &HFF, 15, 0, 7, &HD0, 0, 0, 2, 0}
    End Function

    Private Shared Function LoginText(ByVal B As Byte(), ByVal At As Integer) As String
        Return Encoding.Unicode.GetString(B, BitConverter.ToUInt16(B, At), BitConverter.ToUInt16(B, At + 2) * 2)
    End Function

    Private Function Login(ByVal B As Byte()) As Boolean
        PacketSize = Math.Max(512, Math.Min(32767, BitConverter.ToInt32(B, 8)))
        Dim User = LoginText(B, 40)
        Dim Database = LoginText(B, 68)
        ' The password travels with each byte's nibbles swapped and XORed with A5.
        Dim Pw = New Byte(BitConverter.ToUInt16(B, 46) * 2 - 1) {}
        For i = 0 To Pw.Length - 1
            Dim X = B(BitConverter.ToUInt16(B, 44) + i) Xor &HA5
            Pw(i) = CByte(((X And &HF) << 4) Or (X >> 4))
        Next
        Dim W As New TdsWriter
        Try
            Dim Cs As New MySqlConnectionStringBuilder With {.Server = MariaDbServer, .Port = CUInt(MariaDbPort),
                .UserID = User, .Password = Encoding.Unicode.GetString(Pw), .Database = Database, .Pooling = False,
                .TreatTinyAsBoolean = False, .GuidFormat = MySqlGuidFormat.None, .ConvertZeroDateTime = True,
                .DefaultCommandTimeout = 0, .NoBackslashEscapes = True}
            Db = New MySqlConnection(Cs.ConnectionString)
            Db.Open()
            SessionSetup()
        Catch ex As MySqlException
            If ex.Number = 1049 Then
                W.Error(4060, 11, "Cannot open database """ & Database & """ requested by the login. The login failed.")
            Else
                W.Error(18456, 14, "Login failed for user '" & User & "'.")
            End If
            W.Done(TdsWriter.TokenDone, TdsWriter.DoneError, 0, 0)
            Send(W.ToArray())
            Return False
        End Try
        W.LoginAck()
        W.EnvChange(1, Database, "master")
        W.Collations()
        W.EnvChange(4, PacketSize.ToString(), "4096")
        W.Done(TdsWriter.TokenDone, 0, 0, 0)
        Send(W.ToArray())
        Return True
    End Function

    ' SQL Server takes backslashes in literals as plain characters.
    Private Sub SessionSetup()
        Using Cmd As New MySqlCommand("SET sql_mode=CONCAT(@@sql_mode,',NO_BACKSLASH_ESCAPES')", Db)
            Cmd.ExecuteNonQuery()
        End Using
    End Sub

    ' SqlClient flags the first request on a connection taken from its pool (sp_reset_connection).
    Private Sub ResetSession(ByVal W As TdsWriter)
        Dim Database = Db.Database
        Db.ResetConnectionAsync().AsTask().Wait()
        If Database <> "" Then Db.ChangeDatabase(Database)
        SessionSetup()
        W.EnvChangeBytes(18, New Byte() {})
    End Sub

    ' A batch: ALL_HEADERS, then the text.
    Private Shared Function BatchText(ByVal B As Byte()) As String
        Dim Pos = BitConverter.ToInt32(B, 0)
        Return Encoding.Unicode.GetString(B, Pos, B.Length - Pos)
    End Function

    ' An RPC of sp_executesql, which SqlClient names by its procedure id (10): the statement, the
    ' declarations, then the values of the @parameters.
    Private Shared Function RpcText(ByVal B As Byte(), ByVal Params As List(Of KeyValuePair(Of String, Object))) As String
        Dim Pos = BitConverter.ToInt32(B, 0)
        ' SQL Server runs any procedure named in an RPC, but here only sp_executesql is accepted,
        ' so a command of CommandType.StoredProcedure gets this error.
        If BitConverter.ToUInt16(B, Pos) <> &HFFFF OrElse BitConverter.ToUInt16(B, Pos + 2) <> 10 Then Throw New NotSupportedException("Only sp_executesql can be called.")
        Pos += 6
        Dim Values As New List(Of KeyValuePair(Of String, Object))
        While Pos < B.Length AndAlso B(Pos) < &H80
            Dim ParamName = Encoding.Unicode.GetString(B, Pos + 1, B(Pos) * 2)
            Pos += 1 + B(Pos) * 2 + 1
            Values.Add(New KeyValuePair(Of String, Object)(ParamName, ReadValue(B, Pos)))
        End While
        For i = 2 To Values.Count - 1
            Params.Add(Values(i))
        Next
        Return CStr(Values(0).Value)
    End Function

    ' TYPE_INFO and value of one parameter, for the types that Parameters.AddWithValue sends.
    Private Shared Function ReadValue(ByVal B As Byte(), ByRef Pos As Integer) As Object
        Dim Type = B(Pos)
        Pos += 1
        Select Case Type
            Case &H26, &H68, &H6D, &H6F, &H6A, &H6C      ' INTN, BITN, FLTN, DATETIMN, DECIMALN, NUMERICN
                Dim Scale As Integer = 0
                If Type = &H6A OrElse Type = &H6C Then Scale = B(Pos + 2) : Pos += 2
                Pos += 1
                Dim N = B(Pos)
                Pos += 1
                Dim At = Pos
                Pos += N
                If N = 0 Then Return DBNull.Value
                Select Case Type
                    Case &H26
                        Select Case N
                            Case 1 : Return B(At)
                            Case 2 : Return BitConverter.ToInt16(B, At)
                            Case 4 : Return BitConverter.ToInt32(B, At)
                            Case Else : Return BitConverter.ToInt64(B, At)
                        End Select
                    Case &H68 : Return B(At) <> 0
                    Case &H6D : Return If(N = 4, CDbl(BitConverter.ToSingle(B, At)), BitConverter.ToDouble(B, At))
                    Case &H6F
                        If N = 4 Then Return New DateTime(1900, 1, 1).AddDays(BitConverter.ToUInt16(B, At)).AddMinutes(BitConverter.ToUInt16(B, At + 2))
                        Return New DateTime(1900, 1, 1).AddDays(BitConverter.ToInt32(B, At)).AddMilliseconds(Math.Round(BitConverter.ToUInt32(B, At + 4) * 10.0 / 3.0))
                    Case Else
                        Dim Bits(3) As Integer
                        For k = 0 To Math.Min(3, (N - 1) \ 4) - 1
                            Bits(k) = BitConverter.ToInt32(B, At + 1 + k * 4)
                        Next
                        Return New Decimal(Bits(0), Bits(1), Bits(2), B(At) = 0, CByte(Scale))
                End Select
            Case &HE7, &HEF                               ' NVARCHAR, NCHAR
                Dim Max = BitConverter.ToUInt16(B, Pos)
                Pos += 7
                If Max = &HFFFF Then
                    Dim Total = BitConverter.ToUInt64(B, Pos)
                    Pos += 8
                    If Total = ULong.MaxValue Then Return DBNull.Value
                    Dim Text As New MemoryStream
                    Do
                        Dim Chunk = BitConverter.ToInt32(B, Pos)
                        Pos += 4
                        If Chunk = 0 Then Exit Do
                        Text.Write(B, Pos, Chunk)
                        Pos += Chunk
                    Loop
                    Return Encoding.Unicode.GetString(Text.ToArray())
                End If
                Dim Length = BitConverter.ToUInt16(B, Pos)
                Pos += 2
                If Length = &HFFFF Then Return DBNull.Value
                Pos += Length
                Return Encoding.Unicode.GetString(B, Pos - Length, Length)
        End Select
        ' Types outside the list above, such as VARBINARY, DATE or DATETIME2, give this error,
        ' where SQL Server accepts them.
        Throw New NotSupportedException("Parameter type " & Type & " is not supported.")
    End Function

    ''' <summary>
    ''' Runs each statement of the text on MariaDB. Every result gets COLMETADATA, its rows and a
    ''' DONE with the row count; a statement that changes rows gets a DONE with MariaDB's count,
    ''' which is what ExecuteNonQuery adds up. An error stops the batch and goes back as an ERROR
    ''' token, which SqlClient raises as SqlException.
    ''' </summary>
    Private Sub Execute(ByVal Text As String, ByVal Params As List(Of KeyValuePair(Of String, Object)), ByVal W As TdsWriter, ByVal IsRpc As Boolean)
        Dim Token = If(IsRpc, TdsWriter.TokenDoneInProc, TdsWriter.TokenDone)
        Dim Status = 0
        ' Any error here ends the rest of the batch, whereas SQL Server goes on to the next
        ' statement after statement-level errors such as a constraint violation while XACT_ABORT
        ' is off.
        Try
            For Each Statement In SqlRewriter.Rewrite(Text)
                Using Cmd As New MySqlCommand(Statement, Db)
                    For Each P In Params
                        Cmd.Parameters.AddWithValue(P.Key, P.Value)
                    Next
                    Using R = Cmd.ExecuteReader()
                        Do
                            If R.FieldCount > 0 Then W.Done(Token, TdsWriter.DoneMore Or TdsWriter.DoneCount, &HC1, W.ResultSet(R))
                        Loop While R.NextResult()
                        If R.RecordsAffected >= 0 Then W.Done(Token, TdsWriter.DoneMore Or TdsWriter.DoneCount, CurCmd(Statement), R.RecordsAffected)
                    End Using
                End Using
            Next
        Catch ex As MySqlException
            ' SqlException.Number gets MariaDB's error number, not SQL Server's: a duplicate key
            ' gives 1062 here, and 2627 or 2601 on SQL Server.
            W.Error(ex.Number, 16, ex.Message)
            Status = TdsWriter.DoneError
        Catch ex As Exception
            W.Error(50000, 16, ex.Message)
            Status = TdsWriter.DoneError
        End Try
        W.Done(If(IsRpc, TdsWriter.TokenDoneProc, TdsWriter.TokenDone), Status, 0, 0)
    End Sub

    ' The statement kind that a DONE token names; SqlClient counts all but SELECT (C1).
    Private Shared Function CurCmd(ByVal Statement As String) As Integer
        Select Case Statement.TrimStart().Split(" "c, "("c)(0).ToUpperInvariant()
            Case "SELECT" : Return &HC1
            Case "INSERT" : Return &HC3
            Case "DELETE" : Return &HC4
            Case "UPDATE" : Return &HC5
        End Select
        Return &HE0
    End Function

End Class
