' Stand-in for SQL Server: turns the T-SQL the programs send into MariaDB SQL. Only what the programs' own SQL uses and
' MariaDB rejects: [brackets], dbo. prefixes, TOP n, ISNULL/LEN/GETDATE/CHARINDEX/IIF/ISDATE/DATEADD/DATEDIFF/DATEPART,
' CAST/CONVERT types (NUMERIC, VARCHAR, INT...), '+' on strings, @@IDENTITY/SCOPE_IDENTITY(), ALTER COLUMN, SELECT INTO,
' IF EXISTS (...) DROP TABLE, DELETE without FROM, WITH (NOLOCK), sysdatabases, 'dd/MM/yyyy' dates compared or written into
' date columns.

Friend Module Translator

    Private Enum TK
        Space
        Str
        Ident
        QIdent
        Num
        Var
        Op
    End Enum

    Private Class Node
        Public Kind As TK
        Public Text As String
        ''' <summary>Items between "(" and ")" when this node is a parenthesised group.</summary>
        Public Items As List(Of Node)

        Public ReadOnly Property IsGroup As Boolean
            Get
                Return Items IsNot Nothing
            End Get
        End Property

        Public Function IsWord(ParamArray words As String()) As Boolean
            If Items IsNot Nothing OrElse (Kind <> TK.Ident) Then Return False
            For Each w As String In words
                If String.Equals(Text, w, StringComparison.OrdinalIgnoreCase) Then Return True
            Next
            Return False
        End Function

        Public Function IsOp(s As String) As Boolean
            Return Items Is Nothing AndAlso Kind = TK.Op AndAlso Text = s
        End Function
    End Class

    Private Function Tok(kind As TK, text As String) As Node
        Return New Node With {.Kind = kind, .Text = text}
    End Function

    Private Function Grp(items As List(Of Node)) As Node
        Return New Node With {.Kind = TK.Op, .Text = "()", .Items = items}
    End Function

    ' ---------- tokens ----------

    Private Function Tokenize(s As String) As List(Of Node)
        Dim list As New List(Of Node)
        Dim i As Integer = 0
        While i < s.Length
            Dim c As Char = s(i)
            Dim start As Integer = i
            If Char.IsWhiteSpace(c) Then
                While i < s.Length AndAlso Char.IsWhiteSpace(s(i)) : i += 1 : End While
                list.Add(Tok(TK.Space, s.Substring(start, i - start)))
            ElseIf c = "-"c AndAlso i + 1 < s.Length AndAlso s(i + 1) = "-"c Then
                While i < s.Length AndAlso s(i) <> ControlChars.Lf : i += 1 : End While
                list.Add(Tok(TK.Space, " "))
            ElseIf c = "/"c AndAlso i + 1 < s.Length AndAlso s(i + 1) = "*"c Then
                Dim e As Integer = s.IndexOf("*/", i + 2)
                i = If(e < 0, s.Length, e + 2)
                list.Add(Tok(TK.Space, " "))
            ElseIf c = "'"c OrElse ((c = "N"c OrElse c = "n"c) AndAlso i + 1 < s.Length AndAlso s(i + 1) = "'"c) Then
                If c <> "'"c Then i += 1
                i += 1
                While i < s.Length
                    If s(i) = "'"c Then
                        If i + 1 < s.Length AndAlso s(i + 1) = "'"c Then i += 2 : Continue While
                        i += 1 : Exit While
                    End If
                    i += 1
                End While
                list.Add(Tok(TK.Str, s.Substring(start, i - start)))
            ElseIf c = "["c Then
                Dim e As Integer = s.IndexOf("]"c, i + 1)
                If e < 0 Then e = s.Length - 1
                list.Add(Tok(TK.QIdent, s.Substring(i + 1, e - i - 1)))
                i = e + 1
            ElseIf c = "`"c OrElse c = """"c Then
                Dim e As Integer = s.IndexOf(c, i + 1)
                If e < 0 Then e = s.Length - 1
                list.Add(Tok(If(c = "`"c, TK.QIdent, TK.Str), If(c = "`"c, s.Substring(i + 1, e - i - 1), s.Substring(i, e - i + 1))))
                i = e + 1
            ElseIf c = "@"c Then
                i += 1
                While i < s.Length AndAlso (Char.IsLetterOrDigit(s(i)) OrElse s(i) = "_"c OrElse s(i) = "@"c OrElse s(i) = "#"c OrElse s(i) = "$"c) : i += 1 : End While
                list.Add(Tok(TK.Var, s.Substring(start, i - start)))
            ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso i + 1 < s.Length AndAlso Char.IsDigit(s(i + 1))) Then
                If c = "0"c AndAlso i + 1 < s.Length AndAlso (s(i + 1) = "x"c OrElse s(i + 1) = "X"c) Then i += 2
                While i < s.Length AndAlso (Char.IsDigit(s(i)) OrElse s(i) = "."c OrElse (i > start + 1 AndAlso (s(start + 1) = "x"c OrElse s(start + 1) = "X"c) AndAlso Uri.IsHexDigit(s(i)))) : i += 1 : End While
                If i + 1 < s.Length AndAlso (s(i) = "e"c OrElse s(i) = "E"c) AndAlso (Char.IsDigit(s(i + 1)) OrElse s(i + 1) = "-"c OrElse s(i + 1) = "+"c) Then
                    i += 2
                    While i < s.Length AndAlso Char.IsDigit(s(i)) : i += 1 : End While
                End If
                list.Add(Tok(TK.Num, s.Substring(start, i - start)))
                ' T-SQL reads "154751and" as a number and a keyword; MariaDB needs the space
                If i < s.Length AndAlso (Char.IsLetter(s(i)) OrElse s(i) = "_"c) Then list.Add(Tok(TK.Space, " "))
            ElseIf Char.IsLetter(c) OrElse c = "_"c OrElse c = "#"c Then
                While i < s.Length AndAlso (Char.IsLetterOrDigit(s(i)) OrElse s(i) = "_"c OrElse s(i) = "#"c OrElse s(i) = "$"c) : i += 1 : End While
                list.Add(Tok(TK.Ident, s.Substring(start, i - start)))
            Else
                Dim two As String = If(i + 1 < s.Length, s.Substring(i, 2), "")
                If two = "<>" OrElse two = ">=" OrElse two = "<=" OrElse two = "!=" Then
                    i += 2 : list.Add(Tok(TK.Op, two))
                Else
                    i += 1 : list.Add(Tok(TK.Op, c.ToString()))
                End If
            End If
        End While
        Return list
    End Function

    ''' <summary>Nests the tokens by parentheses; Nothing when they do not balance.</summary>
    Private Function Nest(tokens As List(Of Node)) As List(Of Node)
        Dim stack As New Stack(Of List(Of Node))
        Dim cur As New List(Of Node)
        For Each t As Node In tokens
            If t.IsOp("(") Then
                stack.Push(cur) : cur = New List(Of Node)
            ElseIf t.IsOp(")") Then
                If stack.Count = 0 Then Return Nothing
                Dim g As Node = Grp(cur)
                cur = stack.Pop() : cur.Add(g)
            Else
                cur.Add(t)
            End If
        Next
        Return If(stack.Count = 0, cur, Nothing)
    End Function

    Private Function Render(items As List(Of Node)) As String
        Dim sb As New StringBuilder()
        For Each n As Node In items
            If n.IsGroup Then
                sb.Append("(").Append(Render(n.Items)).Append(")")
            ElseIf n.Kind = TK.QIdent Then
                sb.Append("`").Append(n.Text.Replace("`", "``")).Append("`")
            Else
                sb.Append(n.Text)
            End If
        Next
        Return sb.ToString()
    End Function

    ''' <summary>Index of the next non-space node at or after i (items.Count when none).</summary>
    Private Function NextAt(items As List(Of Node), i As Integer) As Integer
        While i < items.Count AndAlso items(i).Kind = TK.Space AndAlso Not items(i).IsGroup : i += 1 : End While
        Return i
    End Function

    Private Function PrevAt(items As List(Of Node), i As Integer) As Integer
        While i >= 0 AndAlso items(i).Kind = TK.Space AndAlso Not items(i).IsGroup : i -= 1 : End While
        Return i
    End Function

    ''' <summary>Splits a group's items at top-level commas.</summary>
    Private Function Args(items As List(Of Node)) As List(Of List(Of Node))
        Dim res As New List(Of List(Of Node))
        Dim cur As New List(Of Node)
        For Each n As Node In items
            If n.IsOp(",") Then
                res.Add(cur) : cur = New List(Of Node)
            Else
                cur.Add(n)
            End If
        Next
        res.Add(cur)
        Return res
    End Function

    Private Function Trimmed(items As List(Of Node)) As String
        Return Render(items).Trim()
    End Function

    Private Function Raw(text As String) As Node
        Return Tok(TK.Op, text)
    End Function

    ' ---------- statements ----------

    ''' <summary>The statements of a batch, split at top-level semicolons.</summary>
    Public Function Split(sql As String) As List(Of String)
        Dim res As New List(Of String)
        Dim sb As New StringBuilder()
        For Each t As Node In Tokenize(sql)
            If t.IsOp(";") Then
                If sb.ToString().Trim() <> "" Then res.Add(sb.ToString())
                sb.Clear()
            ElseIf t.Kind = TK.QIdent Then
                sb.Append("[").Append(t.Text).Append("]")
            Else
                sb.Append(t.Text)
            End If
        Next
        If sb.ToString().Trim() <> "" Then res.Add(sb.ToString())
        Return res
    End Function

    Public Function UseDatabase(stmt As String) As String
        Dim m As Match = Regex.Match(stmt, "^\s*USE\s+\[?([^\]\s]+)\]?\s*$", RegexOptions.IgnoreCase)
        Return If(m.Success, m.Groups(1).Value, Nothing)
    End Function

    ''' <summary>SET options MariaDB has no use for (answered without running anything).</summary>
    Public Function IsIgnoredSet(lower As String) As Boolean
        ' IDENTITY_INSERT and XACT_ABORT are among the options dropped. Explicit values into an
        ' identity column are therefore never refused, and an error never rolls the transaction
        ' back, as SQL Server does with those options OFF and ON.
        Return Regex.IsMatch(lower, "^set\s+(nocount|dateformat|datefirst|language|ansi_\w+|quoted_identifier|arithabort|arithignore|concat_null_yields_null|fmtonly|no_browsetable|identity_insert|textsize|xact_abort|implicit_transactions|numeric_roundabort|deadlock_priority|lock_timeout|statistics|rowcount\s+0)\b")
    End Function

    ''' <summary>1 begin, 2 commit, 3 rollback (of a whole transaction), 0 otherwise.</summary>
    Public Function TransactionStatement(lower As String) As Integer
        ' Named forms such as ROLLBACK TRAN name or a savepoint fall through to 0, while SQL
        ' Server accepts named transactions and savepoints.
        If Regex.IsMatch(lower, "^begin\s+tran(saction)?\b") Then Return 1
        If Regex.IsMatch(lower, "^commit(\s+(tran(saction)?|work))?\s*$") Then Return 2
        If Regex.IsMatch(lower, "^rollback(\s+(tran(saction)?|work))?\s*$") Then Return 3
        Return 0
    End Function

    ''' <summary>The TDS current-command code a DONE token carries for the statement (0: no row count).</summary>
    Public Function CurCmd(lower As String) As Integer
        Dim m As Match = Regex.Match(lower, "^\(*\s*(\w+)")
        Select Case If(m.Success, m.Groups(1).Value, "")
            Case "select" : Return &HC1
            Case "insert" : Return &HC3
            Case "delete" : Return &HC4
            Case "update" : Return &HC5
        End Select
        Return 0
    End Function

    ''' <summary>One T-SQL statement as MariaDB SQL; isDateColumn(table, column) tells which columns hold dates.</summary>
    Public Function Translate(stmt As String, Optional isDateColumn As Func(Of String, String, Boolean) = Nothing) As String
        Dim lower As String = stmt.Trim().ToLowerInvariant()
        Select Case TransactionStatement(lower)
            ' SQL Server nests BEGIN TRAN by raising @@TRANCOUNT, while MariaDB's START
            ' TRANSACTION commits any transaction already open.
            Case 1 : Return "START TRANSACTION"
            Case 2 : Return "COMMIT"
            Case 3 : Return "ROLLBACK"
        End Select
        Try
            Dim items As List(Of Node) = Nest(Tokenize(stmt))
            ' Unbalanced parentheses leave the statement untranslated for MariaDB to reject or
            ' run, where SQL Server reports a syntax error.
            If items Is Nothing Then Return stmt
            items = Statement(items)
            Rewrite(items)
            If isDateColumn IsNot Nothing Then WrittenDates(items, isDateColumn)
            Return Render(items).Trim()
        Catch ex As Exception
            Log("translation failed (" & ex.Message & "), statement sent as it is")
            Return stmt
        End Try
    End Function

    Private Function Statement(items As List(Of Node)) As List(Of Node)
        Dim i0 As Integer = NextAt(items, 0)
        If i0 >= items.Count Then Return items
        ' IF [NOT] EXISTS (...) DROP TABLE x / CREATE TABLE x ...
        If items(i0).IsWord("IF") Then
            Dim j As Integer = NextAt(items, i0 + 1)
            Dim neg As Boolean = j < items.Count AndAlso items(j).IsWord("NOT")
            If neg Then j = NextAt(items, j + 1)
            If j < items.Count AndAlso items(j).IsWord("EXISTS") Then
                Dim g As Integer = NextAt(items, j + 1)
                Dim k As Integer = NextAt(items, g + 1)
                Dim k2 As Integer = NextAt(items, k + 1)
                If g < items.Count AndAlso items(g).IsGroup AndAlso k2 < items.Count AndAlso items(k2).IsWord("TABLE") Then
                    If Not neg AndAlso items(k).IsWord("DROP") Then
                        Dim rest As List(Of Node) = items.GetRange(k2 + 1, items.Count - k2 - 1)
                        ' The EXISTS condition is discarded, so the table is dropped whenever it
                        ' exists, whatever the subquery tested. SQL Server evaluates the condition
                        ' itself.
                        rest.Insert(0, Raw("DROP TABLE IF EXISTS "))
                        Return rest
                    ElseIf neg AndAlso items(k).IsWord("CREATE") Then
                        Dim rest As List(Of Node) = items.GetRange(k2 + 1, items.Count - k2 - 1)
                        rest.Insert(0, Raw("CREATE TABLE IF NOT EXISTS "))
                        Return rest
                    End If
                End If
            End If
        End If
        ' ALTER TABLE t ALTER COLUMN c ...
        If items(i0).IsWord("ALTER") Then
            For k As Integer = i0 + 1 To items.Count - 1
                If items(k).IsWord("ALTER") AndAlso NextAt(items, k + 1) < items.Count AndAlso items(NextAt(items, k + 1)).IsWord("COLUMN") Then
                    items(k) = Tok(TK.Ident, "MODIFY")
                End If
            Next
        End If
        ' CREATE/ALTER TABLE: storage clauses and T-SQL column types
        If items(i0).IsWord("CREATE", "ALTER") AndAlso NextAt(items, i0 + 1) < items.Count AndAlso items(NextAt(items, i0 + 1)).IsWord("TABLE") Then
            Ddl(items)
        End If
        ' DELETE t WHERE ... (no FROM anywhere)
        If items(i0).IsWord("DELETE") Then
            Dim j As Integer = NextAt(items, i0 + 1)
            If j < items.Count AndAlso Not items.Exists(Function(x) x.IsWord("FROM")) AndAlso (items(j).Kind = TK.Ident OrElse items(j).Kind = TK.QIdent) Then
                items.Insert(j, Raw("FROM "))
            End If
        End If
        ' SELECT ... INTO t FROM ...
        If items(i0).IsWord("SELECT") Then
            For k As Integer = i0 + 1 To items.Count - 1
                If items(k).IsWord("FROM") Then Exit For
                If items(k).IsWord("INTO") Then
                    Dim t As Integer = NextAt(items, k + 1)
                    Dim target As String = Render(New List(Of Node) From {items(t)})
                    items.RemoveRange(k, t - k + 1)
                    ' CREATE TABLE ... AS SELECT carries no IDENTITY property over, unlike SQL
                    ' Server's SELECT INTO, which keeps it on the copied column.
                    items.Insert(0, Raw("CREATE TABLE " & target & " AS "))
                    Exit For
                End If
            Next
        End If
        Return items
    End Function

    Private ReadOnly DdlTypes As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
        {"image", "LONGBLOB"}, {"ntext", "LONGTEXT"}, {"text", "LONGTEXT"}, {"money", "DECIMAL(19,4)"},
        {"smallmoney", "DECIMAL(10,4)"}, {"uniqueidentifier", "CHAR(36)"}, {"smalldatetime", "DATETIME"},
        {"datetime2", "DATETIME(6)"}, {"xml", "LONGTEXT"}}

    ''' <summary>ON [PRIMARY], CLUSTERED, WITH (...) index options, IDENTITY(a,b), (max) and T-SQL-only types.</summary>
    Private Sub Ddl(items As List(Of Node))
        Dim k As Integer = 0
        While k < items.Count
            Dim n As Node = items(k)
            Dim nx As Integer = NextAt(items, k + 1)
            If n.IsGroup Then
                Ddl(n.Items)
            ElseIf n.IsWord("ON", "TEXTIMAGE_ON") AndAlso nx < items.Count AndAlso (items(nx).IsWord("PRIMARY") OrElse (items(nx).Kind = TK.QIdent AndAlso items(nx).Text.Equals("PRIMARY", StringComparison.OrdinalIgnoreCase))) Then
                items.RemoveRange(k, nx - k + 1) : Continue While
            ElseIf n.IsWord("CLUSTERED", "NONCLUSTERED") Then
                items.RemoveAt(k) : Continue While
            ElseIf n.IsWord("WITH") AndAlso nx < items.Count AndAlso items(nx).IsGroup Then
                items.RemoveRange(k, nx - k + 1) : Continue While
            ElseIf n.IsWord("IDENTITY") Then
                If nx < items.Count AndAlso items(nx).IsGroup Then items.RemoveRange(k + 1, nx - k)
                ' The seed and increment of IDENTITY(a,b) are dropped. Numbering therefore follows
                ' AUTO_INCREMENT from 1 by 1, not the values SQL Server would honour.
                items(k) = Tok(TK.Ident, "AUTO_INCREMENT")
            ElseIf n.Kind = TK.Ident AndAlso nx < items.Count AndAlso items(nx).IsGroup AndAlso n.IsWord("varchar", "nvarchar", "varbinary") AndAlso Trimmed(items(nx).Items).Equals("max", StringComparison.OrdinalIgnoreCase) Then
                items.RemoveRange(k + 1, nx - k)
                items(k) = Tok(TK.Ident, If(n.IsWord("varbinary"), "LONGBLOB", "LONGTEXT"))
            ElseIf n.Kind = TK.Ident AndAlso DdlTypes.ContainsKey(n.Text) AndAlso k > 0 AndAlso PrevAt(items, k - 1) >= 0 AndAlso
                   (items(PrevAt(items, k - 1)).Kind = TK.QIdent OrElse items(PrevAt(items, k - 1)).Kind = TK.Ident) AndAlso Not IsKeyword(items(PrevAt(items, k - 1))) Then
                items(k) = Tok(TK.Ident, DdlTypes(n.Text))
            End If
            k += 1
        End While
    End Sub

    ''' <summary>Rewrites one level of items (and, first, the groups inside it).</summary>
    Private Sub Rewrite(items As List(Of Node))
        For Each n As Node In items
            If n.IsGroup Then Rewrite(n.Items)
        Next
        Dim limit As String = Nothing
        Dim i As Integer = 0
        While i < items.Count
            Dim n As Node = items(i)
            Dim nx As Integer = NextAt(items, i + 1)
            Dim callGroup As Node = If(nx < items.Count AndAlso items(nx).IsGroup AndAlso n.Kind = TK.Ident, items(nx), Nothing)
            If n.Kind = TK.Ident OrElse n.Kind = TK.QIdent Then
                ' dbo. / [dbo]. and master.. prefixes
                If (n.IsWord("dbo") OrElse (n.Kind = TK.QIdent AndAlso n.Text.Equals("dbo", StringComparison.OrdinalIgnoreCase))) AndAlso nx < items.Count AndAlso items(nx).IsOp(".") Then
                    items.RemoveRange(i, nx - i + 1) : Continue While
                End If
                If n.IsWord("master") AndAlso nx < items.Count AndAlso items(nx).IsOp(".") Then
                    Dim e As Integer = nx
                    While e + 1 < items.Count AndAlso (items(e + 1).IsOp(".") OrElse items(e + 1).IsWord("dbo"))
                        e += 1
                    End While
                    items.RemoveRange(i, e - i + 1) : Continue While
                End If
            End If
            If n.IsWord("INFORMATION_SCHEMA") AndAlso nx + 1 < items.Count AndAlso items(nx).IsOp(".") AndAlso SchemaViews.Contains(items(nx + 1).Text) Then
                ' SQL Server's INFORMATION_SCHEMA views show the current database only
                Dim view As String = items(nx + 1).Text
                Dim after As Integer = NextAt(items, nx + 2)
                If after < items.Count AndAlso items(after).IsOp(".") Then
                    items.RemoveRange(i, 2)
                Else
                    Dim aliased As Boolean = after < items.Count AndAlso (items(after).Kind = TK.Ident OrElse items(after).Kind = TK.QIdent) AndAlso Not IsKeyword(items(after)) AndAlso
                        Not items(after).IsWord("INNER", "LEFT", "RIGHT", "CROSS", "FULL", "OUTER", "GROUP", "ORDER", "LIMIT")
                    items.RemoveRange(i, 3)
                    items.Insert(i, Raw("(SELECT * FROM information_schema." & view & " WHERE TABLE_SCHEMA = DATABASE())" & If(aliased, "", " AS " & view)))
                End If
                i += 1 : Continue While
            End If
            If n.IsOp(".") AndAlso nx < items.Count AndAlso items(nx).IsOp(".") Then
                items.RemoveAt(i) : Continue While
            End If
            If n.IsWord("sysdatabases") OrElse (n.IsWord("sys") AndAlso nx < items.Count AndAlso items(nx).IsOp(".") AndAlso NextAt(items, nx + 1) < items.Count AndAlso items(NextAt(items, nx + 1)).IsWord("databases")) Then
                If Not n.IsWord("sysdatabases") Then items.RemoveRange(i + 1, NextAt(items, nx + 1) - i)
                ' Only a name column is offered, whereas SQL Server's sysdatabases also has dbid,
                ' crdate and other columns.
                items(i) = Raw("(SELECT SCHEMA_NAME AS name FROM information_schema.SCHEMATA WHERE SCHEMA_NAME NOT IN ('mysql','information_schema','performance_schema','sys')) AS sysdatabases")
            ElseIf n.Kind = TK.Str AndAlso DmyDate.IsMatch(n.Text) AndAlso IsComparedDate(items, i) Then
                ' 'dd/MM/yyyy' as a date bound: day first, as the programs' Spanish-language logins read it
                Dim m As Match = DmyDate.Match(n.Text)
                items(i) = Tok(TK.Str, "'" & m.Groups(3).Value & "-" & m.Groups(2).Value.PadLeft(2, "0"c) & "-" & m.Groups(1).Value.PadLeft(2, "0"c) & m.Groups(4).Value & "'")
            ElseIf n.Kind = TK.Var AndAlso n.Text.Equals("@@identity", StringComparison.OrdinalIgnoreCase) Then
                ' With no insert on the connection, LAST_INSERT_ID() yields 0 where SQL Server's
                ' @@IDENTITY gives NULL.
                items(i) = Raw("LAST_INSERT_ID()")
            ElseIf n.IsWord("WITH") AndAlso callGroup IsNot Nothing AndAlso Regex.IsMatch(Render(callGroup.Items), "^\s*(nolock|readuncommitted|rowlock|updlock|holdlock|tablock)(\s*,\s*\w+)*\s*$", RegexOptions.IgnoreCase) Then
                items.RemoveRange(i, nx - i + 1) : Continue While
            ElseIf n.IsWord("SELECT") Then
                ' SELECT [DISTINCT] TOP n [PERCENT] -> LIMIT n at the end of this level
                Dim j As Integer = NextAt(items, i + 1)
                If j < items.Count AndAlso items(j).IsWord("DISTINCT", "ALL") Then j = NextAt(items, j + 1)
                If j < items.Count AndAlso items(j).IsWord("TOP") Then
                    Dim v As Integer = NextAt(items, j + 1)
                    If v < items.Count Then
                        limit = If(items(v).IsGroup, Render(items(v).Items), Render(New List(Of Node) From {items(v)}))
                        Dim last As Integer = v
                        ' PERCENT is dropped and n becomes a plain row count in LIMIT n. SQL
                        ' Server returns n percent of the rows instead.
                        If NextAt(items, v + 1) < items.Count AndAlso items(NextAt(items, v + 1)).IsWord("PERCENT") Then last = NextAt(items, v + 1)
                        items.RemoveRange(j, last - j + 1)
                    End If
                End If
            ElseIf callGroup IsNot Nothing Then
                RewriteCall(items, i, nx)
                ' MariaDB parses these built-ins only with "(" right after the name
                If nx > i + 1 AndAlso items(i).Kind = TK.Ident AndAlso SpecialBuiltins.Contains(items(i).Text) Then items.RemoveRange(i + 1, nx - i - 1)
            End If
            i += 1
        End While
        Concatenation(items)
        If limit IsNot Nothing Then items.Add(Raw(" LIMIT " & limit))
    End Sub

    Private ReadOnly SchemaViews As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "TABLES", "COLUMNS", "VIEWS", "TABLE_CONSTRAINTS", "KEY_COLUMN_USAGE"}

    Private ReadOnly DmyDate As New Regex("^'(\d{1,2})/(\d{1,2})/(\d{4})(\s+\d{1,2}:\d{2}(:\d{2})?)?'$")

    ''' <summary>Whether the literal at i stands after an ordering comparison, BETWEEN, or the AND of a BETWEEN (not after =: it may be text).</summary>
    Private Function IsComparedDate(items As List(Of Node), i As Integer) As Boolean
        Dim p As Integer = PrevAt(items, i - 1)
        If p < 0 Then Return False
        Dim t As Node = items(p)
        If t.IsOp("<") OrElse t.IsOp(">") OrElse t.IsOp("<=") OrElse t.IsOp(">=") OrElse t.IsWord("BETWEEN") Then Return True
        If t.IsWord("AND") Then
            Dim q As Integer = PrevAt(items, p - 1)
            Dim r As Integer = PrevAt(items, q - 1)
            Return q >= 0 AndAlso items(q).Kind = TK.Str AndAlso r >= 0 AndAlso items(r).IsWord("BETWEEN")
        End If
        Return False
    End Function

    ''' <summary>INSERT [INTO] t (c, ...) VALUES (v, ...) and UPDATE t SET c = v: a 'dd/MM/yyyy [time]' literal written into a
    ''' date column is the date it names, day first, as the programs' Spanish-language logins read it.</summary>
    Private Sub WrittenDates(items As List(Of Node), isDateColumn As Func(Of String, String, Boolean))
        Dim i0 As Integer = NextAt(items, 0)
        If i0 >= items.Count OrElse Not items(i0).IsWord("INSERT", "UPDATE") Then Return
        Dim t As Integer = NextAt(items, i0 + 1)
        If t < items.Count AndAlso items(t).IsWord("INTO") Then t = NextAt(items, t + 1)
        If t >= items.Count OrElse (items(t).Kind <> TK.Ident AndAlso items(t).Kind <> TK.QIdent) OrElse items(t).IsGroup Then Return
        Dim written As New List(Of KeyValuePair(Of String, Node))
        Dim c As Integer = NextAt(items, t + 1)
        If items(i0).IsWord("INSERT") Then
            Dim v As Integer = NextAt(items, c + 1)
            Dim g As Integer = NextAt(items, v + 1)
            If g >= items.Count OrElse Not items(c).IsGroup OrElse Not items(v).IsWord("VALUES") OrElse Not items(g).IsGroup Then Return
            Dim names As List(Of List(Of Node)) = Args(items(c).Items), values As List(Of List(Of Node)) = Args(items(g).Items)
            For k As Integer = 0 To Math.Min(names.Count, values.Count) - 1
                Dim value As List(Of Node) = values(k).FindAll(Function(x) x.Kind <> TK.Space)
                If value.Count = 1 Then written.Add(New KeyValuePair(Of String, Node)(Trimmed(names(k)).Trim("`"c), value(0)))
            Next
        ElseIf c < items.Count AndAlso items(c).IsWord("SET") Then
            For k As Integer = c + 1 To items.Count - 1
                If items(k).IsWord("WHERE", "FROM") Then Exit For
                Dim eq As Integer = PrevAt(items, k - 1)
                If eq > 0 AndAlso items(eq).IsOp("=") AndAlso PrevAt(items, eq - 1) >= 0 Then written.Add(New KeyValuePair(Of String, Node)(items(PrevAt(items, eq - 1)).Text, items(k)))
            Next
        End If
        Dim d As Date
        For Each w As KeyValuePair(Of String, Node) In written
            If w.Value.Kind = TK.Str AndAlso Not w.Value.IsGroup AndAlso Date.TryParseExact(w.Value.Text.Trim("'"c), WrittenDateFormats, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.AllowWhiteSpaces, d) AndAlso
               isDateColumn(items(t).Text, w.Key) Then w.Value.Text = "'" & d.ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & "'"
        Next
    End Sub

    Private ReadOnly WrittenDateFormats As String() = {"d/M/yyyy", "d/M/yyyy H:mm", "d/M/yyyy H:mm:ss", "d/M/yyyy h:mm tt", "d/M/yyyy h:mm:ss tt"}

    Private ReadOnly SpecialBuiltins As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "ADDDATE", "BIT_AND", "BIT_OR", "BIT_XOR", "CAST", "COUNT", "CURDATE", "CURTIME", "DATE_ADD", "DATE_SUB", "EXTRACT",
        "GROUP_CONCAT", "MAX", "MID", "MIN", "NOW", "POSITION", "STD", "STDDEV", "SUBDATE", "SUBSTR", "SUBSTRING", "SUM",
        "SYSDATE", "TRIM", "VARIANCE", "AVG"}

    Private ReadOnly Renames As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
        {"GETDATE", "NOW"}, {"GETUTCDATE", "UTC_TIMESTAMP"}, {"ISNULL", "IFNULL"}, {"LEN", "CHAR_LENGTH"},
        {"CHARINDEX", "LOCATE"}, {"REPLICATE", "REPEAT"}, {"IIF", "IF"}, {"NEWID", "UUID"},
        {"SCOPE_IDENTITY", "LAST_INSERT_ID"}, {"IDENT_CURRENT", "LAST_INSERT_ID"}}

    ''' <summary>
    ''' dayofyear, dy and y map to DAY, the day of the month, while SQL Server's dayofyear counts 1
    ''' to 366 through the year.
    ''' </summary>
    Private ReadOnly DateParts As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
        {"year", "YEAR"}, {"yy", "YEAR"}, {"yyyy", "YEAR"}, {"quarter", "QUARTER"}, {"qq", "QUARTER"}, {"q", "QUARTER"},
        {"month", "MONTH"}, {"mm", "MONTH"}, {"m", "MONTH"}, {"day", "DAY"}, {"dd", "DAY"}, {"d", "DAY"},
        {"dayofyear", "DAY"}, {"dy", "DAY"}, {"y", "DAY"}, {"week", "WEEK"}, {"wk", "WEEK"}, {"ww", "WEEK"},
        {"hour", "HOUR"}, {"hh", "HOUR"}, {"minute", "MINUTE"}, {"mi", "MINUTE"}, {"n", "MINUTE"},
        {"second", "SECOND"}, {"ss", "SECOND"}, {"s", "SECOND"}}

    ''' <summary>A function call: items(i) is its name, items(g) its argument group.</summary>
    Private Sub RewriteCall(items As List(Of Node), i As Integer, g As Integer)
        Dim name As String = items(i).Text
        Dim argGroup As Node = items(g)
        Dim a As List(Of List(Of Node)) = Args(argGroup.Items)
        Dim renamed As String = Nothing
        If Renames.TryGetValue(name, renamed) Then
            items(i) = Tok(TK.Ident, renamed)
            ' IDENT_CURRENT loses its table argument and gives this connection's last inserted id.
            ' SQL Server gives the table's last identity from any session.
            If name.Equals("IDENT_CURRENT", StringComparison.OrdinalIgnoreCase) Then argGroup.Items.Clear()
            Return
        End If
        Select Case name.ToUpperInvariant()
            Case "ISDATE"
                items(i) = Raw("")
                items(g) = Grp(New List(Of Node) From {Raw("CAST(" & Trimmed(argGroup.Items) & " AS DATETIME) IS NOT NULL")})
            Case "CAST"
                Dim k As Integer = argGroup.Items.Count - 1
                While k >= 0 AndAlso Not argGroup.Items(k).IsWord("AS") : k -= 1 : End While
                If k >= 0 Then
                    Dim typ As List(Of Node) = argGroup.Items.GetRange(k + 1, argGroup.Items.Count - k - 1)
                    argGroup.Items.RemoveRange(k + 1, argGroup.Items.Count - k - 1)
                    argGroup.Items.Add(Raw(" " & MapType(Trimmed(typ))))
                End If
            Case "CONVERT"
                If a.Count >= 2 AndAlso Regex.IsMatch(Trimmed(a(0)), "^[a-z]+\s*(\(.*\))?$", RegexOptions.IgnoreCase) Then
                    items(i) = Tok(TK.Ident, "CAST")
                    ' A third CONVERT argument, the style such as 103, is dropped, so styled date
                    ' text is not produced as SQL Server would produce it.
                    items(g) = Grp(New List(Of Node) From {Raw(Trimmed(a(1)) & " AS " & MapType(Trimmed(a(0))))})
                End If
            Case "DATEADD"
                If a.Count = 3 AndAlso DateParts.ContainsKey(Trimmed(a(0))) Then
                    items(i) = Tok(TK.Ident, "DATE_ADD")
                    items(g) = Grp(New List(Of Node) From {Raw(Trimmed(a(2)) & ", INTERVAL (" & Trimmed(a(1)) & ") " & DateParts(Trimmed(a(0))))})
                End If
            Case "DATEDIFF"
                If a.Count = 3 AndAlso DateParts.ContainsKey(Trimmed(a(0))) Then
                    ' TIMESTAMPDIFF counts whole units, while SQL Server's DATEDIFF counts
                    ' boundaries crossed: for year between 31 Dec and 1 Jan, SQL Server gives 1
                    ' and this gives 0.
                    items(i) = Tok(TK.Ident, "TIMESTAMPDIFF")
                    a(0) = New List(Of Node) From {Raw(DateParts(Trimmed(a(0))))}
                    items(g) = Grp(New List(Of Node) From {Raw(String.Join(", ", a.ConvertAll(Function(x) Trimmed(x))))})
                End If
            Case "DATEPART", "DATENAME"
                If a.Count = 2 Then
                    Dim part As String = Trimmed(a(0)).ToLowerInvariant()
                    If part = "weekday" OrElse part = "dw" Then
                        items(i) = Tok(TK.Ident, "DAYOFWEEK")
                        items(g) = Grp(a(1))
                    ElseIf DateParts.ContainsKey(part) Then
                        ' DATENAME also becomes EXTRACT and returns a number, where SQL Server
                        ' returns the name, such as a month name.
                        items(i) = Tok(TK.Ident, "EXTRACT")
                        items(g) = Grp(New List(Of Node) From {Raw(DateParts(part) & " FROM " & Trimmed(a(1)))})
                    End If
                End If
        End Select
    End Sub

    ''' <summary>A T-SQL type as a type MariaDB's CAST accepts.</summary>
    Private Function MapType(t As String) As String
        Dim m As Match = Regex.Match(t, "^(\w+)\s*(\((.*)\))?$")
        If Not m.Success Then Return t
        Dim args As String = m.Groups(3).Value.Trim()
        Select Case m.Groups(1).Value.ToLowerInvariant()
            Case "numeric", "decimal"
                Return "DECIMAL(" & If(args = "", "18,0", args) & ")"
            Case "money" : Return "DECIMAL(19,4)"
            Case "smallmoney" : Return "DECIMAL(10,4)"
            Case "varchar", "nvarchar", "char", "nchar", "text", "ntext", "sysname"
                Return If(args = "" OrElse args.ToLowerInvariant() = "max", "CHAR", "CHAR(" & args & ")")
            ' SIGNED is 64-bit, so CAST(x AS INT) does not overflow past 2147483647 as in SQL
            ' Server. BIT as UNSIGNED keeps 5 as 5 where SQL Server gives 1.
            Case "int", "integer", "bigint", "smallint", "tinyint" : Return "SIGNED"
            Case "bit" : Return "UNSIGNED"
            Case "float", "real" : Return "DOUBLE"
            Case "datetime", "smalldatetime", "datetime2" : Return "DATETIME"
            Case "date" : Return "DATE"
            Case "time" : Return "TIME"
            Case "varbinary", "binary", "image" : Return "BINARY"
        End Select
        Return t
    End Function

    ' ---------- '+' on strings ----------

    Private ReadOnly StringFunctions As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "CONCAT", "LEFT", "RIGHT", "SUBSTRING", "UPPER", "LOWER", "LTRIM", "RTRIM", "TRIM", "REPLACE", "REPEAT", "SPACE",
        "DATE_FORMAT", "LPAD", "RPAD", "CHAR", "NCHAR"}

    ''' <summary>The span [first, last] of the operand that ends at index last.</summary>
    Private Function OperandStart(items As List(Of Node), last As Integer) As Integer
        Dim n As Node = items(last)
        If n.IsGroup Then
            Dim p As Integer = PrevAt(items, last - 1)
            If p >= 0 AndAlso items(p).Kind = TK.Ident AndAlso Not IsKeyword(items(p)) Then Return p
            Return last
        End If
        If n.IsWord("END") Then
            Dim depth As Integer = 0
            For k As Integer = last To 0 Step -1
                If items(k).IsWord("END") Then depth += 1
                If items(k).IsWord("CASE") Then depth -= 1 : If depth = 0 Then Return k
            Next
            Return last
        End If
        Dim first As Integer = last
        While first >= 2 AndAlso items(first - 1).IsOp(".") AndAlso (items(first - 2).Kind = TK.Ident OrElse items(first - 2).Kind = TK.QIdent)
            first -= 2
        End While
        Return first
    End Function

    Private Function OperandEnd(items As List(Of Node), first As Integer) As Integer
        Dim n As Node = items(first)
        If n.IsWord("CASE") Then
            Dim depth As Integer = 0
            For k As Integer = first To items.Count - 1
                If items(k).IsWord("CASE") Then depth += 1
                If items(k).IsWord("END") Then depth -= 1 : If depth = 0 Then Return k
            Next
            Return first
        End If
        If n.Kind = TK.Ident AndAlso Not IsKeyword(n) Then
            Dim g As Integer = NextAt(items, first + 1)
            If g < items.Count AndAlso items(g).IsGroup Then Return g
        End If
        Dim last As Integer = first
        While last + 2 < items.Count AndAlso items(last + 1).IsOp(".") AndAlso (items(last + 2).Kind = TK.Ident OrElse items(last + 2).Kind = TK.QIdent)
            last += 2
        End While
        Return last
    End Function

    Private Function IsKeyword(n As Node) As Boolean
        Return n.IsWord("SELECT", "WHERE", "AND", "OR", "NOT", "ON", "IN", "EXISTS", "WHEN", "THEN", "ELSE", "AS", "FROM",
                        "VALUES", "SET", "BY", "HAVING", "LIKE", "IS", "JOIN", "CASE", "END", "INTO", "TABLE", "UNION", "ALL")
    End Function

    Private Function IsStringOperand(items As List(Of Node), first As Integer, last As Integer) As Boolean
        Dim n As Node = items(first)
        If n.Kind = TK.Str AndAlso Not n.IsGroup Then Return True
        If n.IsWord("CAST") AndAlso last <> first Then
            Return Regex.IsMatch(Render(items(last).Items), "\bAS\s+CHAR\b", RegexOptions.IgnoreCase)
        End If
        If n.Kind = TK.Ident AndAlso last <> first AndAlso StringFunctions.Contains(n.Text) Then Return True
        If n.IsWord("IFNULL", "ISNULL", "COALESCE") AndAlso last <> first AndAlso items(last).IsGroup Then
            Return items(last).Items.Exists(Function(x) x.Kind = TK.Str AndAlso Not x.IsGroup)
        End If
        If n.IsWord("CASE") Then
            For k As Integer = first To last - 1
                If items(k).IsWord("THEN", "ELSE") Then
                    Dim v As Integer = NextAt(items, k + 1)
                    If v <= last AndAlso IsStringOperand(items, v, OperandEnd(items, v)) Then Return True
                End If
            Next
        End If
        If n.IsGroup AndAlso first = last Then
            Dim inner As Integer = NextAt(n.Items, 0)
            If inner < n.Items.Count AndAlso NextAt(n.Items, OperandEnd(n.Items, inner) + 1) >= n.Items.Count Then
                Return IsStringOperand(n.Items, inner, OperandEnd(n.Items, inner))
            End If
        End If
        Return False
    End Function

    ''' <summary>a + b + ... where an operand is a string becomes CONCAT(a, b, ...).</summary>
    Private Sub Concatenation(items As List(Of Node))
        ' the branches of CASE ... END first
        Dim c As Integer = 0
        While c < items.Count
            If items(c).IsWord("CASE") Then
                Dim e As Integer = OperandEnd(items, c)
                If e > c + 1 Then
                    Dim inner As List(Of Node) = items.GetRange(c + 1, e - c - 1)
                    Concatenation(inner)
                    items.RemoveRange(c + 1, e - c - 1)
                    items.InsertRange(c + 1, inner)
                    c += inner.Count
                End If
            End If
            c += 1
        End While
        Dim i As Integer = 0
        While i < items.Count
            If Not items(i).IsOp("+") Then i += 1 : Continue While
            Dim pl As Integer = PrevAt(items, i - 1)
            If pl < 0 Then i += 1 : Continue While
            Dim chainStart As Integer = OperandStart(items, pl)
            Dim spans As New List(Of Integer())
            spans.Add(New Integer() {chainStart, pl})
            Dim k As Integer = i
            Dim ok As Boolean = True
            While k < items.Count AndAlso items(k).IsOp("+")
                Dim f As Integer = NextAt(items, k + 1)
                If f >= items.Count Then ok = False : Exit While
                Dim e As Integer = OperandEnd(items, f)
                spans.Add(New Integer() {f, e})
                k = NextAt(items, e + 1)
            End While
            If Not ok Then Exit While
            ' SQL Server converts a quoted number to the number it is added to (deb_2 + ' 400'), so such a literal
            ' makes the chain a concatenation only when every operand is a literal
            Dim isString As Boolean = False
            Dim numericText As Boolean = False
            Dim allLiterals As Boolean = True
            For Each s As Integer() In spans
                Dim lit As Boolean = s(0) = s(1) AndAlso items(s(0)).Kind = TK.Str AndAlso Not items(s(0)).IsGroup
                If Not lit Then allLiterals = False
                If lit AndAlso Regex.IsMatch(items(s(0)).Text, "^'\s*-?\d+(\.\d+)?\s*'$") Then
                    numericText = True
                ElseIf IsStringOperand(items, s(0), s(1)) Then
                    isString = True
                End If
            Next
            If numericText AndAlso allLiterals Then isString = True
            Dim chainEnd As Integer = spans(spans.Count - 1)(1)
            If isString Then
                Dim parts As New List(Of String)
                For Each s As Integer() In spans
                    parts.Add(Render(items.GetRange(s(0), s(1) - s(0) + 1)).Trim())
                Next
                items.RemoveRange(chainStart, chainEnd - chainStart + 1)
                items.Insert(chainStart, Raw("CONCAT(" & String.Join(", ", parts) & ")"))
                i = chainStart + 1
            Else
                i = chainEnd + 1
            End If
        End While
    End Sub
End Module
