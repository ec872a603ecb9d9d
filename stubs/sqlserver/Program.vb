' Stand-in for SQL Server (not available here): a small TDS 7.4 server on 127.0.0.1 that Mono's System.Data.SqlClient
' talks to. Each client session gets its own MariaDB connection (MySqlConnector) to the database named at login; each
' statement is translated from the T-SQL the programs use (Translator.vb) and its results are sent back as TDS tokens.
' Settings: --port N / SQLSTUB_PORT (default 1433), --mysql "conn string" / SQLSTUB_MYSQL
' (default Server=127.0.0.1;Port=3306;User ID=suite;Password=suite), --quiet / SQLSTUB_QUIET=1 (no statement log);
' --translate "T-SQL" prints what MariaDB would be sent.

Module Program
    Friend MySqlBase As String = "Server=127.0.0.1;Port=3306;User ID=suite;Password=suite"
    Friend Quiet As Boolean
    Private ReadOnly LogLock As New Object()

    Friend Sub Log(text As String)
        If Quiet Then Return
        SyncLock LogLock
            Console.WriteLine(DateTime.Now.ToString("HH:mm:ss.fff") & " " & text)
        End SyncLock
    End Sub

    Function Main(args As String()) As Integer
        Dim port As Integer = 1433
        If Environment.GetEnvironmentVariable("SQLSTUB_PORT") <> "" Then port = CInt(Environment.GetEnvironmentVariable("SQLSTUB_PORT"))
        If Environment.GetEnvironmentVariable("SQLSTUB_MYSQL") <> "" Then MySqlBase = Environment.GetEnvironmentVariable("SQLSTUB_MYSQL")
        Quiet = Environment.GetEnvironmentVariable("SQLSTUB_QUIET") = "1"
        For i As Integer = 0 To args.Length - 1
            Select Case args(i)
                Case "--port" : i += 1 : port = CInt(args(i))
                Case "--mysql" : i += 1 : MySqlBase = args(i)
                Case "--quiet" : Quiet = True
                Case "--translate"
                    ' prints the MariaDB form of each statement of a T-SQL text, and ends
                    For Each stmt As String In Translator.Split(args(i + 1))
                        Console.WriteLine(Translator.Translate(stmt))
                    Next
                    Return 0
                Case Else
                    Console.Error.WriteLine("usage: SqlServerStub.exe [--port N] [--mysql ""connection string""] [--quiet]")
                    Return 2
            End Select
        Next
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("SQL Server stand-in listening on 127.0.0.1:" & port)
        Dim spid As Integer = 50
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            spid += 1
            Dim session As New TdsSession(client, spid)
            Dim t As New Thread(AddressOf session.Run) With {.IsBackground = True}
            t.Start()
        Loop
    End Function
End Module
