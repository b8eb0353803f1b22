' Stand-in for Microsoft SQL Server, for tests and local runs: turns a T-SQL statement (from
' ScriptDom's tree) into SQLite SQL, token by token: [x] -> "x", @v -> a bound value, TOP n ->
' LIMIT n, a + b -> t_add(a, b), schema prefixes kept as part of the table name, built-in
' functions -> the t_* functions that TsqlFunctions registers.
Imports System.Text
Imports Microsoft.SqlServer.TransactSql.ScriptDom

''' <summary>
''' Rewrites one T-SQL fragment into SQLite text by walking its token stream. The constructor's
''' visitor records, by first token, each fragment that needs rewriting. EmitRange copies the tokens
''' and hands the widest recorded fragment at each position to SpecialCore, while Active stops a
''' fragment from being rewritten again inside itself. Values of variables and functions go into
''' Binds as numbered ? parameters. A stack of FROM scopes lets InferType guess types for division,
''' CAST and CONVERT.
''' </summary>
Public Class SqlRenderer
    Private ReadOnly S As SqlSession
    Private ReadOnly Tokens As IList(Of TSqlParserToken)
    Private ReadOnly Starts As New Dictionary(Of Integer, List(Of TSqlFragment))
    Private ReadOnly Active As New HashSet(Of TSqlFragment)
    Public ReadOnly Skip As New HashSet(Of TSqlFragment)
    Private Sb As New StringBuilder()
    Public ReadOnly Binds As List(Of Object)
    Public LiveVars As Boolean
    Public SkipInto As SchemaObjectName
    Private ReadOnly VarSlots As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly Scopes As New List(Of Dictionary(Of String, TableInfo))
    Public XmlAlias As QuerySpecification

    Private Class Collector
        Inherits TSqlFragmentVisitor
        Public Owner As SqlRenderer
        Public Overrides Sub Visit(node As TSqlFragment)
            If SqlRenderer.IsSpecial(node) Then Owner.AddStart(node)
        End Sub
    End Class

    Public Sub New(session As SqlSession, root As TSqlFragment, Optional sharedBinds As List(Of Object) = Nothing)
        S = session
        Binds = If(sharedBinds, New List(Of Object))
        Tokens = root.ScriptTokenStream
        root.Accept(New Collector With {.Owner = Me})
    End Sub

    Private Sub AddStart(f As TSqlFragment)
        Dim l As List(Of TSqlFragment) = Nothing
        If Not Starts.TryGetValue(f.FirstTokenIndex, l) Then
            l = New List(Of TSqlFragment)
            Starts(f.FirstTokenIndex) = l
        End If
        l.Add(f)
    End Sub

    Private Shared Function IsSpecial(f As TSqlFragment) As Boolean
        If TypeOf f Is BinaryExpression Then
            Dim t = CType(f, BinaryExpression).BinaryExpressionType
            Return t = BinaryExpressionType.Add OrElse t = BinaryExpressionType.Subtract OrElse t = BinaryExpressionType.Divide
        End If
        If TypeOf f Is ColumnReferenceExpression Then Return CType(f, ColumnReferenceExpression).ColumnType = ColumnType.Regular OrElse CType(f, ColumnReferenceExpression).ColumnType = ColumnType.Wildcard
        Return TypeOf f Is BooleanComparisonExpression OrElse TypeOf f Is FunctionCall OrElse TypeOf f Is LeftFunctionCall OrElse
            TypeOf f Is RightFunctionCall OrElse TypeOf f Is CastCall OrElse TypeOf f Is ConvertCall OrElse TypeOf f Is TryCastCall OrElse
            TypeOf f Is TryConvertCall OrElse TypeOf f Is IIfCall OrElse TypeOf f Is ParameterlessCall OrElse TypeOf f Is GlobalVariableExpression OrElse
            TypeOf f Is VariableReference OrElse TypeOf f Is NamedTableReference OrElse TypeOf f Is VariableTableReference OrElse
            TypeOf f Is QuerySpecification OrElse TypeOf f Is SelectScalarExpression OrElse TypeOf f Is SelectSetVariable OrElse
            TypeOf f Is ScalarSubquery OrElse TypeOf f Is TableHint OrElse TypeOf f Is OptimizerHint OrElse TypeOf f Is SchemaObjectFunctionTableReference
    End Function

    Public Shared Function Q(name As String) As String
        Return """" & name.Replace("""", """""") & """"
    End Function

    Public Function Bind(v As Object) As String
        Binds.Add(v)
        Return "?" & Binds.Count
    End Function

    Private Function BindVar(name As String) As String
        If LiveVars Then Return "t_var(" & Bind(name) & ")"
        Dim slot As String = Nothing
        If VarSlots.TryGetValue(name, slot) Then Return slot
        slot = Bind(S.GetVarValue(name))
        VarSlots(name) = slot
        Return slot
    End Function

    Public Function Text() As String
        Return Sb.ToString()
    End Function

    Public Sub Append(s As String)
        Sb.Append(s)
    End Sub

    ''' <summary>Renders a fragment into a separate string (binds are shared).</summary>
    Public Function Sub1(f As TSqlFragment) As String
        Dim saved = Sb
        Sb = New StringBuilder()
        Emit(f)
        Dim r = Sb.ToString()
        Sb = saved
        Return r
    End Function

    Public Sub Emit(f As TSqlFragment)
        If f Is Nothing Then Return
        If Active.Contains(f) OrElse Not IsSpecial(f) Then
            EmitRange(f.FirstTokenIndex, f.LastTokenIndex)
        Else
            Special(f)
        End If
    End Sub

    Private Sub EmitPlain(f As TSqlFragment)
        Active.Add(f)
        EmitRange(f.FirstTokenIndex, f.LastTokenIndex)
        Active.Remove(f)
    End Sub

    Public Sub EmitRange(first As Integer, last As Integer)
        Dim i = first
        While i <= last
            Dim best As TSqlFragment = Nothing
            Dim l As List(Of TSqlFragment) = Nothing
            If Starts.TryGetValue(i, l) Then
                For Each f In l
                    If f.LastTokenIndex <= last AndAlso Not Active.Contains(f) AndAlso (best Is Nothing OrElse f.LastTokenIndex > best.LastTokenIndex) Then best = f
                Next
            End If
            If best IsNot Nothing Then
                If Not Skip.Contains(best) Then Special(best)
                i = best.LastTokenIndex + 1
                Continue While
            End If
            Token(Tokens(i))
            i += 1
        End While
    End Sub

    Private Sub Token(t As TSqlParserToken)
        Select Case t.TokenType
            Case TSqlTokenType.QuotedIdentifier
                Dim v = t.Text
                Sb.Append(Q(v.Substring(1, v.Length - 2).Replace("]]", "]").Replace("""""", """")))
            Case TSqlTokenType.Identifier
                If t.Text.StartsWith("#") Then Sb.Append(Q(t.Text)) Else Sb.Append(t.Text)
            Case TSqlTokenType.UnicodeStringLiteral
                Sb.Append(t.Text.Substring(1))
            Case TSqlTokenType.Money
                Sb.Append(t.Text.TrimStart("$"c))
            Case TSqlTokenType.HexLiteral
                Dim h = t.Text.Substring(2)
                If h.Length Mod 2 = 1 Then h = "0" & h
                Sb.Append("X'" & h & "'")
            Case TSqlTokenType.Variable
                If t.Text.StartsWith("@@") Then Sb.Append(Bind(S.GlobalValue(t.Text))) Else Sb.Append(BindVar(t.Text))
            Case TSqlTokenType.SingleLineComment, TSqlTokenType.MultilineComment, TSqlTokenType.WhiteSpace
                Sb.Append(" "c)
            Case TSqlTokenType.Semicolon, TSqlTokenType.EndOfFile
            Case Else
                Sb.Append(t.Text)
        End Select
    End Sub

    Private Sub EmitList(items As IEnumerable(Of TSqlFragment))
        Dim first = True
        For Each x In items
            If Not first Then Sb.Append(", ")
            Emit(x) : first = False
        Next
    End Sub

    ''' <summary>The SQLite name of a table: dbo. dropped, other schemas kept in the name, #temp in temp.</summary>
    Public Shared Function TableName(n As SchemaObjectName) As String
        Dim b = n.BaseIdentifier.Value
        If b.StartsWith("#") Then Return b
        Return Catalog.Resolve(Catalog.ObjectName(n.SchemaIdentifier?.Value, b))
    End Function

    Public Shared Function TableSql(n As SchemaObjectName) As String
        Dim name = TableName(n)
        If name.StartsWith("#") Then Return "temp." & Q(name)
        Return Q(name)
    End Function

    ''' <summary>The name a table reference is known by in its query.</summary>
    Public Function Exposed(t As TableReference) As String
        If TypeOf t Is TableReferenceWithAlias AndAlso CType(t, TableReferenceWithAlias).Alias IsNot Nothing Then Return CType(t, TableReferenceWithAlias).Alias.Value
        If TypeOf t Is NamedTableReference Then Return CType(t, NamedTableReference).SchemaObject.BaseIdentifier.Value
        If TypeOf t Is VariableTableReference Then Return S.TableVarName(CType(t, VariableTableReference).Variable.Name)
        Return Nothing
    End Function

    Private Sub Special(f As TSqlFragment)
        Active.Add(f)
        Try
            SpecialCore(f)
        Finally
            Active.Remove(f)
        End Try
    End Sub

    Private Sub SpecialCore(f As TSqlFragment)
        Select Case True
            Case TypeOf f Is BinaryExpression
                Dim b = CType(f, BinaryExpression)
                If b.BinaryExpressionType = BinaryExpressionType.Divide Then
                    ' SQLite keeps a whole DECIMAL as an integer: only int / int divides as integers in T-SQL
                    Dim exacto = {InferType(b.FirstExpression), InferType(b.SecondExpression)}.Any(Function(t) t IsNot Nothing AndAlso (t.Kind = TKind.Decimal OrElse t.Kind = TKind.Money OrElse t.Kind = TKind.Float))
                    Sb.Append("((" & If(exacto, "1.0 * ", "") & "(")
                    Emit(b.FirstExpression) : Sb.Append(")) / (") : Emit(b.SecondExpression) : Sb.Append("))")
                    Return
                End If
                Sb.Append(If(b.BinaryExpressionType = BinaryExpressionType.Add, "t_add(", "t_sub("))
                Emit(b.FirstExpression) : Sb.Append(", ") : Emit(b.SecondExpression) : Sb.Append(")")
            Case TypeOf f Is BooleanComparisonExpression
                Dim c = CType(f, BooleanComparisonExpression)
                If TypeOf c.FirstExpression Is ColumnReferenceExpression OrElse TypeOf c.SecondExpression Is ColumnReferenceExpression Then
                    EmitRange(f.FirstTokenIndex, f.LastTokenIndex)
                Else
                    Sb.Append("t_cmp(") : Emit(c.FirstExpression) : Sb.Append(", ") : Emit(c.SecondExpression) : Sb.Append(") ")
                    Select Case c.ComparisonType
                        Case BooleanComparisonType.Equals : Sb.Append("=")
                        Case BooleanComparisonType.GreaterThan : Sb.Append(">")
                        Case BooleanComparisonType.LessThan : Sb.Append("<")
                        Case BooleanComparisonType.GreaterThanOrEqualTo, BooleanComparisonType.NotLessThan : Sb.Append(">=")
                        Case BooleanComparisonType.LessThanOrEqualTo, BooleanComparisonType.NotGreaterThan : Sb.Append("<=")
                        Case Else : Sb.Append("<>")
                    End Select
                    Sb.Append(" 0")
                End If
            Case TypeOf f Is ColumnReferenceExpression
                Dim c = CType(f, ColumnReferenceExpression)
                Dim ids = If(c.MultiPartIdentifier Is Nothing, New List(Of Identifier), c.MultiPartIdentifier.Identifiers.ToList())
                If c.ColumnType = ColumnType.Wildcard Then
                    If ids.Count > 0 Then Sb.Append(Q(ids(ids.Count - 1).Value) & ".")
                    Sb.Append("*")
                ElseIf ids.Count = 0 Then
                    EmitRange(f.FirstTokenIndex, f.LastTokenIndex)
                Else
                    If ids.Count >= 2 Then Sb.Append(Q(ids(ids.Count - 2).Value) & ".")
                    Sb.Append(Q(ids(ids.Count - 1).Value))
                End If
            Case TypeOf f Is FunctionCall
                RenderFunction(CType(f, FunctionCall))
            Case TypeOf f Is LeftFunctionCall
                Sb.Append("t_left(") : EmitList(CType(f, LeftFunctionCall).Parameters) : Sb.Append(")")
            Case TypeOf f Is RightFunctionCall
                Sb.Append("t_right(") : EmitList(CType(f, RightFunctionCall).Parameters) : Sb.Append(")")
            Case TypeOf f Is CastCall
                Dim c = CType(f, CastCall)
                RenderCast("t_cast", c.Parameter, c.DataType, Nothing)
            Case TypeOf f Is TryCastCall
                Dim c = CType(f, TryCastCall)
                RenderCast("t_trycast", c.Parameter, c.DataType, Nothing)
            Case TypeOf f Is ConvertCall
                Dim c = CType(f, ConvertCall)
                RenderConvert("t_convert", c.Parameter, c.DataType, c.Style)
            Case TypeOf f Is TryConvertCall
                Dim c = CType(f, TryConvertCall)
                RenderConvert("t_tryconvert", c.Parameter, c.DataType, c.Style)
            Case TypeOf f Is IIfCall
                Dim c = CType(f, IIfCall)
                Sb.Append("(CASE WHEN ") : Emit(c.Predicate) : Sb.Append(" THEN ") : Emit(c.ThenExpression)
                Sb.Append(" ELSE ") : Emit(c.ElseExpression) : Sb.Append(" END)")
            Case TypeOf f Is ParameterlessCall
                If CType(f, ParameterlessCall).ParameterlessCallType = ParameterlessCallType.CurrentTimestamp Then Sb.Append("t_getdate()") Else Sb.Append(Bind(S.User))
            Case TypeOf f Is GlobalVariableExpression
                Sb.Append(Bind(S.GlobalValue(CType(f, GlobalVariableExpression).Name)))
            Case TypeOf f Is VariableReference
                Sb.Append(BindVar(CType(f, VariableReference).Name))
            Case TypeOf f Is NamedTableReference
                Dim t = CType(f, NamedTableReference)
                Dim name = TableName(t.SchemaObject)
                Dim cte = t.SchemaObject.SchemaIdentifier Is Nothing AndAlso S.IsCte(name)
                Sb.Append(If(cte, Q(name), TableSql(t.SchemaObject)))
                If t.Alias IsNot Nothing Then
                    Sb.Append(" AS " & Q(t.Alias.Value))
                ElseIf Not name.Equals(t.SchemaObject.BaseIdentifier.Value, StringComparison.OrdinalIgnoreCase) Then
                    Sb.Append(" AS " & Q(t.SchemaObject.BaseIdentifier.Value))
                End If
                Sb.Append(" ")
            Case TypeOf f Is VariableTableReference
                Dim t = CType(f, VariableTableReference)
                Sb.Append("temp." & Q(S.TableVarName(t.Variable.Name)))
                If t.Alias IsNot Nothing Then Sb.Append(" AS " & Q(t.Alias.Value))
                Sb.Append(" ")
            Case TypeOf f Is SchemaObjectFunctionTableReference
                Dim t = CType(f, SchemaObjectFunctionTableReference)
                Sb.Append("(" & S.InlineFunctionSql(TableName(t.SchemaObject), t.Parameters, Me) & ")")
                If t.Alias IsNot Nothing Then Sb.Append(" AS " & Q(t.Alias.Value))
                Sb.Append(" ")
            Case TypeOf f Is TableHint, TypeOf f Is OptimizerHint
                ' table and query hints have no meaning here
            Case TypeOf f Is SelectScalarExpression
                Dim e = CType(f, SelectScalarExpression)
                Emit(e.Expression)
                If XmlAlias IsNot Nothing AndAlso Scopes.Count > 0 AndAlso ReferenceEquals(Scopes(Scopes.Count - 1), XmlScope) Then
                    ' Every column of the FOR XML query is named __x so the outer group_concat can
                    ' read it. A column alias therefore never becomes element tags, as it would
                    ' under SQL Server's FOR XML PATH('').
                    Sb.Append(" AS ""__x""")
                ElseIf e.ColumnName IsNot Nothing Then
                    Sb.Append(" AS " & Q(If(e.ColumnName.Identifier?.Value, e.ColumnName.Value)))
                End If
            Case TypeOf f Is SelectSetVariable
                Dim sv = CType(f, SelectSetVariable)
                Sb.Append("t_setvar(" & Bind(sv.Variable.Name) & ", ")
                Select Case sv.AssignmentKind
                    Case AssignmentKind.AddEquals : Sb.Append("t_add(" & BindVar(sv.Variable.Name) & ", ") : Emit(sv.Expression) : Sb.Append(")")
                    Case AssignmentKind.SubtractEquals : Sb.Append("t_sub(" & BindVar(sv.Variable.Name) & ", ") : Emit(sv.Expression) : Sb.Append(")")
                    Case Else : Emit(sv.Expression)
                End Select
                Sb.Append(")")
            Case TypeOf f Is ScalarSubquery
                RenderSubquery(CType(f, ScalarSubquery))
            Case TypeOf f Is QuerySpecification
                RenderQuery(CType(f, QuerySpecification))
        End Select
    End Sub

    Private XmlScope As Dictionary(Of String, TableInfo)

    Private Sub RenderSubquery(q As ScalarSubquery)
        Dim spec = TryCast(q.QueryExpression, QuerySpecification)
        If spec IsNot Nothing AndAlso TypeOf spec.ForClause Is XmlForClause Then
            ' (SELECT x ... FOR XML PATH('')) joins the rows' text, as T-SQL code uses it for lists
            Sb.Append("(SELECT group_concat(""__x"", '') FROM (")
            Dim saved = XmlAlias
            XmlAlias = spec
            Emit(spec)
            XmlAlias = saved
            Sb.Append("))")
            Return
        End If
        EmitRange(q.FirstTokenIndex, q.LastTokenIndex)
    End Sub

    Private Sub RenderQuery(q As QuerySpecification)
        Dim scope = ScopeOf(q.FromClause)
        Scopes.Add(scope)
        If ReferenceEquals(q, XmlAlias) Then XmlScope = scope
        Try
            If q.TopRowFilter IsNot Nothing Then Skip.Add(q.TopRowFilter) : AddStart(q.TopRowFilter)
            Dim last = q.LastTokenIndex
            ' the tokens of FOR XML ... are not a fragment of their own in every case: stop before FOR
            If q.ForClause IsNot Nothing Then
                For i = q.ForClause.FirstTokenIndex - 1 To q.FirstTokenIndex Step -1
                    If Tokens(i).TokenType = TSqlTokenType.For Then last = i - 1 : Exit For
                Next
            End If
            Dim intoStart = -1
            If SkipInto IsNot Nothing AndAlso SkipInto.FirstTokenIndex > q.FirstTokenIndex AndAlso SkipInto.LastTokenIndex <= last Then
                For i = SkipInto.FirstTokenIndex - 1 To q.FirstTokenIndex Step -1
                    If Tokens(i).TokenType = TSqlTokenType.Into Then intoStart = i : Exit For
                Next
            End If
            If intoStart > 0 Then
                EmitRange(q.FirstTokenIndex, intoStart - 1)
                EmitRange(SkipInto.LastTokenIndex + 1, last)
            Else
                EmitRange(q.FirstTokenIndex, last)
            End If
            ' TOP n PERCENT gets no LIMIT, so all rows come back, and TOP n WITH TIES becomes a
            ' plain LIMIT n. SQL Server instead returns that share of the rows, or adds the tied
            ' rows.
            If q.TopRowFilter IsNot Nothing AndAlso Not q.TopRowFilter.Percent Then
                Sb.Append(" LIMIT ") : Emit(q.TopRowFilter.Expression)
            End If
        Finally
            Scopes.RemoveAt(Scopes.Count - 1)
        End Try
    End Sub

    Private Sub RenderCast(fn As String, p As ScalarExpression, dt As DataTypeReference, style As ScalarExpression)
        Dim src = InferType(p)
        Sb.Append(fn & "(") : Emit(p)
        Sb.Append(", '" & TType.FromRef(dt).ToString() & "', '" & If(src?.ToString(), "") & "')")
    End Sub

    Private Sub RenderConvert(fn As String, p As ScalarExpression, dt As DataTypeReference, style As ScalarExpression)
        Dim src = InferType(p)
        Dim t = TType.FromRef(dt).ToString()
        If TypeOf dt Is SqlDataTypeReference AndAlso CType(dt, SqlDataTypeReference).Parameters.Count = 0 AndAlso TType.FromRef(dt).IsText Then t = TType.FromRef(dt).Name
        Sb.Append(fn & "('" & t & "', ") : Emit(p) : Sb.Append(", ")
        If style Is Nothing Then Sb.Append("NULL") Else Emit(style)
        Sb.Append(", '" & If(src?.ToString(), "") & "')")
    End Sub

    Private Shared ReadOnly DatePartFns As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {"dateadd", "datediff", "datediff_big", "datepart", "datename", "datetrunc"}
    ''' <summary>
    ''' ISNULL maps to coalesce, which does not cut the result to the first argument's type as SQL
    ''' Server's ISNULL does. string_agg maps to group_concat, and any WITHIN GROUP ordering is
    ''' dropped, because RenderFunction renders only the arguments and the OVER clause.
    ''' </summary>
    Private Shared ReadOnly Renamed As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
        {"isnull", "coalesce"}, {"getdate", "t_getdate"}, {"sysdatetime", "t_getdate"}, {"current_timestamp", "t_getdate"},
        {"getutcdate", "t_getutcdate"}, {"sysutcdatetime", "t_getutcdate"}, {"string_agg", "group_concat"}, {"count_big", "count"},
        {"datediff_big", "t_datediff"}, {"len", "t_len"}, {"ceiling", "t_ceiling"}}

    Private Sub RenderFunction(fc As FunctionCall)
        Dim name = fc.FunctionName.Value
        Dim lname = name.ToLowerInvariant()
        If fc.CallTarget IsNot Nothing Then
            Dim target = TryCast(fc.CallTarget, MultiPartIdentifierCallTarget)
            If target Is Nothing Then EmitPlain(fc) : Return
            Dim fname = Catalog.ObjectName(target.MultiPartIdentifier.Identifiers.Last().Value, name)
            Sb.Append("t_udf(" & Bind(fname))
            For Each p In fc.Parameters
                Sb.Append(", ") : Emit(p)
            Next
            Sb.Append(")")
            Return
        End If
        Select Case lname
            Case "scope_identity" : Sb.Append(Bind(S.ScopeIdentity)) : Return
            Case "error_message", "error_number", "error_severity", "error_state", "error_line", "error_procedure"
                Sb.Append(Bind(S.ErrorInfo(lname))) : Return
            ' Gives only 1 or 0, never the -1 that SQL Server returns for a transaction that can
            ' only be rolled back.
            Case "xact_state" : Sb.Append(Bind(CLng(If(S.TranCount > 0, 1, 0)))) : Return
            Case "db_name" : Sb.Append(Bind(S.Database)) : Return
            ' A fixed string, where SQL Server reports the client's workstation or application
            ' name.
            Case "host_name", "app_name" : Sb.Append(Bind("misaNix")) : Return
            Case "suser_sname", "suser_name", "user_name", "original_login", "system_user", "current_user"
                Sb.Append(Bind(S.User)) : Return
            Case "newsequentialid" : Sb.Append("t_newid()") : Return
        End Select
        Dim target2 As String = Nothing
        If Renamed.TryGetValue(lname, target2) Then
        ElseIf TsqlFunctions.Registered.ContainsKey("t_" & lname) Then
            target2 = "t_" & lname
        ElseIf Catalog.GetModule(name) IsNot Nothing Then
            Sb.Append("t_udf(" & Bind(name))
            For Each p In fc.Parameters
                Sb.Append(", ") : Emit(p)
            Next
            Sb.Append(")")
            Return
        Else
            EmitPlain(fc) : Return
        End If
        Sb.Append(target2 & "(")
        If fc.UniqueRowFilter = UniqueRowFilter.Distinct Then Sb.Append("DISTINCT ")
        For i = 0 To fc.Parameters.Count - 1
            If i > 0 Then Sb.Append(", ")
            Dim p = fc.Parameters(i)
            If i = 0 AndAlso DatePartFns.Contains(lname) Then
                Sb.Append("'" & String.Concat(Enumerable.Range(p.FirstTokenIndex, p.LastTokenIndex - p.FirstTokenIndex + 1).Select(Function(k) Tokens(k).Text)).Trim("'"c, "["c, "]"c) & "'")
            Else
                Emit(p)
            End If
        Next
        Sb.Append(")")
        If fc.OverClause IsNot Nothing Then Sb.Append(" ") : EmitRange(fc.OverClause.FirstTokenIndex, fc.OverClause.LastTokenIndex)
    End Sub

    ' ---- static typing of expressions (for CAST sources and result columns) ----

    Public Function ScopeOf(from As FromClause) As Dictionary(Of String, TableInfo)
        Dim d As New Dictionary(Of String, TableInfo)(StringComparer.OrdinalIgnoreCase)
        If from IsNot Nothing Then
            For Each t In from.TableReferences
                AddScope(t, d)
            Next
        End If
        Return d
    End Function

    Private Sub AddScope(t As TableReference, d As Dictionary(Of String, TableInfo))
        If TypeOf t Is JoinTableReference Then
            AddScope(CType(t, JoinTableReference).FirstTableReference, d)
            AddScope(CType(t, JoinTableReference).SecondTableReference, d)
        ElseIf TypeOf t Is JoinParenthesisTableReference Then
            AddScope(CType(t, JoinParenthesisTableReference).Join, d)
        ElseIf TypeOf t Is NamedTableReference Then
            Dim info = S.FindTable(TableName(CType(t, NamedTableReference).SchemaObject))
            If info IsNot Nothing Then d(Exposed(t)) = info
        ElseIf TypeOf t Is VariableTableReference Then
            Dim info = S.FindTable(S.TableVarName(CType(t, VariableTableReference).Variable.Name))
            If info IsNot Nothing Then d(If(Exposed(t), "@")) = info
        End If
    End Sub

    Public Sub PushScope(d As Dictionary(Of String, TableInfo))
        Scopes.Add(d)
    End Sub

    Public Function LookupColumn(c As ColumnReferenceExpression) As TType
        If c.MultiPartIdentifier Is Nothing Then Return Nothing
        Dim ids = c.MultiPartIdentifier.Identifiers
        Dim col = ids(ids.Count - 1).Value
        For k = Scopes.Count - 1 To 0 Step -1
            If ids.Count >= 2 Then
                Dim t As TableInfo = Nothing
                If Scopes(k).TryGetValue(ids(ids.Count - 2).Value, t) Then
                    Dim ci = t.Find(col)
                    Return ci?.Type
                End If
            Else
                For Each t In Scopes(k).Values
                    Dim ci = t.Find(col)
                    If ci IsNot Nothing Then Return ci.Type
                Next
            End If
        Next
        Return Nothing
    End Function

    Private Shared Function Higher(a As TType, b As TType) As TType
        If a Is Nothing Then Return b
        If b Is Nothing Then Return a
        Return If(b.Precedence > a.Precedence, b, a)
    End Function

    Public Function InferType(e As ScalarExpression) As TType
        Select Case True
            Case e Is Nothing : Return Nothing
            Case TypeOf e Is ColumnReferenceExpression : Return LookupColumn(CType(e, ColumnReferenceExpression))
            Case TypeOf e Is CastCall : Return TType.FromRef(CType(e, CastCall).DataType)
            Case TypeOf e Is ConvertCall : Return TType.FromRef(CType(e, ConvertCall).DataType)
            Case TypeOf e Is TryCastCall : Return TType.FromRef(CType(e, TryCastCall).DataType)
            Case TypeOf e Is TryConvertCall : Return TType.FromRef(CType(e, TryConvertCall).DataType)
            Case TypeOf e Is ParenthesisExpression : Return InferType(CType(e, ParenthesisExpression).Expression)
            Case TypeOf e Is UnaryExpression : Return InferType(CType(e, UnaryExpression).Expression)
            ' A literal above the int range is typed bigint here, while SQL Server types such a
            ' constant as numeric.
            Case TypeOf e Is IntegerLiteral : Return TType.Parse(If(CDec(CType(e, IntegerLiteral).Value) > Integer.MaxValue, "bigint", "int"))
            Case TypeOf e Is NumericLiteral
                Dim v = CType(e, NumericLiteral).Value
                Dim p = v.IndexOf("."c)
                Return TType.Parse("decimal(" & Math.Max(v.Length - 1, 1) & "," & If(p < 0, 0, v.Length - p - 1) & ")")
            Case TypeOf e Is RealLiteral : Return TType.Parse("float")
            Case TypeOf e Is MoneyLiteral : Return TType.Parse("money")
            Case TypeOf e Is StringLiteral
                Dim sl = CType(e, StringLiteral)
                Return TType.Parse(If(sl.IsNational, "nvarchar(", "varchar(") & Math.Max(1, sl.Value.Length) & ")")
            Case TypeOf e Is VariableReference : Return S.GetVarType(CType(e, VariableReference).Name)
            ' Every @@ variable is typed int, though in SQL Server some, such as @@VERSION or
            ' @@SERVERNAME, are text.
            Case TypeOf e Is GlobalVariableExpression : Return TType.Parse("int")
            Case TypeOf e Is ParameterlessCall : Return TType.Parse(If(CType(e, ParameterlessCall).ParameterlessCallType = ParameterlessCallType.CurrentTimestamp, "datetime", "nvarchar(128)"))
            Case TypeOf e Is LeftFunctionCall, TypeOf e Is RightFunctionCall : Return TType.Parse("nvarchar(4000)")
            Case TypeOf e Is CoalesceExpression
                Dim t As TType = Nothing
                For Each x In CType(e, CoalesceExpression).Expressions
                    t = Higher(t, InferType(x))
                Next
                Return t
            Case TypeOf e Is NullIfExpression : Return InferType(CType(e, NullIfExpression).FirstExpression)
            Case TypeOf e Is IIfCall : Return Higher(InferType(CType(e, IIfCall).ThenExpression), InferType(CType(e, IIfCall).ElseExpression))
            Case TypeOf e Is SearchedCaseExpression
                Dim c = CType(e, SearchedCaseExpression)
                Dim t = InferType(c.ElseExpression)
                For Each w In c.WhenClauses
                    t = Higher(t, InferType(w.ThenExpression))
                Next
                Return t
            Case TypeOf e Is SimpleCaseExpression
                Dim c = CType(e, SimpleCaseExpression)
                Dim t = InferType(c.ElseExpression)
                For Each w In c.WhenClauses
                    t = Higher(t, InferType(w.ThenExpression))
                Next
                Return t
            Case TypeOf e Is BinaryExpression
                Dim b = CType(e, BinaryExpression)
                Dim t1 = InferType(b.FirstExpression), t2 = InferType(b.SecondExpression)
                If TypeOf b.FirstExpression Is NullLiteral Then Return t2
                If TypeOf b.SecondExpression Is NullLiteral Then Return t1
                If t1 Is Nothing OrElse t2 Is Nothing Then Return Nothing
                If t1.IsText AndAlso t2.IsText Then Return TType.Parse("nvarchar(4000)")
                Dim h = Higher(t1, t2)
                If h.Kind = TKind.Decimal AndAlso b.BinaryExpressionType <> BinaryExpressionType.Add AndAlso b.BinaryExpressionType <> BinaryExpressionType.Subtract Then Return TType.Parse("decimal(38," & Math.Max(Math.Max(t1.Scale, t2.Scale), If(b.BinaryExpressionType = BinaryExpressionType.Divide, 6, t1.Scale + t2.Scale)) & ")")
                Return h
            Case TypeOf e Is ScalarSubquery
                Dim spec = TryCast(CType(e, ScalarSubquery).QueryExpression, QuerySpecification)
                If spec Is Nothing OrElse spec.SelectElements.Count <> 1 OrElse Not TypeOf spec.SelectElements(0) Is SelectScalarExpression Then Return Nothing
                If TypeOf spec.ForClause Is XmlForClause Then Return TType.Parse("nvarchar(max)")
                Scopes.Add(ScopeOf(spec.FromClause))
                Try
                    Return InferType(CType(spec.SelectElements(0), SelectScalarExpression).Expression)
                Finally
                    Scopes.RemoveAt(Scopes.Count - 1)
                End Try
            Case TypeOf e Is FunctionCall
                Dim fc = CType(e, FunctionCall)
                Dim a0 = If(fc.Parameters.Count > 0, fc.Parameters(0), Nothing)
                Select Case fc.FunctionName.Value.ToLowerInvariant()
                    Case "getdate", "sysdatetime", "getutcdate", "eomonth", "datefromparts", "datetimefromparts" : Return TType.Parse("datetime")
                    Case "dateadd"
                        Dim t = InferType(fc.Parameters(2))
                        Return If(t IsNot Nothing AndAlso t.IsDate, t, TType.Parse("datetime"))
                    Case "datediff", "len", "charindex", "patindex", "year", "month", "day", "datepart", "count", "isnumeric", "isdate", "ascii", "unicode", "datalength", "sign", "@@rowcount"
                        Return TType.Parse("int")
                    Case "count_big", "datediff_big" : Return TType.Parse("bigint")
                    Case "scope_identity", "ident_current" : Return TType.Parse("decimal(38,0)")
                    Case "sum"
                        Dim t = InferType(a0)
                        If t IsNot Nothing AndAlso t.Kind = TKind.Decimal Then Return TType.Parse("decimal(38," & t.Scale & ")")
                        ' SUM over a bit column is typed int here, while SQL Server rejects SUM on
                        ' a bit operand.
                        If t IsNot Nothing AndAlso (t.Kind = TKind.Int OrElse t.Kind = TKind.Bit) Then Return TType.Parse(If(t.Size = 8, "bigint", "int"))
                        Return t
                    Case "avg"
                        Dim t = InferType(a0)
                        If t IsNot Nothing AndAlso t.Kind = TKind.Decimal Then Return TType.Parse("decimal(38," & Math.Max(6, t.Scale) & ")")
                        Return t
                    Case "max", "min", "abs", "round", "floor", "ceiling", "isnull", "coalesce"
                        If fc.FunctionName.Value.ToLowerInvariant() = "isnull" Then Return If(InferType(a0), InferType(fc.Parameters(1)))
                        Return InferType(a0)
                    Case "newid" : Return TType.Parse("uniqueidentifier")
                    Case "left", "right", "substring", "upper", "lower", "ltrim", "rtrim", "trim", "replace", "stuff", "format", "concat", "concat_ws", "datename", "str", "replicate", "space", "reverse", "string_agg", "quotename", "char", "nchar", "db_name", "suser_sname", "host_name", "error_message", "object_name"
                        Return TType.Parse("nvarchar(4000)")
                    Case "power", "sqrt", "rand", "pi", "exp", "log", "log10" : Return TType.Parse("float")
                    Case "row_number", "rank", "dense_rank", "ntile", "error_number", "error_severity", "error_state", "error_line", "object_id", "xact_state"
                        Return TType.Parse(If(fc.FunctionName.Value.ToLowerInvariant() = "row_number", "bigint", "int"))
                End Select
                Return S.FunctionReturnType(fc.FunctionName.Value)
        End Select
        Return Nothing
    End Function
End Class
