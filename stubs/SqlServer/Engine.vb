' Stand-in for Microsoft SQL Server, for tests and local runs: one client session. Runs T-SQL
' batches, procedures and RPC calls statement by statement from ScriptDom's tree; every SELECT,
' INSERT, UPDATE and DELETE goes to the SQLite file through SqlRenderer.
Imports System.IO
Imports Microsoft.Data.Sqlite
Imports Microsoft.SqlServer.TransactSql.ScriptDom

Public Enum Flow
    Normal
    Break
    [Continue]
    [Return]
End Enum

Public Class Variable
    Public Type As TType
    Public Value As Object
    Public TableName As String
End Class

Public Class Frame
    Public ReadOnly Vars As New Dictionary(Of String, Variable)(StringComparer.OrdinalIgnoreCase)
    Public InProc As Boolean
    Public ProcName As String = ""
    Public ScopeIdentity As Object
    Public ReturnValue As Object
    Public ReadOnly OwnTables As New List(Of String)
    Public ReadOnly Serial As Integer = Threading.Interlocked.Increment(FrameCounter)
    Public Shared FrameCounter As Integer
End Class

Public Class ProcArg
    Public Name As String
    Public Value As Object
    Public IsOutput As Boolean
    Public IsDefault As Boolean
    Public Rows As List(Of Object())
    Public OutVar As String
    Public BoundName As String
End Class

Public Class RawResult
    Public Names As String()
    Public Tables As String()
    Public Origins As String()
    Public Rows As New List(Of Object())
End Class

