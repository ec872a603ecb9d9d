' Stand-in for SQL Server: one client session. Reads TDS requests (PRELOGIN, LOGIN7, SQL batch, RPC sp_executesql,
' transaction manager, attention) and answers with TDS 7.4 tokens; the statements run on MariaDB (MySqlConnector).

Friend Class TdsSession
    ' packet types
    Private Const PktSqlBatch As Integer = 1, PktRpc As Integer = 3, PktReply As Integer = 4, PktAttention As Integer = 6
    Private Const PktTransMgr As Integer = 14, PktLogin7 As Integer = 16, PktPrelogin As Integer = 18
    ' DONE status bits and tokens
    Private Const DoneMore As Integer = 1, DoneError As Integer = 2, DoneCount As Integer = &H10, DoneAttn As Integer = &H20
    Private Const TokDone As Integer = &HFD, TokDoneProc As Integer = &HFE, TokDoneInProc As Integer = &HFF

    Private ReadOnly _client As TcpClient
    Private ReadOnly _stream As NetworkStream
    Private ReadOnly _spid As Integer
    Private _packetSize As Integer = 4096
    Private _packetId As Integer
    Private _my As MySqlConnection
    Private _database As String = ""
    Private _loginDatabase As String = ""
    Private _tranId As Long
    Private _tranCount As Long
    Private _noCount As Boolean

    Public Sub New(client As TcpClient, spid As Integer)
        _client = client
        _client.NoDelay = True
        _stream = client.GetStream()
        _spid = spid
    End Sub

    Public Sub Run()
        Try
            Do
                Dim status As Integer
                Dim type As Integer
                Dim payload As Byte() = ReadMessage(type, status)
                If payload Is Nothing Then Exit Do
                ' Either reset bit (0x08 or 0x10) rolls back an open transaction and returns to
                ' the login database, whereas SQL Server keeps the transaction when only 0x10
                ' (reset but skip the transaction) is set.
                If (status And &H18) <> 0 Then ResetSession()
                Try
                    Select Case type
                        Case PktPrelogin : SendPrelogin()
                        Case PktLogin7 : Login(payload)
                        Case PktSqlBatch : SqlBatch(payload)
                        Case PktRpc : Rpc(payload)
                        Case PktTransMgr : TransactionManager(payload)
                        Case PktAttention
                            Dim buf As New TdsBuf()
                            ' The attention is only acknowledged. Requests run one at a time on
                            ' this thread, so the earlier request has already finished when it is
                            ' read, whereas SQL Server cancels a request that is still running.
                            WriteDone(buf, TokDone, DoneAttn, 0, 0)
                            Send(buf)
                        Case Else
                            Log(_spid & " unsupported packet type " & type)
                            Exit Do
                    End Select
                Catch ex As Exception When Not TypeOf ex Is IOException AndAlso Not TypeOf ex Is SocketException
                    ' a request the stand-in cannot read or run: answered with an error, the session goes on
                    Log(_spid & " request failed: " & ex.ToString())
                    Dim buf As New TdsBuf()
                    WriteError(buf, 50000, ex.Message, 16)
                    WriteDone(buf, TokDone, DoneError, 0, 0)
                    Send(buf)
                End Try
            Loop
        Catch ex As Exception
            Log(_spid & " session ended: " & ex.GetType().Name & ": " & ex.Message)
        Finally
            Try
                If _my IsNot Nothing Then _my.Dispose()
            Catch
            End Try
            _client.Close()
        End Try
    End Sub

    ' ---------- packets ----------

    Private Function ReadFully(n As Integer) As Byte()
        Dim a(n - 1) As Byte
        Dim got As Integer = 0
        While got < n
            Dim k As Integer = _stream.Read(a, got, n - got)
            If k <= 0 Then Return Nothing
            got += k
        End While
        Return a
    End Function

    ''' <summary>Reads packets up to the end of the message; Nothing when the client has gone.</summary>
    Private Function ReadMessage(ByRef type As Integer, ByRef firstStatus As Integer) As Byte()
        Dim ms As New MemoryStream()
        Dim first As Boolean = True
        Do
            Dim h As Byte() = ReadFully(8)
            If h Is Nothing Then Return Nothing
            Dim len As Integer = (CInt(h(2)) << 8) Or h(3)
            If first Then type = h(0) : firstStatus = h(1) : first = False
            If len > 8 Then
                Dim body As Byte() = ReadFully(len - 8)
                If body Is Nothing Then Return Nothing
                ms.Write(body, 0, body.Length)
            End If
            If (h(1) And 1) <> 0 Then Exit Do
        Loop
        Return ms.ToArray()
    End Function

    Private Sub Send(buf As TdsBuf)
        Dim data As Byte() = buf.ToArray()
        Dim max As Integer = _packetSize - 8
        Dim off As Integer = 0
        Do
            Dim n As Integer = Math.Min(max, data.Length - off)
            Dim last As Boolean = off + n >= data.Length
            Dim pkt(n + 7) As Byte
            pkt(0) = PktReply
            pkt(1) = If(last, CByte(1), CByte(0))
            pkt(2) = CByte((n + 8) >> 8) : pkt(3) = CByte((n + 8) And &HFF)
            pkt(4) = CByte(_spid >> 8) : pkt(5) = CByte(_spid And &HFF)
            _packetId = (_packetId + 1) And &HFF
            pkt(6) = CByte(_packetId)
            Array.Copy(data, off, pkt, 8, n)
            _stream.Write(pkt, 0, pkt.Length)
            off += n
            If last Then Exit Do
        Loop
        _stream.Flush()
    End Sub

    ' ---------- PRELOGIN / LOGIN7 ----------

    Private Sub SendPrelogin()
        ' options: VERSION, ENCRYPTION (not supported), INSTOPT, THREADID, MARS
        Dim opts As New List(Of Byte())
        opts.Add(New Byte() {12, 0, 7, &HD0, 0, 0})
        opts.Add(New Byte() {2})
        opts.Add(New Byte() {0})
        opts.Add(New Byte() {})
        opts.Add(New Byte() {0})
        Dim tokens As Integer() = {0, 1, 2, 3, 4}
        Dim buf As New TdsBuf()
        Dim offset As Integer = tokens.Length * 5 + 1
        For i As Integer = 0 To tokens.Length - 1
            buf.B(tokens(i))
            buf.B(offset >> 8) : buf.B(offset)
            buf.B(opts(i).Length >> 8) : buf.B(opts(i).Length)
            offset += opts(i).Length
        Next
        buf.B(&HFF)
        For Each o As Byte() In opts
            buf.Bytes(o)
        Next
        Send(buf)
    End Sub

    Private Sub Login(p As Byte())
        Dim requested As Integer = BitConverter.ToInt32(p, 8)
        Dim field = Function(at As Integer) As String
                        Dim off As Integer = BitConverter.ToUInt16(p, at)
                        Dim len As Integer = BitConverter.ToUInt16(p, at + 2)
                        Return Encoding.Unicode.GetString(p, off, len * 2)
                    End Function
        ' No password is read or checked, so any login succeeds if its database can be opened,
        ' unlike SQL Server, which rejects bad credentials with error 18456.
        Dim user As String = field(40)
        Dim app As String = field(48)
        Dim db As String = field(68)
        Log(_spid & " login user=" & user & " app=" & app & " database=" & db)
        Dim buf As New TdsBuf()
        Try
            OpenDatabase(db)
        Catch ex As Exception
            WriteError(buf, 4060, "Cannot open database """ & db & """ requested by the login. The login failed. (" & ex.Message & ")", 11)
            WriteDone(buf, TokDone, DoneError, 0, 0)
            Send(buf)
            Return
        End Try
        If requested >= 512 AndAlso requested <= 32767 Then _packetSize = requested
        _loginDatabase = If(db = "", "master", db)
        WriteEnvChange(buf, 1, _loginDatabase, "master")
        WriteEnvCollation(buf)
        WriteEnvChange(buf, 2, "us_english", "")
        ' LOGINACK
        Dim prog As String = "Microsoft SQL Server"
        buf.B(&HAD)
        buf.U16(1 + 4 + 1 + prog.Length * 2 + 4)
        buf.B(1)
        ' TDS 7.4 is reported whatever version the client asked for, whereas SQL Server
        ' acknowledges the version both sides agreed on.
        buf.Bytes(New Byte() {&H74, 0, 0, 4})
        buf.BVarChar(prog)
        buf.Bytes(New Byte() {12, 0, 7, &HD0})
        WriteEnvChange(buf, 4, CStr(_packetSize), "4096")
        WriteDone(buf, TokDone, 0, 0, 0)
        Send(buf)
    End Sub

    Private Shared Function IsSystemDatabase(db As String) As Boolean
        Select Case db.ToLowerInvariant()
            Case "", "master", "tempdb", "model", "msdb" : Return True
        End Select
        Return False
    End Function

    Private Sub OpenDatabase(db As String)
        Dim cs As New MySqlConnectionStringBuilder(MySqlBase)
        cs.Database = If(IsSystemDatabase(db), "", db)
        cs.AllowUserVariables = True
        cs.GuidFormat = MySqlGuidFormat.None
        cs.ConvertZeroDateTime = True
        cs.Pooling = False
        cs.DefaultCommandTimeout = 0
        cs.CharacterSet = "utf8mb4"
        cs.AllowLoadLocalInfile = False
        cs.NoBackslashEscapes = True
        Dim c As New MySqlConnection(cs.ConnectionString)
        c.Open()
        ' T-SQL string literals keep backslashes as they are.
        Using cmd As New MySqlCommand("SET SESSION sql_mode = 'NO_BACKSLASH_ESCAPES'", c)
            cmd.ExecuteNonQuery()
        End Using
        If _my IsNot Nothing Then _my.Dispose()
        _my = c
        _database = db
    End Sub

    Private Sub ResetSession()
        ' A pooled connection handed out again: drop any open transaction and go back to the login database.
        Try
            If _tranId <> 0 Then Exec("ROLLBACK")
            _tranId = 0
            _noCount = False
            If _loginDatabase <> "" AndAlso Not String.Equals(_database, _loginDatabase, StringComparison.OrdinalIgnoreCase) Then OpenDatabase(_loginDatabase)
        Catch ex As Exception
            Log(_spid & " reset: " & ex.Message)
        End Try
    End Sub

    Private Sub Exec(sql As String)
        Using cmd As New MySqlCommand(sql, _my)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ' ---------- transactions ----------

    Private Sub TransactionManager(p As Byte())
        Dim r As New TdsReader(p)
        r.SkipAllHeaders()
        Dim request As Integer = r.U16()
        Dim buf As New TdsBuf()
        Try
            Select Case request
                Case 5 ' begin
                    Dim iso As Integer = r.B()
                    SetIsolation(iso)
                    Exec("START TRANSACTION")
                    BeginTran(buf)
                Case 7, 8 ' commit, rollback
                    Dim name As String = If(r.AtEnd, "", r.BVarChar())
                    Dim flags As Integer = If(r.AtEnd, 0, r.B())
                    If request = 8 AndAlso name <> "" Then
                        Exec("ROLLBACK TO SAVEPOINT `" & name & "`")
                    Else
                        Exec(If(request = 7, "COMMIT", "ROLLBACK"))
                        EndTran(buf, If(request = 7, 9, 10))
                        If (flags And 1) <> 0 Then
                            SetIsolation(If(r.AtEnd, 0, r.B()))
                            Exec("START TRANSACTION")
                            BeginTran(buf)
                        End If
                    End If
                Case 9 ' save
                    Exec("SAVEPOINT `" & r.BVarChar() & "`")
            End Select
            WriteDone(buf, TokDone, 0, 0, 0)
        Catch ex As Exception
            WriteError(buf, MapError(If(TypeOf ex Is MySqlException, CType(ex, MySqlException).Number, 0)), ex.Message, 16)
            WriteDone(buf, TokDone, DoneError, 0, 0)
        End Try
        Send(buf)
    End Sub

    Private Sub SetIsolation(iso As Integer)
        ' In TDS, isolation level 5 is SNAPSHOT. MariaDB has no such level, so it runs here as
        ' REPEATABLE READ, not with SQL Server's row-versioned snapshot.
        Dim names As String() = {"", "READ UNCOMMITTED", "READ COMMITTED", "REPEATABLE READ", "SERIALIZABLE", "REPEATABLE READ"}
        If iso > 0 AndAlso iso < names.Length Then Exec("SET TRANSACTION ISOLATION LEVEL " & names(iso))
    End Sub

    Private Sub BeginTran(buf As TdsBuf)
        _tranCount += 1
        _tranId = (CLng(_spid) << 32) Or _tranCount
        buf.B(&HE3) : buf.U16(1 + 1 + 8 + 1) : buf.B(8)
        buf.B(8) : buf.I64(_tranId) : buf.B(0)
    End Sub

    Private Sub EndTran(buf As TdsBuf, envType As Integer)
        If _tranId = 0 Then Return
        buf.B(&HE3) : buf.U16(1 + 1 + 1 + 8) : buf.B(envType)
        buf.B(0) : buf.B(8) : buf.I64(_tranId)
        _tranId = 0
    End Sub

    ' ---------- SQL batch and RPC ----------

    Private Sub SqlBatch(p As Byte())
        Dim r As New TdsReader(p)
        r.SkipAllHeaders()
        Dim sql As String = Encoding.Unicode.GetString(p, r.Pos, p.Length - r.Pos)
        Dim buf As New TdsBuf()
        Dim ok As Boolean = RunSql(buf, sql, Nothing, TokDone)
        WriteDone(buf, TokDone, If(ok, 0, DoneError), 0, 0)
        Send(buf)
    End Sub

    Private Sub Rpc(p As Byte())
        Dim r As New TdsReader(p)
        r.SkipAllHeaders()
        Dim buf As New TdsBuf()
        Do
            Dim nameLen As Integer = r.U16()
            Dim procName As String
            If nameLen = &HFFFF Then
                Dim id As Integer = r.U16()
                ' Only the well-known procedure id 10 (sp_executesql) can run. Any other
                ' procedure, given by id or by name, gets error 2812 below, where SQL Server would
                ' execute it.
                procName = If(id = 10, "sp_executesql", "proc#" & id)
            Else
                procName = r.Chars(nameLen)
            End If
            r.U16() ' option flags
            Dim values As New List(Of KeyValuePair(Of String, Object))
            While Not r.AtEnd AndAlso r.Data(r.Pos) <> &H80 AndAlso r.Data(r.Pos) <> &HFF
                Dim pname As String = r.BVarChar()
                r.B() ' status flags
                values.Add(New KeyValuePair(Of String, Object)(pname, TdsTypes.ReadParam(r)))
            End While
            Dim ok As Boolean
            If procName.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) AndAlso values.Count > 0 Then
                Dim prms As New List(Of KeyValuePair(Of String, Object))
                ' Value 0 is the statement text and value 1 the parameter declaration. The
                ' declared types are not applied: each value is bound as MySqlConnector takes it
                ' from its .NET type, where SQL Server would convert it to the declared type.
                For i As Integer = 2 To values.Count - 1
                    prms.Add(values(i))
                Next
                ok = RunSql(buf, CStr(values(0).Value), prms, TokDoneInProc)
            Else
                WriteError(buf, 2812, "Could not find stored procedure '" & procName & "'.", 16)
                ok = False
            End If
            buf.B(&H79) : buf.I32(If(ok, 0, -6))
            WriteDone(buf, TokDoneProc, If(ok, 0, DoneError), 0, 0)
            If r.AtEnd Then Exit Do
            r.B() ' batch separator
        Loop Until r.AtEnd
        Send(buf)
    End Sub

    ''' <summary>Runs each statement of a T-SQL text on MariaDB, writing its results; False once one fails.</summary>
    Private Function RunSql(buf As TdsBuf, sql As String, prms As List(Of KeyValuePair(Of String, Object)), doneToken As Integer) As Boolean
        For Each stmt As String In Translator.Split(sql)
            Dim lower As String = stmt.Trim().ToLowerInvariant()
            Dim useDb As String = Translator.UseDatabase(stmt)
            Try
                If useDb IsNot Nothing Then
                    Dim old As String = If(_database = "", "master", _database)
                    OpenDatabase(useDb)
                    WriteEnvChange(buf, 1, useDb, old)
                    WriteDone(buf, doneToken, DoneMore, 0, 0)
                    Continue For
                End If
                If Translator.IsIgnoredSet(lower) Then
                    If lower.StartsWith("set nocount") Then _noCount = lower.EndsWith("on")
                    WriteDone(buf, doneToken, DoneMore, 0, 0)
                    Continue For
                End If
                If _my.State <> ConnectionState.Open Then OpenDatabase(_database) ' MariaDB was restarted
                Dim tran As Integer = Translator.TransactionStatement(lower)
                Dim mysql As String = Translator.Translate(stmt, AddressOf IsDateColumn)
                Log(_spid & " " & If(mysql = stmt.Trim(), mysql, stmt.Trim() & "  =>  " & mysql))
                Using cmd As New MySqlCommand(mysql, _my)
                    If prms IsNot Nothing Then
                        For Each kv As KeyValuePair(Of String, Object) In prms
                            cmd.Parameters.AddWithValue(kv.Key, kv.Value)
                        Next
                    End If
                    Using rd As MySqlDataReader = cmd.ExecuteReader()
                        Do
                            If rd.FieldCount > 0 Then
                                Dim n As Long = WriteResult(buf, rd)
                                WriteDone(buf, doneToken, DoneMore Or If(_noCount, 0, DoneCount), &HC1, n)
                            Else
                                Dim cur As Integer = Translator.CurCmd(lower)
                                Dim counted As Boolean = cur <> 0 AndAlso Not _noCount AndAlso rd.RecordsAffected >= 0
                                WriteDone(buf, doneToken, DoneMore Or If(counted, DoneCount, 0), cur, If(counted, rd.RecordsAffected, 0))
                            End If
                        Loop While rd.NextResult()
                    End Using
                End Using
                If tran = 1 Then
                    BeginTran(buf)
                ElseIf tran > 1 Then
                    EndTran(buf, If(tran = 2, 9, 10))
                End If
            Catch ex As Exception
                Dim number As Integer = If(TypeOf ex Is MySqlException, CType(ex, MySqlException).Number, 0)
                Log(_spid & " error " & number & ": " & ex.Message)
                WriteError(buf, MapError(number), ex.Message, 16)
                WriteDone(buf, doneToken, DoneError Or DoneMore, 0, 0)
                Return False
            End Try
        Next
        Return True
    End Function

    ''' <summary>Whether a table of the current database has a date or time column of that name.</summary>
    Private Function IsDateColumn(table As String, column As String) As Boolean
        Using cmd As New MySqlCommand("SELECT COUNT(*) FROM information_schema.COLUMNS WHERE TABLE_SCHEMA = DATABASE() AND TABLE_NAME = @t AND COLUMN_NAME = @c " &
                                      "AND DATA_TYPE IN ('date', 'datetime', 'timestamp')", _my)
            cmd.Parameters.AddWithValue("@t", table.ToLowerInvariant())
            cmd.Parameters.AddWithValue("@c", column)
            Return Convert.ToInt32(cmd.ExecuteScalar()) > 0
        End Using
    End Function

    Private Shared Function MapError(mysqlNumber As Integer) As Integer
        Select Case mysqlNumber
            Case 1062 : Return 2627 ' duplicate key
            Case 1451, 1452 : Return 547 ' foreign key
            Case 1146 : Return 208 ' invalid object name
            Case 1054 : Return 207 ' invalid column name
            Case 1064 : Return 102 ' syntax
            Case 1049 : Return 4060 ' cannot open database
            ' MariaDB errors with no mapping come back as 50000 plus their MariaDB number, not as
            ' the number SQL Server would raise for the same failure.
            Case Else : Return 50000 + mysqlNumber
        End Select
    End Function

    ' ---------- result tokens ----------

    ''' <summary>COLMETADATA and a ROW token per row; returns the number of rows.</summary>
    Private Function WriteResult(buf As TdsBuf, rd As MySqlDataReader) As Long
        Dim cols As List(Of TdsColumn) = TdsTypes.Describe(rd)
        buf.B(&H81) : buf.U16(cols.Count)
        For Each c As TdsColumn In cols
            buf.I32(0)
            buf.U16(&H9) ' nullable, updateable unknown
            TdsTypes.WriteTypeInfo(buf, c)
            buf.BVarChar(c.Name)
        Next
        Dim n As Long = 0
        While rd.Read()
            buf.B(&HD1)
            For i As Integer = 0 To cols.Count - 1
                Dim v As Object
                Try
                    v = rd.GetValue(i)
                Catch ex As Exception When TypeOf ex Is InvalidCastException OrElse TypeOf ex Is FormatException OrElse TypeOf ex Is MySqlConversionException
                    ' a value .NET cannot hold (an impossible date...): sent as NULL
                    v = DBNull.Value
                End Try
                TdsTypes.WriteValue(buf, cols(i), v)
            Next
            n += 1
        End While
        Return n
    End Function

    Friend Shared Sub WriteDone(buf As TdsBuf, token As Integer, status As Integer, curCmd As Integer, count As Long)
        buf.B(token) : buf.U16(status) : buf.U16(curCmd) : buf.I64(count)
    End Sub

    Private Sub WriteError(buf As TdsBuf, number As Integer, message As String, severity As Integer)
        Dim server As String = "SQLSTUB"
        If message.Length > 4000 Then message = message.Substring(0, 4000)
        buf.B(&HAA)
        buf.U16(4 + 1 + 1 + 2 + message.Length * 2 + 1 + server.Length * 2 + 1 + 4)
        buf.I32(number) : buf.B(1) : buf.B(severity)
        ' The state and the line number are always 1 and the procedure name is always empty, where
        ' SQL Server reports the real state and the place in the batch where the error arose.
        buf.UsVarChar(message) : buf.BVarChar(server) : buf.BVarChar("") : buf.I32(1)
    End Sub

    Private Shared Sub WriteEnvChange(buf As TdsBuf, type As Integer, newValue As String, oldValue As String)
        buf.B(&HE3)
        buf.U16(1 + 1 + newValue.Length * 2 + 1 + oldValue.Length * 2)
        buf.B(type) : buf.BVarChar(newValue) : buf.BVarChar(oldValue)
    End Sub

    Private Shared Sub WriteEnvCollation(buf As TdsBuf)
        buf.B(&HE3) : buf.U16(1 + 1 + 5 + 1) : buf.B(7)
        buf.B(5) : buf.Bytes(TdsTypes.Collation) : buf.B(0)
    End Sub
End Class
