' Stand-in for Microsoft SQL Server, for tests and local runs: T-SQL's built-in functions and
' its default collation, registered as SQLite functions and collations (named t_<name>).
Imports System.Globalization
Imports System.Text
Imports System.Text.RegularExpressions
Imports Microsoft.Data.Sqlite

''' <summary>
''' Maps T-SQL built-ins onto SQLite functions and collations registered per connection. Where the
''' results part from SQL Server, the line concerned says how.
''' </summary>
Public Module TsqlFunctions
    Public ReadOnly Registered As New Concurrent.ConcurrentDictionary(Of String, Boolean)(StringComparer.OrdinalIgnoreCase)
    Public ReadOnly Es As CultureInfo = CultureInfo.GetCultureInfo("es-MX")

    Public Function CompareText(a As String, b As String) As Integer
        Return String.Compare(a.TrimEnd(" "c), b.TrimEnd(" "c), CultureInfo.InvariantCulture, CompareOptions.IgnoreCase)
    End Function

    Public Function CompareDates(a As String, b As String) As Integer
        If LooksCanonical(a) AndAlso LooksCanonical(b) Then Return String.CompareOrdinal(a, b)
        Dim da, db As DateTime
        If TryParseDate(a, da) AndAlso TryParseDate(b, db) Then Return da.CompareTo(db)
        Return CompareText(a, b)
    End Function

    ''' <summary>T-SQL comparison of two values of any type (-1, 0, 1; Nothing when one is NULL).</summary>
    Public Function CompareValues(a As Object, b As Object) As Object
        If IsNull(a) OrElse IsNull(b) Then Return Nothing
        Dim sa = TryCast(a, String), sb = TryCast(b, String)
        If sa IsNot Nothing AndAlso sb IsNot Nothing Then
            If LooksCanonical(sa) OrElse LooksCanonical(sb) Then Return CLng(CompareDates(sa, sb))
            Return CLng(Math.Sign(CompareText(sa, sb)))
        End If
        If TypeOf a Is Byte() OrElse TypeOf b Is Byte() Then
            Return CLng(Math.Sign(String.CompareOrdinal(Convert.ToBase64String(ToBytes(a)), Convert.ToBase64String(ToBytes(b)))))
        End If
        Dim da, db As Double
        If TryNumber(a, da) AndAlso TryNumber(b, db) Then Return CLng(da.CompareTo(db))
        Dim s = If(sa, sb)
        If LooksCanonical(s) OrElse TryParseDate(s, Nothing) Then Return CLng(ToDate(a).CompareTo(ToDate(b)))
        Throw New TsqlError(245, "Conversion failed when converting the nvarchar value '" & s & "' to data type int.")
    End Function

    Private Function ToBytes(v As Object) As Byte()
        If TypeOf v Is Byte() Then Return CType(v, Byte())
        Return Encoding.Unicode.GetBytes(ToText(v))
    End Function

    ''' <summary>T-SQL's + : adds numbers, joins strings, adds days to a date.</summary>
    Public Function Plus(a As Object, b As Object) As Object
        If IsNull(a) OrElse IsNull(b) Then Return Nothing
        Dim sa = TryCast(a, String), sb = TryCast(b, String)
        If sa IsNot Nothing AndAlso sb IsNot Nothing Then Return sa & sb
        If TypeOf a Is Byte() AndAlso TypeOf b Is Byte() Then Return CType(a, Byte()).Concat(CType(b, Byte())).ToArray()
        If sa IsNot Nothing AndAlso LooksCanonical(sa) Then Return Canon(ToDate(sa).AddDays(Num(b)))
        If sb IsNot Nothing AndAlso LooksCanonical(sb) Then Return Canon(ToDate(sb).AddDays(Num(a)))
        Return Arith(a, b, 1)
    End Function

    Public Function Minus(a As Object, b As Object) As Object
        If IsNull(a) OrElse IsNull(b) Then Return Nothing
        Dim sa = TryCast(a, String), sb = TryCast(b, String)
        If sa IsNot Nothing AndAlso LooksCanonical(sa) Then
            If sb IsNot Nothing AndAlso LooksCanonical(sb) Then Return Canon(New DateTime(1900, 1, 1).Add(ToDate(sa) - ToDate(sb)))
            Return Canon(ToDate(sa).AddDays(-Num(b)))
        End If
        Return Arith(a, b, -1)
    End Function

    Private Function Arith(a As Object, b As Object, sign As Integer) As Object
        Dim la = NumObj(a), lb = NumObj(b)
        If TypeOf la Is Long AndAlso TypeOf lb Is Long Then Return CLng(la) + sign * CLng(lb)
        Return CDbl(la) + sign * CDbl(lb)
    End Function

    Private Function NumObj(v As Object) As Object
        If TypeOf v Is Long OrElse TypeOf v Is Double Then Return v
        Dim s = ToText(v).Trim()
        Dim l As Long
        If Long.TryParse(s, NumberStyles.AllowLeadingSign, Inv, l) Then Return l
        Dim d As Double
        If TryNumber(s, d) Then Return d
        Throw New TsqlError(245, "Conversion failed when converting the nvarchar value '" & s & "' to data type int.")
    End Function

    Private Function Num(v As Object) As Double
        Return CDbl(NumObj(v))
    End Function

    Private Function Int(v As Object) As Integer
        Return CInt(Math.Truncate(Num(v)))
    End Function

    Private Function Str(v As Object) As String
        Return ToText(v)
    End Function

    Private ReadOnly LikeCache As New Concurrent.ConcurrentDictionary(Of String, Regex)

    Public Function LikeRegex(pattern As String, esc As String) As Regex
        Return LikeCache.GetOrAdd(pattern & ChrW(0) & esc, Function(k)
                                                               Dim sb As New StringBuilder("^")
                                                               Dim i = 0
                                                               While i < pattern.Length
                                                                   Dim c = pattern(i)
                                                                   If esc <> "" AndAlso c = esc(0) AndAlso i + 1 < pattern.Length Then
                                                                       i += 1 : sb.Append(Regex.Escape(pattern(i).ToString()))
                                                                   ElseIf c = "%"c Then
                                                                       sb.Append(".*")
                                                                   ElseIf c = "_"c Then
                                                                       sb.Append(".")
                                                                   ElseIf c = "["c AndAlso pattern.IndexOf("]"c, i + 1) > i + 1 Then
                                                                       Dim j = pattern.IndexOf("]"c, i + 1)
                                                                       Dim body = pattern.Substring(i + 1, j - i - 1)
                                                                       If body.StartsWith("^") Then body = "^" & body.Substring(1).Replace("\", "\\") Else body = body.Replace("\", "\\").Replace("^", "\^")
                                                                       sb.Append("[").Append(body.Replace("[", "\[")).Append("]")
                                                                       i = j
                                                                   Else
                                                                       sb.Append(Regex.Escape(c.ToString()))
                                                                   End If
                                                                   i += 1
                                                               End While
                                                               sb.Append("$")
                                                               Return New Regex(sb.ToString(), RegexOptions.IgnoreCase Or RegexOptions.Singleline Or RegexOptions.CultureInvariant)
                                                           End Function)
    End Function

    Private Function PartName(v As Object) As String
        Dim p = Str(v).ToLowerInvariant()
        Select Case p
            Case "yy", "yyyy", "year" : Return "year"
            Case "qq", "q", "quarter" : Return "quarter"
            Case "mm", "m", "month" : Return "month"
            Case "dy", "y", "dayofyear" : Return "dayofyear"
            Case "dd", "d", "day" : Return "day"
            Case "wk", "ww", "week", "iso_week", "isowk", "isoww" : Return If(p.StartsWith("iso"), "iso_week", "week")
            Case "dw", "w", "weekday" : Return "weekday"
            Case "hh", "hour" : Return "hour"
            Case "mi", "n", "minute" : Return "minute"
            Case "ss", "s", "second" : Return "second"
            Case "ms", "millisecond" : Return "millisecond"
            Case "mcs", "microsecond" : Return "microsecond"
            Case "ns", "nanosecond" : Return "nanosecond"
        End Select
        Throw New TsqlError(155, "'" & p & "' is not a recognized datepart option.")
    End Function

    Public DateFirst As Integer = 7

    Public Function DatePart(part As String, d As DateTime) As Long
        Select Case part
            Case "year" : Return d.Year
            Case "quarter" : Return (d.Month - 1) \ 3 + 1
            Case "month" : Return d.Month
            Case "dayofyear" : Return d.DayOfYear
            Case "day" : Return d.Day
            Case "week"
                Dim jan1 = New DateTime(d.Year, 1, 1)
                Dim offset = ((CInt(jan1.DayOfWeek) + 7 - (DateFirst Mod 7)) Mod 7)
                Return (d.DayOfYear + offset - 1) \ 7 + 1
            Case "iso_week" : Return ISOWeek.GetWeekOfYear(d)
            Case "weekday" : Return ((CInt(d.DayOfWeek) + 7 - (DateFirst Mod 7)) Mod 7) + 1
            Case "hour" : Return d.Hour
            Case "minute" : Return d.Minute
            Case "second" : Return d.Second
            Case "millisecond" : Return d.Millisecond
            Case "microsecond" : Return d.Ticks Mod 10000000 \ 10
            Case Else : Return d.Ticks Mod 10000000 * 100
        End Select
    End Function

    Public Function DateAdd(part As String, n As Double, d As DateTime) As DateTime
        Dim k = CInt(Math.Truncate(n))
        Select Case part
            Case "year" : Return d.AddYears(k)
            Case "quarter" : Return d.AddMonths(3 * k)
            Case "month" : Return d.AddMonths(k)
            Case "dayofyear", "day", "weekday" : Return d.AddDays(k)
            Case "week", "iso_week" : Return d.AddDays(7 * k)
            Case "hour" : Return d.AddHours(k)
            Case "minute" : Return d.AddMinutes(k)
            Case "second" : Return d.AddSeconds(k)
            Case "millisecond" : Return d.AddMilliseconds(k)
            Case "microsecond" : Return d.AddTicks(10L * k)
            Case Else : Return d.AddTicks(k \ 100)
        End Select
    End Function

    Public Function DateDiff(part As String, a As DateTime, b As DateTime) As Long
        Select Case part
            Case "year" : Return b.Year - a.Year
            Case "quarter" : Return (b.Year - a.Year) * 4 + ((b.Month - 1) \ 3 - (a.Month - 1) \ 3)
            Case "month" : Return (b.Year - a.Year) * 12 + b.Month - a.Month
            Case "dayofyear", "day", "weekday" : Return CLng((b.Date - a.Date).TotalDays)
            Case "week", "iso_week"
                Dim wa = a.Date.AddDays(-CInt(a.DayOfWeek)), wb = b.Date.AddDays(-CInt(b.DayOfWeek))
                Return CLng((wb - wa).TotalDays) \ 7
            Case "hour" : Return (b.Ticks \ TimeSpan.TicksPerHour) - (a.Ticks \ TimeSpan.TicksPerHour)
            Case "minute" : Return (b.Ticks \ TimeSpan.TicksPerMinute) - (a.Ticks \ TimeSpan.TicksPerMinute)
            Case "second" : Return (b.Ticks \ TimeSpan.TicksPerSecond) - (a.Ticks \ TimeSpan.TicksPerSecond)
            Case "millisecond" : Return (b.Ticks \ TimeSpan.TicksPerMillisecond) - (a.Ticks \ TimeSpan.TicksPerMillisecond)
            Case Else : Return (b.Ticks - a.Ticks) \ 10
        End Select
    End Function

    Public Function DateName(part As String, d As DateTime) As String
        Select Case part
            ' Month and weekday names always come out in Spanish (Mexico), title-cased. SQL Server
            ' takes them from the session language set by SET LANGUAGE.
            Case "month" : Return Es.TextInfo.ToTitleCase(d.ToString("MMMM", Es))
            Case "weekday" : Return Es.TextInfo.ToTitleCase(d.ToString("dddd", Es))
            Case Else : Return DatePart(part, d).ToString(Inv)
        End Select
    End Function

    ''' <summary>CAST / CONVERT. srcType is the source expression's T-SQL type when known.</summary>
    Public Function ConvertTo(v As Object, typeText As String, style As Integer, srcType As String, tryOnly As Boolean) As Object
        If IsNull(v) Then Return Nothing
        Dim t = TType.Parse(typeText)
        Dim src = If(String.IsNullOrEmpty(srcType), Nothing, TType.Parse(srcType))
        Try
            If t.IsText Then
                Dim s As String
                Dim isDate = (src IsNot Nothing AndAlso src.IsDate) OrElse (TypeOf v Is String AndAlso LooksCanonical(CStr(v)))
                If isDate Then
                    s = If(style >= 0, DateStyle(ToDate(v), style, src), ToText(ToDate(v), If(src, TType.Parse("datetime"))))
                ElseIf style = 1 AndAlso (TypeOf v Is Double OrElse TypeOf v Is Long) Then
                    s = CDec(Num(v)).ToString("#,0.00", Inv)
                Else
                    s = ToText(v, src)
                End If
                Dim len = If(t.IsMax, Integer.MaxValue, If(typeText.Contains("("), t.Length, 30))
                If s.Length > len Then s = s.Substring(0, len)
                Return s
            End If
            If t.IsDate AndAlso TypeOf v Is String AndAlso style > 0 Then
                Dim s = CStr(v).Trim()
                Dim fmt As String = Nothing
                Select Case style
                    Case 101, 1 : fmt = "M/d/yyyy"
                    Case 103, 3 : fmt = "d/M/yyyy"
                    Case 104, 4 : fmt = "d.M.yyyy"
                    Case 105, 5 : fmt = "d-M-yyyy"
                    Case 110, 10 : fmt = "M-d-yyyy"
                    Case 112, 12 : fmt = "yyyyMMdd"
                End Select
                Dim d As DateTime
                If fmt IsNot Nothing AndAlso DateTime.TryParseExact(s.Split(" "c)(0), fmt, Inv, DateTimeStyles.None, d) Then
                    Return Coerce(d.Add(If(s.Contains(" "c), ToDate("1900-01-01 " & s.Substring(s.IndexOf(" "c) + 1)).TimeOfDay, TimeSpan.Zero)), t)
                End If
            End If
            Return Coerce(v, t)
        Catch ex As TsqlError When tryOnly
            Return Nothing
        End Try
    End Function

    Public Function FormatValue(v As Object, fmt As String, culture As String) As String
        If IsNull(v) Then Return Nothing
        ' With no culture argument, FORMAT here uses Spanish (Mexico). SQL Server uses the session
        ' language instead.
        Dim ci = If(String.IsNullOrEmpty(culture), Es, CultureInfo.GetCultureInfo(culture))
        If TypeOf v Is String Then
            Dim s = CStr(v)
            Dim d As DateTime
            If LooksCanonical(s) AndAlso TryParseDate(s, d) Then Return d.ToString(fmt, ci)
            Dim n As Double
            If TryNumber(s, n) Then Return CDec(n).ToString(fmt, ci)
            Return Nothing
        End If
        If TypeOf v Is Long Then Return CLng(v).ToString(fmt, ci)
        If TypeOf v Is Double Then Return CDec(CDbl(v)).ToString(fmt, ci)
        Return Str(v)
    End Function

    Public Function IsNumericText(v As Object) As Long
        If IsNull(v) Then Return 0
        If TypeOf v Is Long OrElse TypeOf v Is Double Then Return 1
        Dim s = Str(v).Trim()
        If s = "" OrElse s = "." OrElse s = "-" OrElse s = "+" OrElse s = "$" Then Return 0
        Dim d As Double
        Return If(Double.TryParse(s.TrimStart("$"c), NumberStyles.Any, Inv, d), 1, 0)
    End Function

    Private Function Sub1(s As String, start As Integer, len As Integer) As String
        ' T-SQL SUBSTRING: 1-based; a start before 1 shortens the length.
        If len < 0 Then Throw New TsqlError(537, "Invalid length parameter passed to the LEFT or SUBSTRING function.")
        Dim e = start + len
        If start < 1 Then start = 1
        If e <= start OrElse start > s.Length Then Return ""
        Return s.Substring(start - 1, Math.Min(e - start, s.Length - start + 1))
    End Function

    Private Function A(args As Object(), i As Integer) As Object
        If i >= args.Length Then Return Nothing
        Dim v = args(i)
        Return If(TypeOf v Is DBNull, Nothing, v)
    End Function

    ''' <summary>Registers the collations and functions on a session's SQLite connection.</summary>
    Public Sub Register(c As SqliteConnection, sess As SqlSession)
        c.CreateCollation("TSQLCI", Function(x, y) CompareText(x, y))
        c.CreateCollation("TSQLDATE", Function(x, y) CompareDates(x, y))
        Dim reg = Sub(name As String, f As Func(Of Object(), Object), det As Boolean)
                      Registered(name) = True
                      c.CreateFunction(Of Object)(name, Function(args As Object())
                                                            Try
                                                                Dim r = f(args)
                                                                If TypeOf r Is Integer Then Return CLng(r)
                                                                If TypeOf r Is Decimal Then Return CDbl(r)
                                                                If TypeOf r Is Boolean Then Return If(CBool(r), 1L, 0L)
                                                                If TypeOf r Is DateTime Then Return Canon(CDate(r))
                                                                Return r
                                                            Catch ex As TsqlError
                                                                sess.FunctionError = ex
                                                                Throw
                                                            End Try
                                                        End Function, det)
                  End Sub
        ' Anything that is NULL in gives NULL out unless the function says otherwise.
        Dim n1 = Function(f As Func(Of Object, Object)) New Func(Of Object(), Object)(Function(x) If(IsNull(A(x, 0)), Nothing, f(A(x, 0))))
        Dim n2 = Function(f As Func(Of Object, Object, Object)) New Func(Of Object(), Object)(Function(x) If(IsNull(A(x, 0)) OrElse IsNull(A(x, 1)), Nothing, f(A(x, 0), A(x, 1))))

        reg("t_add", Function(x) Plus(A(x, 0), A(x, 1)), True)
        reg("t_sub", Function(x) Minus(A(x, 0), A(x, 1)), True)
        reg("t_cmp", Function(x) CompareValues(A(x, 0), A(x, 1)), True)
        reg("like", Function(x)
                        If IsNull(A(x, 0)) OrElse IsNull(A(x, 1)) Then Return Nothing
                        Return LikeRegex(Str(A(x, 0)), If(x.Length > 2, Str(A(x, 2)), "")).IsMatch(Str(A(x, 1)))
                    End Function, True)
        reg("t_coerce", Function(x)
                               Dim v = A(x, 0)
                               If IsNull(v) Then Return Nothing
                               Return Coerce(v, TType.Parse(Str(A(x, 1))))
                           End Function, True)
        reg("t_cast", Function(x) ConvertTo(A(x, 0), Str(A(x, 1)), -1, Str(A(x, 2)), False), True)
        reg("t_trycast", Function(x) ConvertTo(A(x, 0), Str(A(x, 1)), -1, Str(A(x, 2)), True), True)
        reg("t_convert", Function(x) ConvertTo(A(x, 1), Str(A(x, 0)), If(IsNull(A(x, 2)), -1, Int(A(x, 2))), Str(A(x, 3)), False), True)
        reg("t_tryconvert", Function(x) ConvertTo(A(x, 1), Str(A(x, 0)), If(IsNull(A(x, 2)), -1, Int(A(x, 2))), Str(A(x, 3)), True), True)

        reg("t_len", n1(Function(v) CLng(Str(v).TrimEnd(" "c).Length)), True)
        ' Every value that is neither bytes nor a string counts as 8 bytes, while SQL Server
        ' reports the storage size of the actual type, such as 4 for int. Strings always count two
        ' bytes per character, as nvarchar does, while SQL Server's varchar takes one.
        reg("t_datalength", n1(Function(v) CLng(If(TypeOf v Is Byte(), CType(v, Byte()).Length, If(TypeOf v Is String, CStr(v).Length * 2, 8)))), True)
        reg("t_left", n2(Function(v, k) Sub1(Str(v), 1, Int(k))), True)
        reg("t_right", n2(Function(v, k)
                              Dim s = Str(v), n = Int(k)
                              If n < 0 Then Throw New TsqlError(536, "Invalid length parameter passed to the RIGHT function.")
                              Return If(n >= s.Length, s, s.Substring(s.Length - n))
                          End Function), True)
        reg("t_substring", Function(x) If(IsNull(A(x, 0)) OrElse IsNull(A(x, 1)) OrElse IsNull(A(x, 2)), Nothing, Sub1(Str(A(x, 0)), Int(A(x, 1)), Int(A(x, 2)))), True)
        reg("t_charindex", Function(x)
                               If IsNull(A(x, 0)) OrElse IsNull(A(x, 1)) Then Return Nothing
                               Dim start = If(x.Length > 2 AndAlso Not IsNull(A(x, 2)), Math.Max(1, Int(A(x, 2))), 1)
                               Dim s = Str(A(x, 1))
                               If start > s.Length Then Return 0L
                               Return CLng(s.IndexOf(Str(A(x, 0)), start - 1, StringComparison.OrdinalIgnoreCase) + 1)
                           End Function, True)
        reg("t_patindex", n2(Function(p, v)
                                 ' Leading and trailing % are stripped and the rest is searched
                                 ' for anywhere in the text, so 'b' finds position 2 in 'abc'. SQL
                                 ' Server anchors a pattern without % at both ends, so
                                 ' PATINDEX('b', 'abc') returns 0 there.
                                 Dim m = LikeRegex(Str(p).Trim("%"c), "")
                                 Dim rx = New Regex(m.ToString().TrimStart("^"c).TrimEnd("$"c), m.Options)
                                 Dim r = rx.Match(Str(v))
                                 Return CLng(If(r.Success, r.Index + 1, 0))
                             End Function), True)
        reg("t_replace", Function(x)
                             If IsNull(A(x, 0)) OrElse IsNull(A(x, 1)) OrElse IsNull(A(x, 2)) Then Return Nothing
                             Dim f = Str(A(x, 1))
                             If f = "" Then Return Str(A(x, 0))
                             Return Str(A(x, 0)).Replace(f, Str(A(x, 2)), StringComparison.OrdinalIgnoreCase)
                         End Function, True)
        reg("t_stuff", Function(x)
                           If IsNull(A(x, 0)) OrElse IsNull(A(x, 1)) OrElse IsNull(A(x, 2)) Then Return Nothing
                           Dim s = Str(A(x, 0)), st = Int(A(x, 1)), ln = Int(A(x, 2))
                           ' A start one past the end is accepted here and appends the
                           ' replacement, so STUFF('abc', 4, 0, 'x') gives 'abcx'. SQL Server
                           ' returns NULL for any start beyond the length.
                           If st < 1 OrElse st > s.Length + 1 OrElse ln < 0 Then Return Nothing
                           Return s.Substring(0, st - 1) & If(Str(A(x, 3)), "") & If(st - 1 + ln >= s.Length, "", s.Substring(st - 1 + ln))
                       End Function, True)
        reg("t_upper", n1(Function(v) Str(v).ToUpperInvariant()), True)
        reg("t_lower", n1(Function(v) Str(v).ToLowerInvariant()), True)
        reg("t_ltrim", n1(Function(v) Str(v).TrimStart(" "c)), True)
        reg("t_rtrim", n1(Function(v) Str(v).TrimEnd(" "c)), True)
        reg("t_trim", n1(Function(v) Str(v).Trim(" "c)), True)
        ' A negative count gives an empty string here. SQL Server's REPLICATE returns NULL for it.
        reg("t_replicate", n2(Function(v, k) String.Concat(Enumerable.Repeat(Str(v), Math.Max(0, Int(k))))), True)
        ' A negative count gives an empty string here. SQL Server's SPACE returns NULL for it.
        reg("t_space", n1(Function(k) New String(" "c, Math.Max(0, Int(k)))), True)
        reg("t_reverse", n1(Function(v) New String(Str(v).Reverse().ToArray())), True)
        reg("t_ascii", n1(Function(v) If(Str(v) = "", Nothing, CObj(CLng(AscW(Str(v)(0)))))), True)
        reg("t_unicode", n1(Function(v) If(Str(v) = "", Nothing, CObj(CLng(AscW(Str(v)(0)))))), True)
        ' Any code is turned into a character here, so 256 gives U+0100. SQL Server's CHAR returns
        ' NULL outside 0 to 255.
        reg("t_char", n1(Function(v) ChrW(Int(v)).ToString()), True)
        reg("t_nchar", n1(Function(v) ChrW(Int(v)).ToString()), True)
        ' This always uses brackets, ignores any second argument and puts no limit on length. SQL
        ' Server takes an optional quote character and returns NULL for input over 128 characters.
        reg("t_quotename", n1(Function(v) "[" & Str(v).Replace("]", "]]") & "]"), True)
        reg("t_str", Function(x)
                         If IsNull(A(x, 0)) Then Return Nothing
                         Dim len = If(x.Length > 1, Int(A(x, 1)), 10), dec = If(x.Length > 2, Int(A(x, 2)), 0)
                         Dim s = Math.Round(Num(A(x, 0)), dec, MidpointRounding.AwayFromZero).ToString("F" & dec, Inv)
                         Return If(s.Length > len, New String("*"c, len), s.PadLeft(len))
                     End Function, True)
        reg("t_concat", Function(x) String.Concat(x.Select(Function(v) If(IsNull(v), "", Str(v)))), True)
        reg("t_concat_ws", Function(x) String.Join(Str(A(x, 0)), x.Skip(1).Where(Function(v) Not IsNull(v)).Select(Function(v) Str(v))), True)
        reg("t_format", Function(x) FormatValue(A(x, 0), Str(A(x, 1)), If(x.Length > 2, Str(A(x, 2)), Nothing)), True)
        reg("t_isnumeric", Function(x) IsNumericText(A(x, 0)), True)
        reg("t_isdate", Function(x) If(TypeOf A(x, 0) Is String AndAlso TryParseDate(Str(A(x, 0)), Nothing), 1L, 0L), True)
        reg("t_choose", Function(x)
                            If IsNull(A(x, 0)) Then Return Nothing
                            Dim i = Int(A(x, 0))
                            Return If(i >= 1 AndAlso i < x.Length, A(x, i), Nothing)
                        End Function, True)
        reg("t_newid", Function(x) Guid.NewGuid().ToString().ToUpperInvariant(), False)
        reg("t_round", Function(x)
                           If IsNull(A(x, 0)) OrElse IsNull(A(x, 1)) Then Return Nothing
                           Dim v = A(x, 0), d = Int(A(x, 1))
                           Dim trunc = x.Length > 2 AndAlso Not IsNull(A(x, 2)) AndAlso Num(A(x, 2)) <> 0
                           Dim f = Math.Pow(10, d)
                           Dim r = If(trunc, Math.Truncate(Num(v) * f) / f, If(d >= 0, CDbl(Math.Round(CDec(Num(v)), Math.Min(d, 28), MidpointRounding.AwayFromZero)), Math.Round(Num(v) * f, MidpointRounding.AwayFromZero) / f))
                           If TypeOf v Is Long Then Return CLng(r)
                           Return r
                       End Function, True)
        reg("t_ceiling", n1(Function(v) If(TypeOf v Is Long, v, CObj(Math.Ceiling(Num(v))))), True)
        reg("t_floor", n1(Function(v) If(TypeOf v Is Long, v, CObj(Math.Floor(Num(v))))), True)
        reg("t_power", n2(Function(v, p)
                              Dim r = Math.Pow(Num(v), Num(p))
                              ' An integer base with a non-integral result, such as POWER(2, -1),
                              ' gives the double 0.5 here. SQL Server returns the base's type,
                              ' which gives 0.
                              Return If(TypeOf v Is Long AndAlso r = Math.Truncate(r) AndAlso Math.Abs(r) < 9.0E+18, CObj(CLng(r)), r)
                          End Function), True)
        reg("t_sqrt", n1(Function(v) Math.Sqrt(Num(v))), True)
        reg("t_sign", n1(Function(v) If(TypeOf v Is Long, CObj(CLng(Math.Sign(CLng(v)))), CDbl(Math.Sign(Num(v))))), True)
        reg("t_abs", n1(Function(v) If(TypeOf v Is Long, CObj(Math.Abs(CLng(v))), Math.Abs(Num(v)))), True)
        reg("t_pi", Function(x) Math.PI, True)
        reg("t_rand", Function(x) Random.Shared.NextDouble(), False)

        reg("t_getdate", Function(x) Canon(DateTime.Now), False)
        reg("t_getutcdate", Function(x) Canon(DateTime.UtcNow), False)
        reg("t_dateadd", Function(x) If(IsNull(A(x, 1)) OrElse IsNull(A(x, 2)), Nothing, Canon(DateAdd(PartName(A(x, 0)), Num(A(x, 1)), ToDate(A(x, 2))))), True)
        reg("t_datediff", Function(x) If(IsNull(A(x, 1)) OrElse IsNull(A(x, 2)), Nothing, CObj(DateDiff(PartName(A(x, 0)), ToDate(A(x, 1)), ToDate(A(x, 2))))), True)
        reg("t_datepart", Function(x) If(IsNull(A(x, 1)), Nothing, CObj(DatePart(PartName(A(x, 0)), ToDate(A(x, 1))))), True)
        reg("t_datename", Function(x) If(IsNull(A(x, 1)), Nothing, DateName(PartName(A(x, 0)), ToDate(A(x, 1)))), True)
        reg("t_year", n1(Function(v) CLng(ToDate(v).Year)), True)
        reg("t_month", n1(Function(v) CLng(ToDate(v).Month)), True)
        reg("t_day", n1(Function(v) CLng(ToDate(v).Day)), True)
        reg("t_eomonth", Function(x)
                             If IsNull(A(x, 0)) Then Return Nothing
                             Dim d = ToDate(A(x, 0)).Date.AddMonths(If(x.Length > 1, Int(A(x, 1)), 0))
                             Return Canon(New DateTime(d.Year, d.Month, DateTime.DaysInMonth(d.Year, d.Month)))
                         End Function, True)
        reg("t_datefromparts", Function(x) If(x.Any(Function(v) IsNull(v)), Nothing, Canon(New DateTime(Int(A(x, 0)), Int(A(x, 1)), Int(A(x, 2))))), True)
        ' The replacement comes back with its own type and length. SQL Server converts it to the
        ' type of the first argument, which can truncate text.
        reg("t_isnull", Function(x) If(IsNull(A(x, 0)), A(x, 1), A(x, 0)), True)

        reg("t_object_id", Function(x) sess.ObjectId(Str(A(x, 0)), If(x.Length > 1, Str(A(x, 1)), Nothing)), False)
        reg("t_ident_current", Function(x) sess.IdentCurrent(Str(A(x, 0))), False)
        reg("t_udf", Function(x) sess.CallFunction(Str(A(x, 0)), x.Skip(1).Select(Function(v) If(TypeOf v Is DBNull, Nothing, v)).ToArray()), False)
    End Sub
End Module
