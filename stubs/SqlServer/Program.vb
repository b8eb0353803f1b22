' Stand-in for Microsoft SQL Server, for tests and local runs: a small TDS server on 127.0.0.1
' that runs the program's T-SQL on a SQLite file.
'   dotnet SqlServer.dll --port N --db FILE [--load schema.sql] [--load seed.sql] ...
' The --load scripts run, in order, only when FILE is new or empty.
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Module Program
    Function Main(args As String()) As Integer
        Encoding.RegisterProvider(CodePagesEncodingProvider.Instance)
        Dim port = 1433, db As String = Nothing
        Dim loads As New List(Of String)
        Dim i = 0
        While i < args.Length
            Select Case args(i)
                Case "--port" : i += 1 : port = Integer.Parse(args(i))
                Case "--db" : i += 1 : db = args(i)
                Case "--load" : i += 1 : loads.Add(args(i))
                Case Else
                    Console.Error.WriteLine("usage: SqlServer --port N --db FILE [--load FILE.sql]...")
                    Return 2
            End Select
            i += 1
        End While
        If db Is Nothing Then Console.Error.WriteLine("--db FILE is required") : Return 2
        Catalog.DbPath = IO.Path.GetFullPath(db)
        Dim isNew = Not IO.File.Exists(Catalog.DbPath) OrElse New IO.FileInfo(Catalog.DbPath).Length = 0

        Using c As New Microsoft.Data.Sqlite.SqliteConnection("Data Source=" & Catalog.DbPath & ";Pooling=False")
            c.Open()
            Using cmd = c.CreateCommand()
                cmd.CommandText = "PRAGMA journal_mode=WAL"
                cmd.ExecuteNonQuery()
            End Using
            Catalog.EnsureSideTables(c)
            Catalog.Load(c)
        End Using
        CreateSystemViews()
        If isNew Then
            Using s As New SqlSession(0, "misaNix", "sa")
                For Each f In loads
                    Console.Error.WriteLine("loading " & f)
                    s.LoadScript(IO.File.ReadAllText(f), f)
                Next
            End Using
        End If

        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("SQL Server stand-in listening on 127.0.0.1:" & port & " (" & Catalog.DbPath & ")")
        Do
            Dim client = listener.AcceptTcpClient()
            Dim t As New Thread(Sub() Call New TdsConnection(client).Run()) With {.IsBackground = True}
            t.Start()
        Loop
    End Function

    ''' <summary>A few catalog views that T-SQL scripts ask (sys.objects, INFORMATION_SCHEMA.*), over the side tables.</summary>
    Private Sub CreateSystemViews()
        Using s As New SqlSession(0, "misaNix", "sa")
            s.Exec("DROP VIEW IF EXISTS ""sys.objects""")
            ' Unlike SQL Server's sys.objects, this view has only name, object_id, type and
            ' type_desc, and lacks columns such as schema_id, parent_object_id and create_date.
            s.Exec("CREATE VIEW ""sys.objects"" AS SELECT name, t_object_id(name) AS object_id, CASE WHEN type = 'table' THEN 'U' ELSE 'V' END AS type, " &
                   "CASE WHEN type = 'table' THEN 'USER_TABLE' ELSE 'VIEW' END AS type_desc FROM sqlite_master WHERE type IN ('table', 'view') AND name NOT LIKE '\_\_%' ESCAPE '\' AND name NOT LIKE 'sqlite%' " &
                   "UNION ALL SELECT name, t_object_id(name), CASE kind WHEN 'P' THEN 'P' WHEN 'FN' THEN 'FN' ELSE 'TT' END, CASE kind WHEN 'P' THEN 'SQL_STORED_PROCEDURE' ELSE 'SQL_SCALAR_FUNCTION' END FROM __tsql_modules WHERE kind IN ('P', 'FN')")
            s.Exec("DROP VIEW IF EXISTS ""sys.tables""")
            s.Exec("CREATE VIEW ""sys.tables"" AS SELECT name, object_id, type FROM ""sys.objects"" WHERE type = 'U'")
            s.Exec("DROP VIEW IF EXISTS ""sys.procedures""")
            s.Exec("CREATE VIEW ""sys.procedures"" AS SELECT name, object_id, type FROM ""sys.objects"" WHERE type = 'P'")
            s.Exec("DROP VIEW IF EXISTS ""sys.columns""")
            s.Exec("CREATE VIEW ""sys.columns"" AS SELECT t_object_id(tbl) AS object_id, col AS name, ord + 1 AS column_id FROM __tsql_columns")
            s.Exec("DROP VIEW IF EXISTS ""INFORMATION_SCHEMA.TABLES""")
            s.Exec("CREATE VIEW ""INFORMATION_SCHEMA.TABLES"" AS SELECT 'misaNix' AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, name AS TABLE_NAME, CASE WHEN type = 'U' THEN 'BASE TABLE' ELSE 'VIEW' END AS TABLE_TYPE FROM ""sys.objects"" WHERE type IN ('U', 'V')")
            s.Exec("DROP VIEW IF EXISTS ""INFORMATION_SCHEMA.COLUMNS""")
            s.Exec("CREATE VIEW ""INFORMATION_SCHEMA.COLUMNS"" AS SELECT 'dbo' AS TABLE_SCHEMA, tbl AS TABLE_NAME, col AS COLUMN_NAME, ord + 1 AS ORDINAL_POSITION, " &
                   "CASE WHEN instr(type, '(') > 0 THEN substr(type, 1, instr(type, '(') - 1) ELSE type END AS DATA_TYPE FROM __tsql_columns")
        End Using
    End Sub
End Module