Public Class SqlSession
    Implements IDisposable

    Public ReadOnly Conn As SqliteConnection
    Private ReadOnly Db As IntPtr
    Public ReadOnly Id As Integer
    Public Database As String
    Public User As String
    Public TranCount As Integer
    Private TranId As Long
    Public NoCount As Boolean
    Public FunctionError As Exception
    Public CurrentError As TsqlError
    Public LastIdentity As Object
    Public RowCount As Long
    Public LastErrorNumber As Integer
    Public FetchStatus As Long = -1
    Public ReadOnly TempTables As New Dictionary(Of String, TableInfo)(StringComparer.OrdinalIgnoreCase)
    Private Out As TdsWriter
    Private Capture As List(Of ResultSet)
    Private ReadOnly Frames As New Stack(Of Frame)
    Private TryDepth As Integer
    Private HadError As Boolean
    Private ReadOnly Cursors As New Dictionary(Of String, (Query As SelectStatement, Rows As List(Of Object()), Pos As Integer))(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly Ctes As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)

    Public Sub New(id As Integer, database As String, user As String)
        Me.Id = id : Me.Database = database : Me.User = user
        Conn = New SqliteConnection("Data Source=" & Catalog.DbPath & ";Pooling=False")
        Conn.Open()
        Db = Conn.Handle.DangerousGetHandle()
        Native.sqlite3_busy_timeout(Db, 30000)
        TsqlFunctions.Register(Conn, Me)
        Conn.CreateFunction(Of Object)("t_var", Function(a As Object()) GetVarValue(CStr(a(0))), False)
        Conn.CreateFunction(Of Object)("t_setvar", Function(a As Object())
                                                         SetVar(CStr(a(0)), If(TypeOf a(1) Is DBNull, Nothing, a(1)))
                                                         Return 0L
                                                     End Function, False)
        Exec("PRAGMA foreign_keys = ON")
        Exec("PRAGMA trusted_schema = ON")
        Frames.Push(New Frame())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            If TranCount > 0 Then Exec("ROLLBACK")
        Catch
        End Try
        Conn.Dispose()
    End Sub

    ' ================= SQLite access =================

    Private Function Prepare(sql As String) As IntPtr
        Dim stmt As IntPtr, tail As IntPtr
        FunctionError = Nothing
        Dim rc = Native.sqlite3_prepare16_v2(Db, sql, -1, stmt, tail)
        If rc <> 0 Then Throw Fail(rc, sql)
        Return stmt
    End Function

    Private Sub BindAll(stmt As IntPtr, binds As IList(Of Object))
        For i = 0 To binds.Count - 1
            Dim v = binds(i)
            Dim k = i + 1
            If IsNull(v) Then
                Native.sqlite3_bind_null(stmt, k)
            ElseIf TypeOf v Is Long OrElse TypeOf v Is Integer OrElse TypeOf v Is Short OrElse TypeOf v Is Byte Then
                Native.sqlite3_bind_int64(stmt, k, CLng(v))
            ElseIf TypeOf v Is Boolean Then
                Native.sqlite3_bind_int64(stmt, k, If(CBool(v), 1, 0))
            ElseIf TypeOf v Is Double OrElse TypeOf v Is Single OrElse TypeOf v Is Decimal Then
                Native.sqlite3_bind_double(stmt, k, CDbl(v))
            ElseIf TypeOf v Is Byte() Then
                Dim b = CType(v, Byte())
                Native.sqlite3_bind_blob(stmt, k, b, b.Length, Native.Transient)
            ElseIf TypeOf v Is DateTime Then
                Dim s = Canon(CDate(v))
                Native.sqlite3_bind_text16(stmt, k, s, s.Length * 2, Native.Transient)
            Else
                Dim s = Convert.ToString(v, Inv)
                Native.sqlite3_bind_text16(stmt, k, s, s.Length * 2, Native.Transient)
            End If
        Next
    End Sub

    Private Function ColumnValue(stmt As IntPtr, i As Integer) As Object
        Select Case Native.sqlite3_column_type(stmt, i)
            Case 1 : Return Native.sqlite3_column_int64(stmt, i)
            Case 2 : Return Native.sqlite3_column_double(stmt, i)
            Case 3
                Dim p = Native.sqlite3_column_text16(stmt, i)
                Return Runtime.InteropServices.Marshal.PtrToStringUni(p, Native.sqlite3_column_bytes16(stmt, i) \ 2)
            Case 4
                Dim p = Native.sqlite3_column_blob(stmt, i)
                Dim b(Native.sqlite3_column_bytes(stmt, i) - 1) As Byte
                If b.Length > 0 Then Runtime.InteropServices.Marshal.Copy(p, b, 0, b.Length)
                Return b
            Case Else : Return Nothing
        End Select
    End Function

    Public Function Query(sql As String, binds As IList(Of Object)) As RawResult
        Dim stmt = Prepare(sql)
        Try
            BindAll(stmt, binds)
            Dim n = Native.sqlite3_column_count(stmt)
            Dim r As New RawResult With {.Names = New String(n - 1) {}, .Tables = New String(n - 1) {}, .Origins = New String(n - 1) {}}
            For i = 0 To n - 1
                r.Names(i) = Native.Str(Native.sqlite3_column_name16(stmt, i))
                r.Tables(i) = Native.Str(Native.sqlite3_column_table_name16(stmt, i))
                r.Origins(i) = Native.Str(Native.sqlite3_column_origin_name16(stmt, i))
            Next
            Do
                Dim rc = Native.sqlite3_step(stmt)
                If rc = 101 Then Exit Do
                If rc <> 100 Then Throw Fail(rc, sql)
                Dim row(n - 1) As Object
                For i = 0 To n - 1
                    row(i) = ColumnValue(stmt, i)
                Next
                r.Rows.Add(row)
            Loop
            Return r
        Finally
            Native.sqlite3_finalize(stmt)
        End Try
    End Function

    Public Function Exec(sql As String, ParamArray binds() As Object) As Integer
        Return ExecList(sql, binds, "")
    End Function

    Private Function ExecList(sql As String, binds As IList(Of Object), verb As String) As Integer
        Dim stmt = Prepare(sql)
        Try
            BindAll(stmt, binds)
            Do
                Dim rc = Native.sqlite3_step(stmt)
                If rc = 101 Then Exit Do
                If rc <> 100 Then Throw Fail(rc, sql, verb)
            Loop
            Return Native.sqlite3_changes(Db)
        Finally
            Native.sqlite3_finalize(stmt)
        End Try
    End Function

    Private Function Scalar(sql As String, ParamArray binds() As Object) As Object
        Dim r = Query(sql, binds)
        Return If(r.Rows.Count = 0, Nothing, r.Rows(0)(0))
    End Function

    ''' <summary>The SQL Server error that matches a SQLite failure.</summary>
    Private Function Fail(rc As Integer, sql As String, Optional verb As String = "") As Exception
        If FunctionError IsNot Nothing Then
            Dim fe = FunctionError
            FunctionError = Nothing
            Return fe
        End If
        Dim msg = Native.Str(Native.sqlite3_errmsg16(Db))
        Dim ext = Native.sqlite3_extended_errcode(Db)
        If Environment.GetEnvironmentVariable("SQLSTANDIN_TRACE") = "1" Then Console.Error.WriteLine("sqlite error " & ext & ": " & msg & " in: " & sql)
        Dim what = If(verb = "", "INSERT", verb)
        Dim obj = msg.Substring(msg.IndexOf(":"c) + 1).Trim()
        If obj.StartsWith("""") Then obj = obj.Substring(1, Math.Max(0, obj.IndexOf(""""c, 1) - 1))
        Dim tbl = obj.Split("."c)(0)
        Select Case ext
            Case 1555, 2067
                Return New TsqlError(2627, "Violation of " & If(ext = 1555, "PRIMARY KEY", "UNIQUE KEY") & " constraint 'PK_" & tbl & "'. Cannot insert duplicate key in object 'dbo." & tbl & "'. (" & obj & ")", 14) With {.AbortsBatch = False}
            Case 787
                Return New TsqlError(547, "The " & what & " statement conflicted with the " & If(what = "DELETE", "REFERENCE", "FOREIGN KEY") & " constraint. The conflict occurred in database '" & Database & "'.") With {.AbortsBatch = False}
            Case 275
                Return New TsqlError(547, "The " & what & " statement conflicted with the CHECK constraint. The conflict occurred in database '" & Database & "', table 'dbo." & tbl & "'.") With {.AbortsBatch = False}
            Case 1299
                Dim col = obj.Substring(obj.IndexOf("."c) + 1)
                Return New TsqlError(515, "Cannot insert the value NULL into column '" & col & "', table '" & Database & ".dbo." & tbl & "'; column does not allow nulls. " & what & " fails.") With {.AbortsBatch = False}
            Case 5, 6, 261, 517
                Return New TsqlError(1222, "Lock request time out period exceeded.")
        End Select
        If msg.StartsWith("no such table:") Then Return New TsqlError(208, "Invalid object name '" & obj & "'.")
        If msg.StartsWith("no such column:") Then Return New TsqlError(207, "Invalid column name '" & obj.Substring(obj.LastIndexOf("."c) + 1) & "'.")
        If msg.StartsWith("no such function:") Then Return New TsqlError(195, "'" & obj & "' is not a recognized built-in function name.")
        If msg.Contains("already exists") Then Return New TsqlError(2714, "There is already an object named '" & msg.Split(" "c).Reverse().Skip(2).FirstOrDefault()?.Trim(""""c) & "' in the database.")
        Return New TsqlError(50000, "SQLite: " & msg)
    End Function

    ' ================= variables and names =================

    Private ReadOnly Property Cur As Frame
        Get
            Return Frames.Peek()
        End Get
    End Property

    Public Function GetVar(name As String) As Variable
        Dim v As Variable = Nothing
        If Cur.Vars.TryGetValue(name, v) Then Return v
        Throw New TsqlError(137, "Must declare the scalar variable """ & name & """.")
    End Function

    Public Function GetVarValue(name As String) As Object
        If VarOverride IsNot Nothing AndAlso VarOverride.ContainsKey(name) Then Return VarOverride(name)
        Return GetVar(name).Value
    End Function

    Public Function GetVarType(name As String) As TType
        Dim v As Variable = Nothing
        If Cur.Vars.TryGetValue(name, v) Then Return v.Type
        Return Nothing
    End Function

    Public VarOverride As Dictionary(Of String, Object)

    Private Sub SetVar(name As String, value As Object)
        Dim v = GetVar(name)
        v.Value = Coerce(value, v.Type)
    End Sub

    Public Function TableVarName(name As String) As String
        Dim v = GetVar(name)
        If v.TableName Is Nothing Then Throw New TsqlError(1087, "Must declare the table variable """ & name & """.")
        Return v.TableName
    End Function

    Public Function FindTable(name As String) As TableInfo
        If name Is Nothing Then Return Nothing
        Dim t As TableInfo = Nothing
        If TempTables.TryGetValue(name, t) Then Return t
        Return Catalog.GetTable(name)
    End Function

    Public Function IsCte(name As String) As Boolean
        Return Ctes.Contains(name)
    End Function

    Public ReadOnly Property ScopeIdentity As Object
        Get
            Return Cur.ScopeIdentity
        End Get
    End Property

    Public Function GlobalValue(name As String) As Object
        Select Case name.ToLowerInvariant()
            Case "@@rowcount" : Return RowCount
            Case "@@identity" : Return LastIdentity
            Case "@@trancount" : Return CLng(TranCount)
            Case "@@error" : Return CLng(LastErrorNumber)
            Case "@@spid" : Return CLng(Id)
            Case "@@fetch_status" : Return FetchStatus
            Case "@@version" : Return "Microsoft SQL Server 2022 - misaNix stand-in on SQLite"
            Case "@@servername", "@@servicename" : Return "misaNix"
            Case "@@datefirst" : Return CLng(TsqlFunctions.DateFirst)
            Case "@@language" : Return "Español"
            Case "@@langid" : Return 5L
            Case "@@procid" : Return 0L
            Case "@@nestlevel" : Return CLng(Frames.Count - 1)
            Case "@@max_precision" : Return 38L
        End Select
        Throw New TsqlError(137, "Must declare the scalar variable """ & name & """.")
    End Function

    Public Function ErrorInfo(fn As String) As Object
        Dim e = CurrentError
        If e Is Nothing Then Return Nothing
        Select Case fn
            Case "error_message" : Return e.Message
            Case "error_number" : Return CLng(e.Number)
            Case "error_severity" : Return CLng(e.Class)
            Case "error_state" : Return CLng(e.State)
            Case "error_line" : Return CLng(e.Line)
            Case Else : Return e.Proc
        End Select
    End Function

    Public Function ObjectId(name As String, kind As String) As Object
        If name Is Nothing Then Return Nothing
        Dim n = name.Trim()
        If n.StartsWith("tempdb.", StringComparison.OrdinalIgnoreCase) Then n = n.Substring(n.LastIndexOf("."c) + 1)
        n = Catalog.NameOf2(n)
        Dim found = FindTable(n) IsNot Nothing OrElse Catalog.GetModule(n) IsNot Nothing OrElse
            Scalar("SELECT 1 FROM sqlite_master WHERE name = ?1 COLLATE NOCASE AND type IN ('table', 'view')", n) IsNot Nothing
        If Not found Then Return Nothing
        Dim h As Long = 17
        For Each ch In n.ToLowerInvariant()
            h = (h * 31 + AscW(ch)) And &H3FFFFFFFL
        Next
        Return h
    End Function

    Public Function IdentCurrent(name As String) As Object
        Dim t = FindTable(Catalog.NameOf2(name))
        If t Is Nothing OrElse t.Identity Is Nothing Then Return Nothing
        Return Scalar("SELECT max(" & SqlRenderer.Q(t.Identity.Name) & ") FROM " & TableRef(t))
    End Function

    Private Shared Function TableRef(t As TableInfo) As String
        Return If(t.IsTemp, "temp.", "") & SqlRenderer.Q(t.Name)
    End Function

    ' ================= entry points from the TDS side =================

    Public Sub ExecuteBatch(text As String, w As TdsWriter)
        Out = w : HadError = False : Capture = Nothing
        Dim fr As New Frame()
        Frames.Push(fr)
        Try
            RunText(text, fr)
        Finally
            DropFrame()
        End Try
        Out.Done(&HFD, If(HadError, 2, 0), 0, 0)
    End Sub

    ''' <summary>Runs a script file given with --load (errors go to the console).</summary>
    Public Sub LoadScript(text As String, file As String)
        Out = Nothing
        Dim fr = Cur
        Dim script = Parse(text)
        For Each b In script.Batches
            Try
                RunList(b.Statements, fr)
            Catch ex As TsqlError
                Console.Error.WriteLine(file & " line " & ex.Line & ": error " & ex.Number & ": " & ex.Message)
            End Try
        Next
    End Sub

    Private Sub RunText(text As String, fr As Frame)
        Dim script As TSqlScript
        Try
            script = Parse(text)
        Catch ex As TsqlError
            SendError(ex, fr) : Return
        End Try
        For Each b In script.Batches
            Try
                RunList(b.Statements, fr)
            Catch ex As TsqlError
                SendError(ex, fr)
                Exit For
            End Try
        Next
    End Sub

    Public Shared Function Parse(text As String) As TSqlScript
        Dim errors As IList(Of ParseError) = Nothing
        Dim p As New TSql170Parser(True)
        Dim f = p.Parse(New StringReader(text), errors)
        If errors.Count > 0 Then
            Dim e = errors(0)
            Throw New TsqlError(102, e.Message, 15) With {.Line = e.Line}
        End If
        Return CType(f, TSqlScript)
    End Function

    Public Sub ExecuteRpc(name As String, ps As List(Of RpcParam), w As TdsWriter)
        Out = w : HadError = False : Capture = Nothing
        Dim args = ps.Select(Function(p) New ProcArg With {.Name = If(p.Name = "", Nothing, p.Name), .IsOutput = p.IsOutput, .IsDefault = p.IsDefault,
                                 .Value = If(TypeOf p.Value Is List(Of Object()), Nothing, FromClient(p.Value)), .Rows = TryCast(p.Value, List(Of Object()))}).ToList()
        Dim result As (Ret As Object, Outputs As Dictionary(Of String, (TType, Object)))
        Try
            If name.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) OrElse name.EndsWith(".sp_executesql", StringComparison.OrdinalIgnoreCase) Then
                result = ExecuteSql(args)
            Else
                result = CallProcedure(Catalog.NameOf2(name), args)
                Out.U8(&H79) : Out.I32(CInt(If(result.Ret, 0L)))
            End If
            For i = 0 To ps.Count - 1
                Dim p = ps(i)
                If Not p.IsOutput Then Continue For
                Dim o As (TType, Object) = Nothing
                If Not result.Outputs.TryGetValue(p.Name, o) Then o = (p.Wire.ToTType(), Nothing)
                Dim t = o.Item1
                Out.U8(&HAC) : Out.U16(i) : Out.BVarChar(p.Name) : Out.U8(1) : Out.I32(0) : Out.U16(&H9)
                Out.TypeInfo(t) : Out.Value(t, ToWire(o.Item2, t))
            Next
        Catch ex As TsqlError
            SendError(ex, Cur)
        End Try
        Out.Done(&HFE, If(HadError, 2, 0), 0, 0)
    End Sub

    Private Function ExecuteSql(args As List(Of ProcArg)) As (Object, Dictionary(Of String, (TType, Object)))
        If args.Count = 0 Then Throw New TsqlError(201, "Procedure or function 'sp_executesql' expects parameter '@statement', which was not supplied.")
        Dim sql = CStr(args(0).Value)
        Dim defs As IList(Of ProcedureParameter) = New List(Of ProcedureParameter)
        If args.Count > 1 AndAlso Not IsNull(args(1).Value) AndAlso CStr(args(1).Value).Trim() <> "" Then
            Dim ps = Parse("CREATE PROCEDURE __p " & CStr(args(1).Value) & " AS RETURN")
            defs = CType(ps.Batches(0).Statements(0), ProcedureStatementBody).Parameters
        End If
        Dim script = Parse(sql)
        Dim stmts = script.Batches.SelectMany(Function(b) b.Statements).ToList()
        Return RunModule("", defs, stmts, args.Skip(2).ToList(), True)
    End Function

    Public Function CallProcedure(name As String, args As List(Of ProcArg)) As (Object, Dictionary(Of String, (TType, Object)))
        Dim m = Catalog.GetModule(name)
        If m Is Nothing OrElse m.Kind <> "P" Then Throw New TsqlError(2812, "Could not find stored procedure '" & name & "'.")
        Dim body = CType(Parsed(m), ProcedureStatementBody)
        Return RunModule(name, body.Parameters, body.StatementList.Statements, args, False)
    End Function

    Private Shared Function Parsed(m As ModuleInfo) As TSqlStatement
        If m.Parsed Is Nothing Then m.Parsed = Parse(m.Text).Batches(0).Statements(0)
        Return CType(m.Parsed, TSqlStatement)
    End Function

    Private Function RunModule(name As String, defs As IList(Of ProcedureParameter), stmts As IList(Of TSqlStatement), args As List(Of ProcArg), positionalAfterNamed As Boolean) As (Object, Dictionary(Of String, (TType, Object)))
        Dim fr As New Frame With {.InProc = True, .ProcName = name}
        Dim noCountAntes = NoCount   ' a SET NOCOUNT inside the procedure ends with it, as in SQL Server
        Frames.Push(fr)
        Try
            For i = 0 To defs.Count - 1
                Dim d = defs(i)
                Dim pname = d.VariableName.Value
                Dim a = args.FirstOrDefault(Function(x) x.Name IsNot Nothing AndAlso x.Name.Equals(pname, StringComparison.OrdinalIgnoreCase))
                If a Is Nothing AndAlso i < args.Count AndAlso args(i).Name Is Nothing Then a = args(i)
                If a IsNot Nothing Then a.BoundName = pname
                Dim tt = TableType(d.DataType)
                If tt IsNot Nothing Then
                    Dim tname = pname & "#" & fr.Serial
                    CreateTable(tname, tt, True, fr)
                    fr.Vars(pname) = New Variable With {.TableName = tname, .Type = TType.Parse("sql_variant")}
                    If a IsNot Nothing AndAlso a.Rows IsNot Nothing Then InsertRows(FindTable(tname), a.Rows)
                    Continue For
                End If
                Dim t = TType.FromRef(d.DataType)
                Dim v As Object
                If a IsNot Nothing AndAlso Not a.IsDefault Then
                    v = Coerce(a.Value, t)
                ElseIf d.Value IsNot Nothing Then
                    v = Coerce(EvalScalar(d.Value), t)
                ElseIf d.Modifier = ParameterModifier.Output Then
                    v = Nothing
                Else
                    Throw New TsqlError(201, "Procedure or function '" & name & "' expects parameter '" & pname & "', which was not supplied.")
                End If
                fr.Vars(pname) = New Variable With {.Type = t, .Value = v}
            Next
            RunList(stmts, fr)
            Dim outs As New Dictionary(Of String, (TType, Object))(StringComparer.OrdinalIgnoreCase)
            For Each d In defs
                Dim v = fr.Vars(d.VariableName.Value)
                If v.TableName Is Nothing Then outs(d.VariableName.Value) = (v.Type, v.Value)
            Next
            Return (If(fr.ReturnValue Is Nothing, 0L, CObj(CLng(Coerce(fr.ReturnValue, TType.Parse("int"))))), outs)
        Catch ex As TsqlError
            If ex.Proc = "" Then ex.Proc = name
            Throw
        Finally
            DropFrame()
            NoCount = noCountAntes
        End Try
    End Function

    Private Function TableType(d As DataTypeReference) As TableDefinition
        If Not TypeOf d Is UserDataTypeReference Then Return Nothing
        Dim m = Catalog.GetModule(Catalog.ObjectName(d.Name.SchemaIdentifier?.Value, d.Name.BaseIdentifier.Value))
        If m Is Nothing OrElse m.Kind <> "TT" Then Return Nothing
        Return CType(Parsed(m), CreateTypeTableStatement).Definition
    End Function

    Private Sub DropFrame()
        Dim fr = Frames.Pop()
        For Each t In fr.OwnTables
            Try
                Exec("DROP TABLE IF EXISTS temp." & SqlRenderer.Q(t))
            Catch
            End Try
            TempTables.Remove(t)
        Next
    End Sub

    ' ---- transactions ----

    Private Function TranDescriptor() As Byte()
        Return BitConverter.GetBytes(TranId)
    End Function

    Private Sub BeginTran(w As TdsWriter)
        TranCount += 1
        If TranCount = 1 Then
            Exec("BEGIN IMMEDIATE")
            TranId = (CLng(Id) << 32) + Environment.TickCount
            w?.EnvChangeBin(8, TranDescriptor(), Array.Empty(Of Byte)())
        End If
    End Sub

    Private Sub EndTran(commit As Boolean, w As TdsWriter)
        If TranCount = 0 Then
            If commit Then Throw New TsqlError(3902, "The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION.")
            Throw New TsqlError(3903, "The ROLLBACK TRANSACTION request has no corresponding BEGIN TRANSACTION.")
        End If
        If commit AndAlso TranCount > 1 Then TranCount -= 1 : Return
        TranCount = 0
        Exec(If(commit, "COMMIT", "ROLLBACK"))
        If Not commit Then Catalog.Reload(Me)
        w?.EnvChangeBin(If(commit, 9, 10), Array.Empty(Of Byte)(), TranDescriptor())
    End Sub

    Public Sub TmBegin(w As TdsWriter)
        BeginTran(w)
    End Sub

    Public Sub TmEnd(commit As Boolean, w As TdsWriter)
        EndTran(commit, w)
    End Sub

    Public Sub SavePoint(name As String)
        If TranCount = 0 Then BeginTran(Nothing)
        Exec("SAVEPOINT " & SqlRenderer.Q(name))
    End Sub

    Public Sub RollbackTo(name As String, w As TdsWriter)
        Exec("ROLLBACK TO " & SqlRenderer.Q(name))
    End Sub

    Public Sub ResetConnection()
        If TranCount > 0 Then
            TranCount = 0
            Try
                Exec("ROLLBACK")
            Catch
            End Try
        End If
        For Each t In TempTables.Keys.ToList()
            Try
                Exec("DROP TABLE IF EXISTS temp." & SqlRenderer.Q(t))
            Catch
            End Try
        Next
        TempTables.Clear() : Cursors.Clear()
        NoCount = False
    End Sub

    ' ================= output =================

    Private Sub SendError(ex As TsqlError, fr As Frame)
        HadError = True
        LastErrorNumber = ex.Number
        If Out Is Nothing Then
            Console.Error.WriteLine("error " & ex.Number & " line " & ex.Line & ": " & ex.Message)
            Return
        End If
        Out.Message(True, ex.Number, ex.State, ex.Class, ex.Message, ex.Proc, ex.Line)
        Out.Done(If(fr.InProc, &HFF, &HFD), &H3, 0, 0)
    End Sub

    Private Sub SendInfo(msg As String, number As Integer, cls As Integer)
        If Out Is Nothing Then Console.Error.WriteLine(msg) : Return
        Out.Message(False, number, 1, cls, msg, Cur.ProcName, 1)
    End Sub

    Private Sub SendDone(curCmd As Integer, count As Long)
        If Out Is Nothing OrElse Capture IsNot Nothing Then Return
        Out.Done(If(Cur.InProc, &HFF, &HFD), &H1 Or If(NoCount, 0, &H10), curCmd, count)
    End Sub

    Private Sub SendResult(rs As ResultSet)
        RowCount = rs.Rows.Count
        If Capture IsNot Nothing Then Capture.Add(rs) : Return
        If Out Is Nothing Then Return
        Out.ResultSet(rs)
        SendDone(&HC1, rs.Rows.Count)
    End Sub

    ' ================= statements =================

    Private Function RunList(stmts As IList(Of TSqlStatement), fr As Frame) As Flow
        For Each st In stmts
            Try
                Dim fl = RunStmt(st, fr)
                If fl <> Flow.Normal Then Return fl
            Catch ex As TsqlError
                If ex.Line <= 1 AndAlso st.StartLine > 0 Then ex.Line = st.StartLine
                LastErrorNumber = ex.Number
                If TryDepth > 0 OrElse ex.AbortsBatch Then Throw
                SendError(ex, fr)
            End Try
        Next
        Return Flow.Normal
    End Function

    Private Function RunStmt(st As TSqlStatement, fr As Frame) As Flow
        Try
            Return RunStmtCore(st, fr)
        Catch ex As TsqlError
            Throw
        Catch ex As Exception
            Console.Error.WriteLine("stand-in failure on: " & String.Concat(Enumerable.Range(st.FirstTokenIndex, st.LastTokenIndex - st.FirstTokenIndex + 1).Select(Function(k) st.ScriptTokenStream(k).Text)))
            Console.Error.WriteLine(ex.ToString())
            Throw New TsqlError(50000, "The SQL Server stand-in could not run this statement: " & ex.Message)
        End Try
    End Function

    Private Function RunStmtCore(st As TSqlStatement, fr As Frame) As Flow
        Select Case True
            Case TypeOf st Is SelectStatement : RunSelect(CType(st, SelectStatement), fr)
            Case TypeOf st Is InsertStatement : RunInsert(CType(st, InsertStatement), fr)
            Case TypeOf st Is UpdateStatement : RunUpdate(CType(st, UpdateStatement), fr)
            Case TypeOf st Is DeleteStatement : RunDelete(CType(st, DeleteStatement), fr)
            Case TypeOf st Is DeclareVariableStatement
                For Each d In CType(st, DeclareVariableStatement).Declarations
                    Dim tt = TableType(d.DataType)
                    If tt IsNot Nothing Then
                        DeclareTable(d.VariableName.Value, tt, fr)
                        Continue For
                    End If
                    Dim t = TType.FromRef(d.DataType)
                    fr.Vars(d.VariableName.Value) = New Variable With {.Type = t, .Value = If(d.Value Is Nothing, Nothing, Coerce(EvalScalar(d.Value), t))}
                Next
            Case TypeOf st Is DeclareTableVariableStatement
                Dim b = CType(st, DeclareTableVariableStatement).Body
                DeclareTable(b.VariableName.Value, b.Definition, fr)
            Case TypeOf st Is SetVariableStatement
                Dim s = CType(st, SetVariableStatement)
                Dim v = GetVar(s.Variable.Name)
                Dim value = EvalScalar(s.Expression)
                v.Value = Coerce(Combine(v.Value, value, s.AssignmentKind), v.Type)
                RowCount = 1
            Case TypeOf st Is IfStatement
                Dim s = CType(st, IfStatement)
                If EvalPredicate(s.Predicate) Then
                    Return RunStmt(s.ThenStatement, fr)
                ElseIf s.ElseStatement IsNot Nothing Then
                    Return RunStmt(s.ElseStatement, fr)
                End If
            Case TypeOf st Is WhileStatement
                Dim s = CType(st, WhileStatement)
                While EvalPredicate(s.Predicate)
                    Dim fl = RunStmt(s.Statement, fr)
                    If fl = Flow.Break Then Exit While
                    If fl = Flow.Return Then Return fl
                End While
            Case TypeOf st Is BeginEndBlockStatement
                Return RunList(CType(st, BeginEndBlockStatement).StatementList.Statements, fr)
            Case TypeOf st Is BreakStatement : Return Flow.Break
            Case TypeOf st Is ContinueStatement : Return Flow.Continue
            Case TypeOf st Is ReturnStatement
                Dim e = CType(st, ReturnStatement).Expression
                fr.ReturnValue = If(e Is Nothing, Nothing, EvalScalar(e))
                Return Flow.Return
            Case TypeOf st Is TryCatchStatement
                Dim s = CType(st, TryCatchStatement)
                Dim caught As TsqlError = Nothing
                TryDepth += 1
                Try
                    Dim fl = RunList(s.TryStatements.Statements, fr)
                    If fl <> Flow.Normal Then Return fl
                Catch ex As TsqlError
                    caught = ex
                Finally
                    TryDepth -= 1
                End Try
                If caught IsNot Nothing Then
                    Dim saved = CurrentError
                    CurrentError = caught
                    Try
                        Return RunList(s.CatchStatements.Statements, fr)
                    Finally
                        CurrentError = saved
                    End Try
                End If
            Case TypeOf st Is ExecuteStatement : RunExecute(CType(st, ExecuteStatement).ExecuteSpecification, fr)
            Case TypeOf st Is RaiseErrorStatement
                Dim s = CType(st, RaiseErrorStatement)
                Dim first = EvalScalar(s.FirstParameter)
                Dim msg = If(TypeOf first Is String, CStr(first), "Error " & ToText(first))
                Dim args = s.OptionalParameters.Select(Function(p) EvalScalar(p)).ToList()
                msg = FormatRaise(msg, args)
                Dim sev = CInt(Coerce(EvalScalar(s.SecondParameter), TType.Parse("int")))
                Dim state = CInt(Coerce(EvalScalar(s.ThirdParameter), TType.Parse("int")))
                Dim num = If(TypeOf first Is String, 50000, CInt(Coerce(first, TType.Parse("int"))))
                If sev <= 10 Then
                    SendInfo(msg, num, sev)
                Else
                    Throw New TsqlError(num, msg, sev, state) With {.AbortsBatch = False, .Proc = fr.ProcName}
                End If
            Case TypeOf st Is ThrowStatement
                Dim s = CType(st, ThrowStatement)
                If s.ErrorNumber Is Nothing Then
                    If CurrentError Is Nothing Then Throw New TsqlError(10704, "To rethrow an error, a THROW statement must be used inside a CATCH block.")
                    Throw CurrentError
                End If
                Throw New TsqlError(CInt(Coerce(EvalScalar(s.ErrorNumber), TType.Parse("int"))), ToText(EvalScalar(s.Message)), 16, CInt(Coerce(EvalScalar(s.State), TType.Parse("int")))) With {.Proc = fr.ProcName}
            Case TypeOf st Is PrintStatement
                SendInfo(ToText(EvalScalar(CType(st, PrintStatement).Expression)), 0, 0)
            Case TypeOf st Is BeginTransactionStatement : BeginTran(Out)
            Case TypeOf st Is CommitTransactionStatement : EndTran(True, Out)
            Case TypeOf st Is RollbackTransactionStatement
                Dim n = CType(st, RollbackTransactionStatement).Name
                Dim sp = If(n Is Nothing, Nothing, If(n.Identifier?.Value, ToText(EvalScalar(n.ValueExpression))))
                If sp IsNot Nothing AndAlso SavePoints.Contains(sp) Then
                    RollbackTo(sp, Out)
                Else
                    EndTran(False, Out)
                End If
            Case TypeOf st Is SaveTransactionStatement
                Dim n = CType(st, SaveTransactionStatement).Name
                Dim sp = If(n.Identifier?.Value, ToText(EvalScalar(n.ValueExpression)))
                SavePoints.Add(sp) : SavePoint(sp)
            Case TypeOf st Is PredicateSetStatement
                Dim s = CType(st, PredicateSetStatement)
                If (s.Options And SetOptions.NoCount) <> 0 Then NoCount = s.IsOn
            Case TypeOf st Is SetCommandStatement
                For Each c In CType(st, SetCommandStatement).Commands.OfType(Of GeneralSetCommand)()
                    If c.CommandType = GeneralSetCommandType.DateFirst Then TsqlFunctions.DateFirst = CInt(Coerce(EvalScalar(c.Parameter), TType.Parse("int")))
                Next
            Case TypeOf st Is CreateTableStatement
                Dim s = CType(st, CreateTableStatement)
                Dim name = SqlRenderer.TableName(s.SchemaObjectName)
                CreateTable(name, s.Definition, name.StartsWith("#"), If(Frames.Count > 1 AndAlso fr.InProc, fr, Nothing))
            Case TypeOf st Is CreateTypeTableStatement
                Dim s = CType(st, CreateTypeTableStatement)
                Catalog.SaveModule(Me, SqlRenderer.TableName(s.Name), "TT", TextOf(st))
            Case TypeOf st Is ViewStatementBody
                Dim s = CType(st, ViewStatementBody)
                Dim name = SqlRenderer.TableName(s.SchemaObjectName)
                If Not TypeOf st Is CreateViewStatement Then Exec("DROP VIEW IF EXISTS " & SqlRenderer.Q(name))
                Dim r As New SqlRenderer(Me, s.SelectStatement)
                Dim cols = If(s.Columns.Count > 0, "(" & String.Join(", ", s.Columns.Select(Function(c) SqlRenderer.Q(c.Value))) & ")", "")
                Dim sql = "CREATE VIEW " & SqlRenderer.Q(name) & cols & " AS " & r.Sub1(s.SelectStatement)
                If r.Binds.Count > 0 Then Throw New TsqlError(4104, "A view cannot use variables.")
                Exec(sql)
                Catalog.SaveModule(Me, name, "V", TextOf(st))
            Case TypeOf st Is ProcedureStatementBody
                Dim s = CType(st, ProcedureStatementBody)
                Dim name = SqlRenderer.TableName(s.ProcedureReference.Name)
                If TypeOf st Is CreateProcedureStatement AndAlso Catalog.GetModule(name) IsNot Nothing Then Throw New TsqlError(2714, "There is already an object named '" & name & "' in the database.")
                Catalog.SaveModule(Me, name, "P", TextOf(st))
            Case TypeOf st Is FunctionStatementBody
                Dim s = CType(st, FunctionStatementBody)
                Catalog.SaveModule(Me, SqlRenderer.TableName(s.Name), "FN", TextOf(st))
            Case TypeOf st Is CreateIndexStatement
                Dim s = CType(st, CreateIndexStatement)
                Dim t = SqlRenderer.TableName(s.OnName)
                Dim r As New SqlRenderer(Me, s)
                Dim sql = "CREATE " & If(s.Unique, "UNIQUE ", "") & "INDEX IF NOT EXISTS " & If(t.StartsWith("#"), "temp.", "") & SqlRenderer.Q(t & "." & s.Name.Value) & " ON " & SqlRenderer.Q(t) &
                          " (" & String.Join(", ", s.Columns.Select(Function(c) SqlRenderer.Q(c.Column.MultiPartIdentifier.Identifiers.Last().Value))) & ")"
                If s.FilterPredicate IsNot Nothing Then sql &= " WHERE " & r.Sub1(s.FilterPredicate)
                Exec(sql)
            Case TypeOf st Is DropObjectsStatement
                Dim s = CType(st, DropObjectsStatement)
                For Each o In s.Objects
                    Dim name = SqlRenderer.TableName(o)
                    If TypeOf st Is DropTableStatement Then
                        Dim t = FindTable(name)
                        If t Is Nothing Then
                            If s.IsIfExists Then Continue For
                            Throw New TsqlError(3701, "Cannot drop the table '" & name & "', because it does not exist or you do not have permission.")
                        End If
                        Exec("DROP TABLE " & TableRef(t))
                        If t.IsTemp Then TempTables.Remove(name) Else Catalog.DropTable(Me, name)
                    ElseIf TypeOf st Is DropViewStatement Then
                        Exec("DROP VIEW IF EXISTS " & SqlRenderer.Q(name))
                        Catalog.DropModule(Me, name)
                    Else
                        Catalog.DropModule(Me, name)
                    End If
                Next
            Case TypeOf st Is DropTypeStatement
                Catalog.DropModule(Me, SqlRenderer.TableName(CType(st, DropTypeStatement).Name))
            Case TypeOf st Is AlterTableAddTableElementStatement
                AlterAdd(CType(st, AlterTableAddTableElementStatement))
            Case TypeOf st Is AlterTableAlterColumnStatement
                Dim s = CType(st, AlterTableAlterColumnStatement)
                Dim t = FindTable(SqlRenderer.TableName(s.SchemaObjectName))
                Dim c = t?.Find(s.ColumnIdentifier.Value)
                If c IsNot Nothing AndAlso s.DataType IsNot Nothing Then c.Type = TType.FromRef(s.DataType) : Catalog.SaveTable(Me, t)
            Case TypeOf st Is AlterTableDropTableElementStatement
                Dim s = CType(st, AlterTableDropTableElementStatement)
                Dim t = FindTable(SqlRenderer.TableName(s.SchemaObjectName))
                For Each e In s.AlterTableDropTableElements
                    If e.TableElementType = TableElementType.Column AndAlso t IsNot Nothing Then
                        Exec("ALTER TABLE " & TableRef(t) & " DROP COLUMN " & SqlRenderer.Q(e.Name.Value))
                        t.Columns.RemoveAll(Function(c) c.Name.Equals(e.Name.Value, StringComparison.OrdinalIgnoreCase))
                        Catalog.SaveTable(Me, t)
                    End If
                Next
            Case TypeOf st Is TruncateTableStatement
                Dim t = FindTable(SqlRenderer.TableName(CType(st, TruncateTableStatement).TableName))
                If t Is Nothing Then Throw New TsqlError(4701, "Cannot find the object because it does not exist.")
                Exec("DELETE FROM " & TableRef(t))
            Case TypeOf st Is DeclareCursorStatement
                Dim s = CType(st, DeclareCursorStatement)
                Cursors(s.Name.Value) = (s.CursorDefinition.Select, Nothing, 0)
            Case TypeOf st Is OpenCursorStatement
                Dim n = CType(st, OpenCursorStatement).Cursor.Name.Value
                Dim c = Cursors(n)
                Dim rs = QueryResult(c.Query, fr)
                Cursors(n) = (c.Query, rs.Rows, 0)
            Case TypeOf st Is FetchCursorStatement
                Dim s = CType(st, FetchCursorStatement)
                Dim n = s.Cursor.Name.Value
                Dim c = Cursors(n)
                If c.Rows IsNot Nothing AndAlso c.Pos < c.Rows.Count Then
                    Dim row = c.Rows(c.Pos)
                    For i = 0 To s.IntoVariables.Count - 1
                        SetVar(s.IntoVariables(i).Name, row(i))
                    Next
                    Cursors(n) = (c.Query, c.Rows, c.Pos + 1)
                    FetchStatus = 0
                Else
                    FetchStatus = -1
                End If
            Case TypeOf st Is CloseCursorStatement
            Case TypeOf st Is DeallocateCursorStatement
                Cursors.Remove(CType(st, DeallocateCursorStatement).Cursor.Name.Value)
            Case TypeOf st Is UseStatement, TypeOf st Is CreateSchemaStatement, TypeOf st Is SetIdentityInsertStatement,
                 TypeOf st Is SetTransactionIsolationLevelStatement, TypeOf st Is SetRowCountStatement, TypeOf st Is SetOnOffStatement,
                 TypeOf st Is SetStatisticsStatement, TypeOf st Is SetErrorLevelStatement, TypeOf st Is CheckpointStatement,
                 TypeOf st Is GrantStatement, TypeOf st Is DenyStatement, TypeOf st Is RevokeStatement, TypeOf st Is AlterTableConstraintModificationStatement,
                 TypeOf st Is DropIndexStatement, TypeOf st Is WaitForStatement, TypeOf st Is LabelStatement
                ' nothing to do on SQLite
            Case Else
                Throw New TsqlError(50000, "The SQL Server stand-in does not run " & st.GetType().Name & " statements.")
        End Select
        Return Flow.Normal
    End Function

    Private ReadOnly SavePoints As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)

    Private Shared Function TextOf(f As TSqlFragment) As String
        Return String.Concat(Enumerable.Range(f.FirstTokenIndex, f.LastTokenIndex - f.FirstTokenIndex + 1).Select(Function(k) f.ScriptTokenStream(k).Text))
    End Function

    Private Shared Function FormatRaise(msg As String, args As List(Of Object)) As String
        Dim k = 0
        Return Text.RegularExpressions.Regex.Replace(msg, "%[-+ 0#]*\d*(\.\d+)?(I64|h|l)?[disuoxX]", Function(m)
                                                                                                         If k >= args.Count Then Return "(null)"
                                                                                                         k += 1
                                                                                                         Return If(ToText(args(k - 1)), "(null)")
                                                                                                     End Function)
    End Function

    Private Shared Function Combine(old As Object, value As Object, kind As AssignmentKind) As Object
        Select Case kind
            Case AssignmentKind.AddEquals : Return TsqlFunctions.Plus(old, value)
            Case AssignmentKind.SubtractEquals : Return TsqlFunctions.Minus(old, value)
            Case AssignmentKind.MultiplyEquals : Return If(IsNull(old) OrElse IsNull(value), Nothing, CObj(CDbl(Coerce(old, TType.Parse("float"))) * CDbl(Coerce(value, TType.Parse("float")))))
            Case AssignmentKind.DivideEquals : Return If(IsNull(old) OrElse IsNull(value), Nothing, CObj(CDbl(Coerce(old, TType.Parse("float"))) / CDbl(Coerce(value, TType.Parse("float")))))
            Case Else : Return value
        End Select
    End Function

    ' ---- expressions ----

    Public Function EvalScalar(e As ScalarExpression) As Object
        Select Case True
            Case e Is Nothing : Return Nothing
            Case TypeOf e Is NullLiteral : Return Nothing
            Case TypeOf e Is IntegerLiteral : Return Long.Parse(CType(e, IntegerLiteral).Value, Inv)
            Case TypeOf e Is StringLiteral : Return CType(e, StringLiteral).Value
            Case TypeOf e Is NumericLiteral : Return Double.Parse(CType(e, NumericLiteral).Value, Inv)
            Case TypeOf e Is VariableReference : Return GetVarValue(CType(e, VariableReference).Name)
            Case TypeOf e Is UnaryExpression AndAlso TypeOf CType(e, UnaryExpression).Expression Is IntegerLiteral AndAlso CType(e, UnaryExpression).UnaryExpressionType = UnaryExpressionType.Negative
                Return -Long.Parse(CType(CType(e, UnaryExpression).Expression, IntegerLiteral).Value, Inv)
        End Select
        Dim r As New SqlRenderer(Me, e)
        Dim sql = "SELECT " & r.Sub1(e)
        Dim res = Query(sql, r.Binds)
        Return If(res.Rows.Count = 0, Nothing, res.Rows(0)(0))
    End Function

    Private Function EvalPredicate(p As BooleanExpression) As Boolean
        Dim r As New SqlRenderer(Me, p)
        Dim sql = "SELECT CASE WHEN " & r.Sub1(p) & " THEN 1 ELSE 0 END"
        Return CLng(Query(sql, r.Binds).Rows(0)(0)) = 1
    End Function

    ' ---- SELECT ----

    Private Function FirstSpec(q As QueryExpression) As QuerySpecification
        While True
            If TypeOf q Is QuerySpecification Then Return CType(q, QuerySpecification)
            If TypeOf q Is BinaryQueryExpression Then
                q = CType(q, BinaryQueryExpression).FirstQueryExpression
            ElseIf TypeOf q Is QueryParenthesisExpression Then
                q = CType(q, QueryParenthesisExpression).QueryExpression
            Else
                Return Nothing
            End If
        End While
        Return Nothing
    End Function

    Private Sub NoteCtes(w As WithCtesAndXmlNamespaces)
        Ctes.Clear()
        If w Is Nothing Then Return
        For Each c In w.CommonTableExpressions
            Ctes.Add(c.ExpressionName.Value)
        Next
    End Sub

    Private Sub RunSelect(s As SelectStatement, fr As Frame)
        NoteCtes(s.WithCtesAndXmlNamespaces)
        Dim spec = FirstSpec(s.QueryExpression)
        If spec IsNot Nothing AndAlso spec.SelectElements.Any(Function(e) TypeOf e Is SelectSetVariable) Then
            Dim r As New SqlRenderer(Me, s) With {.LiveVars = True}
            Dim sql = r.Sub1(s)
            Dim res = Query(sql, r.Binds)
            RowCount = res.Rows.Count
            Return
        End If
        Dim rs = QueryResult(s, fr)
        If s.Into IsNot Nothing Then
            Dim name = SqlRenderer.TableName(s.Into)
            Dim t = CreateTableFrom(name, rs.Columns, If(fr.InProc, fr, Nothing))
            InsertRows(t, rs.Rows.Select(Function(row) row.Select(Function(v) CObj(If(TypeOf v Is DateTime, Canon(CDate(v)), If(TypeOf v Is Decimal, CDbl(v), If(TypeOf v Is Boolean, If(CBool(v), 1L, 0L), v))))).ToArray()).ToList())
            RowCount = rs.Rows.Count
            SendDone(&HC3, rs.Rows.Count)
            Return
        End If
        SendResult(rs)
    End Sub

    ''' <summary>Runs a query and types its columns: declared types of table columns, else the expression's type, else the values'.</summary>
    Private Function QueryResult(s As SelectStatement, fr As Frame) As ResultSet
        NoteCtes(s.WithCtesAndXmlNamespaces)
        Dim r As New SqlRenderer(Me, s) With {.SkipInto = s.Into}
        Dim sql = r.Sub1(s)
        Dim raw = Query(sql, r.Binds)
        Dim spec = FirstSpec(s.QueryExpression)
        Dim elems As IList(Of SelectElement) = Nothing
        If spec IsNot Nothing AndAlso Not spec.SelectElements.Any(Function(e) TypeOf e Is SelectStarExpression) AndAlso spec.SelectElements.Count = raw.Names.Length Then
            elems = spec.SelectElements
            r.PushScope(r.ScopeOf(spec.FromClause))
        End If
        Dim rs As New ResultSet With {.Rows = raw.Rows}
        For i = 0 To raw.Names.Length - 1
            Dim name = raw.Names(i)
            Dim t As TType = Nothing
            If raw.Origins(i) IsNot Nothing Then t = FindTable(raw.Tables(i))?.Find(raw.Origins(i))?.Type
            If elems IsNot Nothing Then
                Dim se = TryCast(elems(i), SelectScalarExpression)
                If se IsNot Nothing Then
                    If t Is Nothing OrElse Not TypeOf se.Expression Is ColumnReferenceExpression Then t = If(r.InferType(se.Expression), t)
                    If se.ColumnName Is Nothing AndAlso Not TypeOf se.Expression Is ColumnReferenceExpression Then name = ""
                End If
            End If
            If t IsNot Nothing AndAlso Not Fits(raw.Rows, i, t) Then t = Nothing
            If t Is Nothing Then t = TypeFromValues(raw.Rows, i)
            Dim col = i, limit = Math.Min(t.Length, 4000)
            If t.Kind = TKind.String AndAlso Not t.IsMax AndAlso raw.Rows.Any(Function(row) Not IsNull(row(col)) AndAlso ToText(row(col)).Length > limit) Then t = TType.Parse("nvarchar(max)")
            rs.Columns.Add(New ResultColumn(name, t))
            For Each row In raw.Rows
                row(i) = ToWire(row(i), t)
            Next
        Next
        Return rs
    End Function

    ' ---- INSERT / UPDATE / DELETE ----

    Private Function Target(t As TableReference, from As FromClause, r As SqlRenderer) As (Table As TableInfo, Ref As TableReference)
        Dim name As String
        If TypeOf t Is VariableTableReference Then
            name = TableVarName(CType(t, VariableTableReference).Variable.Name)
        ElseIf TypeOf t Is NamedTableReference Then
            Dim n = CType(t, NamedTableReference).SchemaObject
            name = SqlRenderer.TableName(n)
            If from IsNot Nothing AndAlso n.SchemaIdentifier Is Nothing Then
                Dim found = FindRef(from.TableReferences, n.BaseIdentifier.Value, r)
                If found IsNot Nothing Then
                    Dim info = If(TypeOf found Is VariableTableReference, FindTable(TableVarName(CType(found, VariableTableReference).Variable.Name)), FindTable(SqlRenderer.TableName(CType(found, NamedTableReference).SchemaObject)))
                    Return (info, found)
                End If
            End If
        Else
            Throw New TsqlError(50000, "The SQL Server stand-in cannot change this kind of target.")
        End If
        Dim ti = FindTable(name)
        If ti Is Nothing Then Throw New TsqlError(208, "Invalid object name '" & name & "'.")
        If from IsNot Nothing Then Return (ti, FindRef(from.TableReferences, name, r))
        Return (ti, Nothing)
    End Function

    Private Function FindRef(refs As IList(Of TableReference), name As String, r As SqlRenderer) As TableReference
        For Each t In refs
            If TypeOf t Is JoinTableReference Then
                Dim j = CType(t, JoinTableReference)
                Dim x = If(FindRef({j.FirstTableReference}, name, r), FindRef({j.SecondTableReference}, name, r))
                If x IsNot Nothing Then Return x
            ElseIf TypeOf t Is JoinParenthesisTableReference Then
                Dim x = FindRef({CType(t, JoinParenthesisTableReference).Join}, name, r)
                If x IsNot Nothing Then Return x
            ElseIf TypeOf t Is NamedTableReference OrElse TypeOf t Is VariableTableReference Then
                Dim ex = r.Exposed(t)
                If ex IsNot Nothing AndAlso ex.Equals(name, StringComparison.OrdinalIgnoreCase) Then Return t
                If TypeOf t Is NamedTableReference AndAlso SqlRenderer.TableName(CType(t, NamedTableReference).SchemaObject).Equals(name, StringComparison.OrdinalIgnoreCase) Then Return t
            End If
        Next
        Return Nothing
    End Function

    Private Sub AfterInsert(t As TableInfo, changes As Integer, fr As Frame)
        If changes = 0 OrElse t.Identity Is Nothing Then Return
        Dim rid = Native.sqlite3_last_insert_rowid(Db)
        Dim v = If(t.IdentityIsRowid, CObj(rid), Scalar("SELECT " & SqlRenderer.Q(t.Identity.Name) & " FROM " & TableRef(t) & " WHERE rowid = ?1", rid))
        LastIdentity = v
        fr.ScopeIdentity = v
    End Sub

    Private Sub RunInsert(s As InsertStatement, fr As Frame)
        NoteCtes(s.WithCtesAndXmlNamespaces)
        Dim spec = s.InsertSpecification
        Dim r As New SqlRenderer(Me, s)
        Dim tgt = Target(spec.Target, Nothing, r)
        Dim t = tgt.Table
        Dim cols As List(Of ColumnInfo)
        If spec.Columns.Count > 0 Then
            cols = spec.Columns.Select(Function(c)
                                           Dim n = c.MultiPartIdentifier.Identifiers.Last().Value
                                           Dim ci = t.Find(n)
                                           If ci Is Nothing Then Throw New TsqlError(207, "Invalid column name '" & n & "'.")
                                           Return ci
                                       End Function).ToList()
        Else
            cols = t.Columns.Where(Function(c) Not c.IsIdentity).ToList()
        End If
        Dim colSql = "(" & String.Join(", ", cols.Select(Function(c) SqlRenderer.Q(c.Name))) & ")"
        Dim head = "INSERT INTO " & TableRef(t) & " "
        Dim sql As String
        If TypeOf spec.InsertSource Is ExecuteInsertSource Then
            Dim captured As New List(Of ResultSet)
            Dim saved = Capture
            Capture = captured
            Try
                RunExecute(CType(spec.InsertSource, ExecuteInsertSource).Execute, fr)
            Finally
                Capture = saved
            End Try
            Dim rows = captured.SelectMany(Function(x) x.Rows).Select(Function(row) row.Select(Function(v) FromClient(v)).ToArray()).ToList()
            Dim n = InsertRows(t, rows, cols)
            AfterInsert(t, n, fr)
            RowCount = n : SendDone(&HC3, n)
            Return
        ElseIf TypeOf spec.InsertSource Is ValuesInsertSource Then
            Dim vs = CType(spec.InsertSource, ValuesInsertSource)
            If vs.IsDefaultValues Then
                sql = head & "DEFAULT VALUES"
            Else
                Dim rows = vs.RowValues.Select(Function(rv)
                                                   If rv.ColumnValues.Count <> cols.Count Then Throw New TsqlError(110, "There are fewer columns in the INSERT statement than values specified in the VALUES clause.")
                                                   Return "(" & String.Join(", ", rv.ColumnValues.Select(Function(v, i) Coerced(r, v, cols(i)))) & ")"
                                               End Function)
                sql = head & colSql & " VALUES " & String.Join(", ", rows)
            End If
        Else
            Dim sel = CType(spec.InsertSource, SelectInsertSource).Select
            Dim inner = r.Sub1(sel)
            Dim names = String.Join(", ", cols.Select(Function(c, i) "c" & i))
            Dim outer = String.Join(", ", cols.Select(Function(c, i) "t_coerce(c" & i & ", '" & c.Type.ToString() & "')"))
            sql = "WITH ""__src""(" & names & ") AS (" & inner & ") " & head & colSql & " SELECT " & outer & " FROM ""__src"" WHERE 1"
        End If
        If s.WithCtesAndXmlNamespaces IsNot Nothing AndAlso TypeOf spec.InsertSource Is ValuesInsertSource Then sql = r.Sub1(s.WithCtesAndXmlNamespaces) & " " & sql
        If s.WithCtesAndXmlNamespaces IsNot Nothing AndAlso TypeOf spec.InsertSource Is SelectInsertSource Then sql = sql.Replace("WITH ""__src""", r.Sub1(s.WithCtesAndXmlNamespaces) & ", ""__src""")
        Dim changes = ExecList(sql, r.Binds, "INSERT")
        AfterInsert(t, changes, fr)
        RowCount = changes
        SendDone(&HC3, changes)
    End Sub

    Private Shared Function Coerced(r As SqlRenderer, v As ScalarExpression, c As ColumnInfo) As String
        If TypeOf v Is DefaultLiteral Then Return "NULL"
        Return "t_coerce(" & r.Sub1(v) & ", '" & c.Type.ToString() & "')"
    End Function

    Private Function InsertRows(t As TableInfo, rows As List(Of Object()), Optional cols As List(Of ColumnInfo) = Nothing) As Integer
        If cols Is Nothing Then cols = t.Columns.Where(Function(c) Not c.IsIdentity OrElse rows.Count = 0 OrElse rows(0).Length = t.Columns.Count).ToList()
        If rows.Count = 0 Then Return 0
        Dim sql = "INSERT INTO " & TableRef(t) & " (" & String.Join(", ", cols.Select(Function(c) SqlRenderer.Q(c.Name))) & ") VALUES (" &
                  String.Join(", ", cols.Select(Function(c, i) "t_coerce(?" & (i + 1) & ", '" & c.Type.ToString() & "')")) & ")"
        Dim n = 0
        For Each row In rows
            n += ExecList(sql, row.Take(cols.Count).Select(Function(v) FromClient(v)).ToList(), "INSERT")
        Next
        Return n
    End Function

    Private Function SetList(r As SqlRenderer, t As TableInfo, clauses As IList(Of SetClause)) As List(Of (Col As String, Expr As String))
        Dim l As New List(Of (String, String))
        For Each sc In clauses
            Dim a = TryCast(sc, AssignmentSetClause)
            If a Is Nothing OrElse a.Column Is Nothing Then Throw New TsqlError(50000, "The SQL Server stand-in only runs SET column = value in UPDATE.")
            Dim cname = a.Column.MultiPartIdentifier.Identifiers.Last().Value
            Dim ci = t.Find(cname)
            If ci Is Nothing Then Throw New TsqlError(207, "Invalid column name '" & cname & "'.")
            Dim e = r.Sub1(a.NewValue)
            Select Case a.AssignmentKind
                Case AssignmentKind.AddEquals : e = "t_add(" & r.Sub1(a.Column) & ", " & e & ")"
                Case AssignmentKind.SubtractEquals : e = "t_sub(" & r.Sub1(a.Column) & ", " & e & ")"
                Case AssignmentKind.MultiplyEquals : e = r.Sub1(a.Column) & " * (" & e & ")"
                Case AssignmentKind.DivideEquals : e = r.Sub1(a.Column) & " / (" & e & ")"
            End Select
            l.Add((SqlRenderer.Q(ci.Name), "t_coerce(" & e & ", '" & ci.Type.ToString() & "')"))
        Next
        Return l
    End Function

    Private Sub RunUpdate(s As UpdateStatement, fr As Frame)
        NoteCtes(s.WithCtesAndXmlNamespaces)
        Dim spec = s.UpdateSpecification
        Dim r As New SqlRenderer(Me, s)
        Dim tgt = Target(spec.Target, spec.FromClause, r)
        Dim t = tgt.Table
        Dim sql As String
        Dim withSql = If(s.WithCtesAndXmlNamespaces Is Nothing, "", r.Sub1(s.WithCtesAndXmlNamespaces) & " ")
        If spec.FromClause Is Nothing Then
            r.PushScope(New Dictionary(Of String, TableInfo)(StringComparer.OrdinalIgnoreCase) From {{t.Name, t}})
            Dim sets = SetList(r, t, spec.SetClauses)
            sql = withSql & "UPDATE " & TableRef(t) & " SET " & String.Join(", ", sets.Select(Function(x) x.Col & " = " & x.Expr))
            If spec.WhereClause IsNot Nothing Then sql &= " " & r.Sub1(spec.WhereClause)
        Else
            r.PushScope(r.ScopeOf(spec.FromClause))
            Dim alias1 = SqlRenderer.Q(r.Exposed(tgt.Ref))
            Dim fromSql = r.Sub1(spec.FromClause)
            Dim whereSql = If(spec.WhereClause Is Nothing, "", " AND (" & r.Sub1(spec.WhereClause.SearchCondition) & ")")
            Dim sets = SetList(r, t, spec.SetClauses)
            sql = withSql & "UPDATE " & TableRef(t) & " AS ""__u"" SET (" & String.Join(", ", sets.Select(Function(x) x.Col)) & ") = (SELECT " &
                  String.Join(", ", sets.Select(Function(x) x.Expr)) & " " & fromSql & " WHERE " & alias1 & ".rowid = ""__u"".rowid" & whereSql & " LIMIT 1)" &
                  " WHERE ""__u"".rowid IN (SELECT " & alias1 & ".rowid " & fromSql & " WHERE 1" & whereSql & ")"
        End If
        Dim changes = ExecList(sql, r.Binds, "UPDATE")
        RowCount = changes
        SendDone(&HC5, changes)
    End Sub

    Private Sub RunDelete(s As DeleteStatement, fr As Frame)
        NoteCtes(s.WithCtesAndXmlNamespaces)
        Dim spec = s.DeleteSpecification
        Dim r As New SqlRenderer(Me, s)
        Dim tgt = Target(spec.Target, spec.FromClause, r)
        Dim t = tgt.Table
        Dim withSql = If(s.WithCtesAndXmlNamespaces Is Nothing, "", r.Sub1(s.WithCtesAndXmlNamespaces) & " ")
        Dim sql As String
        If spec.FromClause Is Nothing Then
            sql = withSql & "DELETE FROM " & TableRef(t)
            If spec.WhereClause IsNot Nothing Then sql &= " " & r.Sub1(spec.WhereClause)
        Else
            Dim alias1 = SqlRenderer.Q(r.Exposed(tgt.Ref))
            sql = withSql & "DELETE FROM " & TableRef(t) & " WHERE rowid IN (SELECT " & alias1 & ".rowid " & r.Sub1(spec.FromClause) &
                  If(spec.WhereClause Is Nothing, "", " " & r.Sub1(spec.WhereClause)) & ")"
        End If
        Dim changes = ExecList(sql, r.Binds, "DELETE")
        RowCount = changes
        SendDone(&HC4, changes)
    End Sub

    ' ---- EXEC ----

    Private Sub RunExecute(spec As ExecuteSpecification, fr As Frame)
        Dim strs = TryCast(spec.ExecutableEntity, ExecutableStringList)
        If strs IsNot Nothing Then
            Dim text = String.Concat(strs.Strings.Select(Function(x) ToText(EvalScalar(x))))
            Dim dyn As New Frame With {.InProc = fr.InProc, .ProcName = fr.ProcName}
            Frames.Push(dyn)
            Try
                Dim script = Parse(text)
                For Each b In script.Batches
                    RunList(b.Statements, dyn)
                Next
            Finally
                DropFrame()
            End Try
            Return
        End If
        Dim pref = CType(spec.ExecutableEntity, ExecutableProcedureReference)
        Dim name As String
        If pref.ProcedureReference.ProcedureVariable IsNot Nothing Then
            name = Catalog.NameOf2(ToText(GetVarValue(pref.ProcedureReference.ProcedureVariable.Name)))
        Else
            name = SqlRenderer.TableName(pref.ProcedureReference.ProcedureReference.Name)
        End If
        Dim args As New List(Of ProcArg)
        For Each p In pref.Parameters
            Dim a As New ProcArg With {.Name = p.Variable?.Name, .IsOutput = p.IsOutput}
            If TypeOf p.ParameterValue Is DefaultLiteral Then
                a.IsDefault = True
            ElseIf TypeOf p.ParameterValue Is VariableReference Then
                Dim vname = CType(p.ParameterValue, VariableReference).Name
                Dim v = GetVar(vname)
                If v.TableName IsNot Nothing Then
                    a.Rows = Query("SELECT * FROM temp." & SqlRenderer.Q(v.TableName), Array.Empty(Of Object)()).Rows
                Else
                    a.Value = v.Value
                End If
                If p.IsOutput Then a.OutVar = vname
            Else
                a.Value = EvalScalar(p.ParameterValue)
            End If
            args.Add(a)
        Next
        Dim res As (Ret As Object, Outputs As Dictionary(Of String, (TType, Object)))
        If name.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) Then
            res = ExecuteSql(args)
        Else
            res = CallProcedure(name, args)
        End If
        For Each a In args
            If a.OutVar Is Nothing Then Continue For
            Dim o As (TType, Object) = Nothing
            Dim key = a.BoundName
            If key Is Nothing Then Continue For
            If res.Outputs.TryGetValue(key, o) Then SetVar(a.OutVar, o.Item2)
        Next
        If spec.Variable IsNot Nothing Then SetVar(spec.Variable.Name, res.Ret)
    End Sub

    ''' <summary>Calls a scalar user function (from the t_udf SQLite function).</summary>
    Public Function CallFunction(name As String, args As Object()) As Object
        Dim m = Catalog.GetModule(Catalog.NameOf2(name))
        If m Is Nothing OrElse m.Kind <> "FN" Then Throw New TsqlError(4121, "Cannot find either column ""dbo"" or the user-defined function or aggregate """ & name & """, or the name is ambiguous.")
        Dim body = CType(Parsed(m), FunctionStatementBody)
        Dim fr As New Frame With {.InProc = True, .ProcName = name}
        Dim savedOut = Out
        Out = Nothing
        Frames.Push(fr)
        Try
            For i = 0 To body.Parameters.Count - 1
                Dim d = body.Parameters(i)
                Dim t = TType.FromRef(d.DataType)
                fr.Vars(d.VariableName.Value) = New Variable With {.Type = t, .Value = Coerce(If(i < args.Length, args(i), If(d.Value Is Nothing, Nothing, EvalScalar(d.Value))), t)}
            Next
            RunList(body.StatementList.Statements, fr)
            Dim rt = TryCast(body.ReturnType, ScalarFunctionReturnType)
            Return If(rt Is Nothing, fr.ReturnValue, Coerce(fr.ReturnValue, TType.FromRef(rt.DataType)))
        Finally
            DropFrame()
            Out = savedOut
        End Try
    End Function

    Public Function FunctionReturnType(name As String) As TType
        Dim m = Catalog.GetModule(name)
        If m Is Nothing OrElse m.Kind <> "FN" Then Return Nothing
        Dim rt = TryCast(CType(Parsed(m), FunctionStatementBody).ReturnType, ScalarFunctionReturnType)
        Return If(rt Is Nothing, Nothing, TType.FromRef(rt.DataType))
    End Function

    ''' <summary>The SELECT of an inline table-valued function, its parameters bound to the call's values.</summary>
    Public Function InlineFunctionSql(name As String, params As IList(Of ScalarExpression), outer As SqlRenderer) As String
        Dim m = Catalog.GetModule(name)
        If m Is Nothing OrElse m.Kind <> "FN" Then Throw New TsqlError(208, "Invalid object name '" & name & "'.")
        Dim body = CType(Parsed(m), FunctionStatementBody)
        Dim rt = TryCast(body.ReturnType, SelectFunctionReturnType)
        If rt Is Nothing Then Throw New TsqlError(50000, "The SQL Server stand-in only runs inline table-valued functions.")
        Dim values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        For i = 0 To body.Parameters.Count - 1
            Dim d = body.Parameters(i)
            values(d.VariableName.Value) = Coerce(If(i < params.Count, EvalScalar(params(i)), EvalScalar(d.Value)), TType.FromRef(d.DataType))
        Next
        Dim saved = VarOverride
        VarOverride = values
        Try
            Dim r As New SqlRenderer(Me, rt.SelectStatement, outer.Binds)
            Return r.Sub1(rt.SelectStatement)
        Finally
            VarOverride = saved
        End Try
    End Function

    ' ---- DDL ----

    Private Sub DeclareTable(name As String, def As TableDefinition, fr As Frame)
        Dim tname = name & "#" & fr.Serial
        CreateTable(tname, def, True, fr)
        fr.Vars(name) = New Variable With {.TableName = tname, .Type = TType.Parse("sql_variant")}
    End Sub

    Private Function CreateTableFrom(name As String, cols As List(Of ResultColumn), owner As Frame) As TableInfo
        Dim temp = name.StartsWith("#")
        Dim t As New TableInfo With {.Name = name, .IsTemp = temp}
        For Each c In cols
            Dim cn = If(c.Name = "", "Column" & (t.Columns.Count + 1), c.Name)
            t.Columns.Add(New ColumnInfo With {.Name = cn, .Type = c.Type})
        Next
        If FindTable(name) IsNot Nothing Then Throw New TsqlError(2714, "There is already an object named '" & name & "' in the database.")
        Exec("CREATE " & If(temp, "TEMP ", "") & "TABLE " & SqlRenderer.Q(name) & " (" & String.Join(", ", t.Columns.Select(Function(c) SqlRenderer.Q(c.Name) & " " & c.Type.SqliteDecl())) & ")")
        Register(t, owner)
        Return t
    End Function

    Private Sub Register(t As TableInfo, owner As Frame)
        If t.IsTemp Then
            TempTables(t.Name) = t
            owner?.OwnTables.Add(t.Name)
        Else
            Catalog.SaveTable(Me, t)
        End If
    End Sub

    Public Sub CreateTable(name As String, def As TableDefinition, temp As Boolean, owner As Frame)
        If FindTable(name) IsNot Nothing Then Throw New TsqlError(2714, "There is already an object named '" & name & "' in the database.")
        Dim t As New TableInfo With {.Name = name, .IsTemp = temp}
        Dim pkCols As New List(Of String)
        For Each c In def.TableConstraints.OfType(Of UniqueConstraintDefinition)().Where(Function(u) u.IsPrimaryKey)
            pkCols.AddRange(c.Columns.Select(Function(x) x.Column.MultiPartIdentifier.Identifiers.Last().Value))
        Next
        For Each cd In def.ColumnDefinitions
            If cd.Constraints.OfType(Of UniqueConstraintDefinition)().Any(Function(u) u.IsPrimaryKey) Then pkCols.Add(cd.ColumnIdentifier.Value)
        Next
        Dim parts As New List(Of String)
        Dim identTrigger As String = Nothing
        For Each cd In def.ColumnDefinitions
            Dim ty = If(cd.DataType Is Nothing, TType.Parse("sql_variant"), TType.FromRef(cd.DataType))
            Dim ci As New ColumnInfo With {.Name = cd.ColumnIdentifier.Value, .Type = ty, .IsIdentity = cd.IdentityOptions IsNot Nothing}
            t.Columns.Add(ci)
            Dim q = SqlRenderer.Q(ci.Name)
            If cd.ComputedColumnExpression IsNot Nothing Then
                Dim rc As New SqlRenderer(Me, cd.ComputedColumnExpression)
                parts.Add(q & " ANY GENERATED ALWAYS AS (" & rc.Sub1(cd.ComputedColumnExpression) & ") VIRTUAL")
                Continue For
            End If
            Dim sb As New Text.StringBuilder(q & " " & ty.SqliteDecl())
            Dim rowidIdent = ci.IsIdentity AndAlso ty.Kind = TKind.Int AndAlso pkCols.Count = 1 AndAlso pkCols(0).Equals(ci.Name, StringComparison.OrdinalIgnoreCase)
            If rowidIdent Then
                sb.Append(" PRIMARY KEY AUTOINCREMENT")
                t.IdentityIsRowid = True
            ElseIf ci.IsIdentity Then
                Dim seed = If(cd.IdentityOptions.IdentitySeed Is Nothing, 1L, CLng(Coerce(EvalScalar(cd.IdentityOptions.IdentitySeed), TType.Parse("bigint"))))
                Dim inc = If(cd.IdentityOptions.IdentityIncrement Is Nothing, 1L, CLng(Coerce(EvalScalar(cd.IdentityOptions.IdentityIncrement), TType.Parse("bigint"))))
                identTrigger = "CREATE " & If(temp, "TEMP ", "") & "TRIGGER " & SqlRenderer.Q(name & "#ident") & " AFTER INSERT ON " & SqlRenderer.Q(name) &
                    " WHEN NEW." & q & " IS NULL BEGIN UPDATE " & SqlRenderer.Q(name) & " SET " & q & " = (SELECT coalesce(max(" & q & ") + " & inc & ", " & seed & ") FROM " & SqlRenderer.Q(name) & ") WHERE rowid = NEW.rowid; END"
            End If
            For Each con In cd.Constraints
                Select Case True
                    Case TypeOf con Is NullableConstraintDefinition
                        If Not CType(con, NullableConstraintDefinition).Nullable AndAlso Not (ci.IsIdentity AndAlso Not rowidIdent) Then sb.Append(" NOT NULL")
                    Case TypeOf con Is UniqueConstraintDefinition
                        Dim u = CType(con, UniqueConstraintDefinition)
                        If u.IsPrimaryKey Then
                            If Not rowidIdent AndAlso pkCols.Count = 1 Then sb.Append(" PRIMARY KEY")
                            If Not ci.IsIdentity AndAlso Not sb.ToString().Contains("NOT NULL") Then sb.Append(" NOT NULL")
                        Else
                            sb.Append(" UNIQUE")
                        End If
                    Case TypeOf con Is ForeignKeyConstraintDefinition
                        If Not temp Then sb.Append(" " & References(CType(con, ForeignKeyConstraintDefinition)))
                    Case TypeOf con Is CheckConstraintDefinition
                        Dim rc As New SqlRenderer(Me, con)
                        sb.Append(" CHECK (" & rc.Sub1(CType(con, CheckConstraintDefinition).CheckCondition) & ")")
                    Case TypeOf con Is DefaultConstraintDefinition
                        sb.Append(" DEFAULT (" & DefaultSql(CType(con, DefaultConstraintDefinition).Expression, ty) & ")")
                End Select
            Next
            If cd.DefaultConstraint IsNot Nothing Then sb.Append(" DEFAULT (" & DefaultSql(cd.DefaultConstraint.Expression, ty) & ")")
            parts.Add(sb.ToString())
        Next
        For Each con In def.TableConstraints
            Select Case True
                Case TypeOf con Is UniqueConstraintDefinition
                    Dim u = CType(con, UniqueConstraintDefinition)
                    If u.IsPrimaryKey AndAlso (t.IdentityIsRowid OrElse False) Then Continue For
                    parts.Add(If(u.IsPrimaryKey, "PRIMARY KEY", "UNIQUE") & " (" & String.Join(", ", u.Columns.Select(Function(x) SqlRenderer.Q(x.Column.MultiPartIdentifier.Identifiers.Last().Value))) & ")")
                Case TypeOf con Is ForeignKeyConstraintDefinition
                    Dim f = CType(con, ForeignKeyConstraintDefinition)
                    If Not temp Then parts.Add("FOREIGN KEY (" & String.Join(", ", f.Columns.Select(Function(x) SqlRenderer.Q(x.Value))) & ") " & References(f))
                Case TypeOf con Is CheckConstraintDefinition
                    Dim rc As New SqlRenderer(Me, con)
                    parts.Add("CHECK (" & rc.Sub1(CType(con, CheckConstraintDefinition).CheckCondition) & ")")
            End Select
        Next
        Exec("CREATE " & If(temp, "TEMP ", "") & "TABLE " & SqlRenderer.Q(name) & " (" & String.Join(", ", parts) & ")")
        If identTrigger IsNot Nothing Then Exec(identTrigger)
        If t.IdentityIsRowid Then
            Dim cd = def.ColumnDefinitions.First(Function(c) c.IdentityOptions IsNot Nothing)
            Dim seed = If(cd.IdentityOptions.IdentitySeed Is Nothing, 1L, CLng(Coerce(EvalScalar(cd.IdentityOptions.IdentitySeed), TType.Parse("bigint"))))
            If seed <> 1 Then Exec("INSERT INTO " & If(temp, "temp.", "") & "sqlite_sequence (name, seq) VALUES (?1, ?2)", name, seed - 1)
        End If
        For Each ix In def.Indexes
            Exec("CREATE " & If(ix.Unique, "UNIQUE ", "") & "INDEX IF NOT EXISTS " & If(temp, "temp.", "") & SqlRenderer.Q(name & "." & ix.Name.Value) & " ON " & SqlRenderer.Q(name) &
                 " (" & String.Join(", ", ix.Columns.Select(Function(c) SqlRenderer.Q(c.Column.MultiPartIdentifier.Identifiers.Last().Value))) & ")")
        Next
        Register(t, owner)
    End Sub

    Private Function DefaultSql(e As ScalarExpression, ty As TType) As String
        Dim r As New SqlRenderer(Me, e)
        Return "t_coerce(" & r.Sub1(e) & ", '" & ty.ToString() & "')"
    End Function

    Private Function References(f As ForeignKeyConstraintDefinition) As String
        Dim s = "REFERENCES " & SqlRenderer.Q(SqlRenderer.TableName(f.ReferenceTableName))
        If f.ReferencedTableColumns.Count > 0 Then s &= " (" & String.Join(", ", f.ReferencedTableColumns.Select(Function(x) SqlRenderer.Q(x.Value))) & ")"
        Select Case f.DeleteAction
            Case DeleteUpdateAction.Cascade : s &= " ON DELETE CASCADE"
            Case DeleteUpdateAction.SetNull : s &= " ON DELETE SET NULL"
            Case DeleteUpdateAction.SetDefault : s &= " ON DELETE SET DEFAULT"
        End Select
        Select Case f.UpdateAction
            Case DeleteUpdateAction.Cascade : s &= " ON UPDATE CASCADE"
            Case DeleteUpdateAction.SetNull : s &= " ON UPDATE SET NULL"
        End Select
        Return s
    End Function

    Private Sub AlterAdd(s As AlterTableAddTableElementStatement)
        Dim name = SqlRenderer.TableName(s.SchemaObjectName)
        Dim t = FindTable(name)
        If t Is Nothing Then Throw New TsqlError(4902, "Cannot find the object """ & name & """ because it does not exist or you do not have permissions.")
        For Each cd In s.Definition.ColumnDefinitions
            Dim ty = TType.FromRef(cd.DataType)
            Dim sb As New Text.StringBuilder("ALTER TABLE " & TableRef(t) & " ADD COLUMN " & SqlRenderer.Q(cd.ColumnIdentifier.Value) & " " & ty.SqliteDecl())
            Dim def = If(cd.DefaultConstraint?.Expression, cd.Constraints.OfType(Of DefaultConstraintDefinition)().FirstOrDefault()?.Expression)
            If def IsNot Nothing Then
                ' SQLite takes only constant defaults here: evaluate it now
                Dim v = Coerce(EvalScalar(def), ty)
                sb.Append(" DEFAULT " & If(v Is Nothing, "NULL", If(TypeOf v Is String, "'" & CStr(v).Replace("'", "''") & "'", Convert.ToString(v, Inv))))
            End If
            Exec(sb.ToString())
            t.Columns.Add(New ColumnInfo With {.Name = cd.ColumnIdentifier.Value, .Type = ty, .IsIdentity = cd.IdentityOptions IsNot Nothing})
        Next
        For Each con In s.Definition.TableConstraints.OfType(Of UniqueConstraintDefinition)()
            Exec("CREATE UNIQUE INDEX IF NOT EXISTS " & SqlRenderer.Q(name & "." & If(con.ConstraintIdentifier?.Value, "uq" & Environment.TickCount)) & " ON " & SqlRenderer.Q(name) &
                 " (" & String.Join(", ", con.Columns.Select(Function(x) SqlRenderer.Q(x.Column.MultiPartIdentifier.Identifiers.Last().Value))) & ")")
        Next
        Catalog.SaveTable(Me, t)
    End Sub
End Class
