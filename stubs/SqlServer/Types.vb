' Stand-in for Microsoft SQL Server, for tests and local runs: T-SQL data types, value
' conversions and the date forms that the stand-in accepts and stores.
Imports System.Globalization
Imports Microsoft.SqlServer.TransactSql.ScriptDom

''' <summary>
''' Maps T-SQL type names to a parsed, cached type description and converts values between the
''' SQLite storage forms (Long, Double, String, Byte(), Nothing), T-SQL text and the values sent to
''' clients. Parse normalizes a name and its arguments once per spelling. Coerce, ToWire and ToText
''' then branch on the resulting kind. TypeFromValues and Fits pick or check a result column type
''' from the stored values.
''' </summary>
Public Enum TKind
    Int
    Bit
    Float
    Money
    [Decimal]
    DateTime
    DateOnly
    Time
    Guid
    Binary
    [String]
End Enum

''' <summary>A T-SQL data type.</summary>
Public Class TType
    Public Name As String          ' lower-case T-SQL name: int, nvarchar, decimal, datetime...
    Public Kind As TKind
    Public Size As Integer         ' bytes, for int and float
    Public Length As Integer = 30  ' characters or bytes
    Public IsMax As Boolean
    Public Precision As Integer = 18
    Public Scale As Integer
    Public IsFixed As Boolean      ' char / nchar: padded with spaces

    Public Shared ReadOnly Cache As New Concurrent.ConcurrentDictionary(Of String, TType)(StringComparer.OrdinalIgnoreCase)

    Public Shared Function Parse(text As String) As TType
        Return Cache.GetOrAdd(text.Trim(), AddressOf ParseNew)
    End Function

    Private Shared Function ParseNew(text As String) As TType
        Dim t As New TType()
        Dim name = text, args As String() = {}
        Dim p = text.IndexOf("("c)
        If p >= 0 Then
            name = text.Substring(0, p)
            args = text.Substring(p + 1).TrimEnd(")"c, " "c).Split(","c).Select(Function(a) a.Trim()).ToArray()
        End If
        name = name.Trim().Trim("["c, "]"c).ToLowerInvariant()
        If name.StartsWith("sys.") Then name = name.Substring(4)
        t.Name = name
        Dim a0 = If(args.Length > 0, args(0), Nothing)
        Select Case name
            Case "tinyint" : t.Kind = TKind.Int : t.Size = 1
            Case "smallint" : t.Kind = TKind.Int : t.Size = 2
            Case "int", "integer" : t.Kind = TKind.Int : t.Size = 4 : t.Name = "int"
            Case "bigint" : t.Kind = TKind.Int : t.Size = 8
            Case "bit" : t.Kind = TKind.Bit
            Case "float", "double precision" : t.Kind = TKind.Float : t.Size = If(a0 IsNot Nothing AndAlso CInt(a0) <= 24, 4, 8)
            Case "real" : t.Kind = TKind.Float : t.Size = 4
            ' smallmoney gets money's precision of 19 here, unlike SQL Server, where smallmoney
            ' has precision 10 and a much smaller range.
            Case "money", "smallmoney" : t.Kind = TKind.Money : t.Precision = 19 : t.Scale = 4
            Case "decimal", "numeric", "dec"
                t.Kind = TKind.Decimal : t.Name = "decimal"
                If a0 IsNot Nothing Then t.Precision = CInt(a0)
                If args.Length > 1 Then t.Scale = CInt(args(1))
            ' All four names share one kind, and Coerce stores them at millisecond precision. So
            ' datetimeoffset loses its offset and datetime2 its digits past milliseconds, unlike
            ' SQL Server.
            Case "datetime", "smalldatetime", "datetime2", "datetimeoffset" : t.Kind = TKind.DateTime
            Case "date" : t.Kind = TKind.DateOnly
            Case "time" : t.Kind = TKind.Time
            Case "uniqueidentifier" : t.Kind = TKind.Guid
            Case "varbinary", "binary", "image", "timestamp", "rowversion"
                t.Kind = TKind.Binary
                t.IsMax = name = "image" OrElse (a0 IsNot Nothing AndAlso a0.ToLowerInvariant() = "max")
                t.Length = If(a0 Is Nothing OrElse t.IsMax, If(name = "timestamp" OrElse name = "rowversion", 8, 1), CInt(a0))
            Case Else
                t.Kind = TKind.String
                If name = "sysname" Then t.Name = "nvarchar" : t.Length = 128 : Return t
                If name = "text" OrElse name = "ntext" OrElse name = "xml" Then t.IsMax = True
                t.IsFixed = name = "char" OrElse name = "nchar"
                If a0 IsNot Nothing Then
                    ' A string type with no length keeps the default of 30 everywhere, unlike SQL
                    ' Server, which uses 30 only in CAST and CONVERT and 1 in declarations.
                    If a0.ToLowerInvariant() = "max" Then t.IsMax = True Else t.Length = CInt(a0)
                ElseIf t.IsFixed Then
                    t.Length = 1
                End If
        End Select
        Return t
    End Function

    Public Shared Function FromRef(d As DataTypeReference) As TType
        If d Is Nothing Then Return Parse("sql_variant")
        Dim n = d.Name
        Dim baseName = n.BaseIdentifier.Value
        If TypeOf d Is SqlDataTypeReference Then
            Dim ps = CType(d, SqlDataTypeReference).Parameters
            If ps.Count > 0 Then baseName &= "(" & String.Join(",", ps.Select(Function(x) x.Value)) & ")"
        End If
        Return Parse(baseName)
    End Function

    Public ReadOnly Property IsText As Boolean
        Get
            Return Kind = TKind.String
        End Get
    End Property
    Public ReadOnly Property IsNumeric As Boolean
        Get
            Return Kind <= TKind.Decimal
        End Get
    End Property
    Public ReadOnly Property IsDate As Boolean
        Get
            Return Kind = TKind.DateTime OrElse Kind = TKind.DateOnly OrElse Kind = TKind.Time
        End Get
    End Property

    ''' <summary>Column definition in SQLite: storage class and collation.</summary>
    Public Function SqliteDecl() As String
        Select Case Kind
            Case TKind.Int, TKind.Bit : Return "INTEGER"
            Case TKind.Float : Return "REAL"
            Case TKind.Money, TKind.Decimal : Return "NUMERIC"
            Case TKind.DateTime, TKind.DateOnly, TKind.Time : Return "TEXT COLLATE TSQLDATE"
            Case TKind.Binary : Return "BLOB"
            Case Else : Return "TEXT COLLATE TSQLCI"
        End Select
    End Function

    ''' <summary>Data type precedence (higher wins), as T-SQL uses it for expressions.</summary>
    Public ReadOnly Property Precedence As Integer
        Get
            Select Case Kind
                Case TKind.DateTime : Return 30
                Case TKind.DateOnly : Return 29
                Case TKind.Time : Return 28
                Case TKind.Float : Return 27
                Case TKind.Decimal : Return 25
                Case TKind.Money : Return 24
                Case TKind.Int : Return 18 + Size
                Case TKind.Bit : Return 17
                Case TKind.Guid : Return 12
                ' sql_variant, xml and text land at 10 and ntext at 11, below uniqueidentifier. In
                ' SQL Server those types rank above uniqueidentifier, and sql_variant and xml rank
                ' above every date type. Here real also ties with float, and smallmoney ties with
                ' money.
                Case TKind.String : Return If(Name.StartsWith("n"), 11, 10)
                Case Else : Return 5
            End Select
        End Get
    End Property

    Public Overrides Function ToString() As String
        Select Case Kind
            Case TKind.Decimal : Return "decimal(" & Precision & "," & Scale & ")"
            Case TKind.String, TKind.Binary
                If Name = "text" OrElse Name = "ntext" OrElse Name = "image" OrElse Name = "xml" Then Return Name
                Return Name & "(" & If(IsMax, "max", Length.ToString()) & ")"
            Case Else : Return Name
        End Select
    End Function
End Class

Public Class ResultColumn
    Public Name As String
    Public Type As TType
    Public Sub New(n As String, t As TType)
        Name = n : Type = t
    End Sub
End Class

Public Class ResultSet
    Public Columns As New List(Of ResultColumn)
    Public Rows As New List(Of Object())
End Class

''' <summary>A T-SQL error, sent to the client as an ERROR token.</summary>
Public Class TsqlError
    Inherits Exception
    Public Number As Integer
    Public [Class] As Integer = 16
    Public State As Integer = 1
    Public Line As Integer = 1
    Public Proc As String = ""
    Public AbortsBatch As Boolean = True
    Public Sub New(number As Integer, message As String, Optional cls As Integer = 16, Optional state As Integer = 1)
        MyBase.New(message)
        Me.Number = number : Me.Class = cls : Me.State = state
    End Sub
End Class

''' <summary>Conversions between SQLite values (Long, Double, String, Byte(), Nothing) and T-SQL types.</summary>
Public Module Values
    Public ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    Public Const CanonFormat As String = "yyyy-MM-dd HH:mm:ss.fff"

    Public Function IsNull(v As Object) As Boolean
        Return v Is Nothing OrElse TypeOf v Is DBNull
    End Function

    Public Function Canon(d As DateTime) As String
        Return d.ToString(CanonFormat, Inv)
    End Function

    Private ReadOnly DateForms As String() = {
        "yyyy-MM-dd HH:mm:ss.FFFFFFF", "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd HH:mm", "yyyy-MM-dd", "yyyy-MM-ddTHH:mm:ss.FFFFFFF", "yyyy-MM-ddTHH:mm:ss", "yyyy-MM-ddTHH:mm",
        "yyyyMMdd", "yyyyMMdd HH:mm:ss.FFFFFFF", "yyyyMMdd HH:mm:ss", "yyyyMMdd HH:mm",
        "yyyy/MM/dd", "yyyy/MM/dd HH:mm:ss.FFFFFFF", "yyyy/MM/dd HH:mm:ss", "yyyy/MM/dd HH:mm", "yyyy/M/d", "yyyy/M/d H:mm:ss", "yyyy/M/d H:mm",
        "yyyy.MM.dd", "yyyy.MM.dd HH:mm:ss",
        "d/M/yyyy", "d/M/yyyy H:mm:ss.FFFFFFF", "d/M/yyyy H:mm:ss", "d/M/yyyy H:mm", "d/M/yyyy h:mm:ss tt", "d/M/yyyy h:mm tt",
        "d-M-yyyy", "d-M-yyyy H:mm:ss", "d-M-yyyy H:mm", "d.M.yyyy", "d.M.yyyy H:mm:ss",
        "d/M/yy", "d-M-yy",
        "d MMM yyyy", "d MMMM yyyy", "MMM d yyyy", "MMM d yyyy h:mmtt", "MMM d yyyy H:mm", "MMMM d, yyyy", "d MMM yyyy H:mm:ss",
        "H:mm", "H:mm:ss", "H:mm:ss.FFFFFFF", "h:mm tt", "h:mm:ss tt"}

    Public Function TryParseDate(s As String, ByRef d As DateTime) As Boolean
        If s Is Nothing Then Return False
        s = s.Trim()
        If s.Length < 4 OrElse s.Length > 40 Then Return False
        If DateTime.TryParseExact(s, DateForms, Inv, DateTimeStyles.AllowWhiteSpaces Or DateTimeStyles.NoCurrentDateDefault, d) Then
            If d.Year = 1 AndAlso d.Month = 1 AndAlso d.Day = 1 AndAlso s.Contains(":"c) AndAlso Not s.Contains("-"c) AndAlso Not s.Contains("/"c) Then d = New DateTime(1900, 1, 1).Add(d.TimeOfDay)
            Return True
        End If
        Static es As CultureInfo = CultureInfo.GetCultureInfo("es-MX")
        Return DateTime.TryParseExact(s, {"d MMM yyyy", "d MMMM yyyy", "d 'de' MMMM 'de' yyyy", "dd-MMM-yyyy", "dd-MMMM-yyyy"}, es, DateTimeStyles.AllowWhiteSpaces, d)
    End Function

    Public Function ToDate(v As Object) As DateTime
        If TypeOf v Is DateTime Then Return CDate(v)
        If TypeOf v Is Long OrElse TypeOf v Is Double OrElse TypeOf v Is Decimal Then Return New DateTime(1900, 1, 1).AddDays(CDbl(v))
        Dim d As DateTime
        If TypeOf v Is String AndAlso TryParseDate(CStr(v), d) Then Return d
        Throw New TsqlError(241, "Conversion failed when converting date and/or time from character string.")
    End Function

    ''' <summary>True for the stored date form (what GETDATE and date columns hold).</summary>
    Public Function LooksCanonical(s As String) As Boolean
        Return s IsNot Nothing AndAlso s.Length = 23 AndAlso s(4) = "-"c AndAlso s(7) = "-"c AndAlso s(10) = " "c AndAlso s(13) = ":"c AndAlso s(19) = "."c AndAlso Char.IsDigit(s(0))
    End Function

    Public Function TryNumber(v As Object, ByRef d As Double) As Boolean
        If TypeOf v Is Long Then d = CLng(v) : Return True
        If TypeOf v Is Double Then d = CDbl(v) : Return True
        If TypeOf v Is Decimal Then d = CDbl(v) : Return True
        If TypeOf v Is Boolean Then d = If(CBool(v), 1, 0) : Return True
        If TypeOf v Is String Then
            Dim s = CStr(v).Trim()
            If s.Length = 0 Then Return False
            If s.StartsWith("$") Then s = s.Substring(1)
            Return Double.TryParse(s, NumberStyles.Float, Inv, d)
        End If
        Return False
    End Function

    Private Function ConvFail(v As Object, t As TType) As TsqlError
        Dim shown = If(TypeOf v Is String, "nvarchar value '" & CStr(v) & "'", "value")
        Return New TsqlError(245, "Conversion failed when converting the " & shown & " to data type " & t.Name & ".")
    End Function

    ''' <summary>Converts any value to the SQLite form that a column or variable of type t holds.</summary>
    Public Function Coerce(v As Object, t As TType) As Object
        If IsNull(v) Then Return Nothing
        If TypeOf v Is Integer OrElse TypeOf v Is Short OrElse TypeOf v Is Byte Then v = CLng(v)
        If TypeOf v Is Single Then v = CDbl(v)
        Select Case t.Kind
            Case TKind.Int
                If TypeOf v Is Long Then Return v
                If TypeOf v Is Boolean Then Return If(CBool(v), 1L, 0L)
                If TypeOf v Is Double OrElse TypeOf v Is Decimal Then Return CLng(Math.Truncate(CDbl(v)))
                If TypeOf v Is String Then
                    Dim l As Long
                    Dim s = CStr(v).Trim()
                    If Long.TryParse(s, NumberStyles.AllowLeadingSign Or NumberStyles.AllowLeadingWhite Or NumberStyles.AllowTrailingWhite, Inv, l) Then Return l
                    If s = "" Then Return 0L
                End If
                ' Floor drops the time of day, so noon or later still gives the same day. SQL
                ' Server's CAST of datetime to int rounds to the nearest day instead.
                If TypeOf v Is DateTime Then Return CLng(Math.Floor((CDate(v) - New DateTime(1900, 1, 1)).TotalDays))
                Throw ConvFail(v, t)
            Case TKind.Bit
                If TypeOf v Is String Then
                    Dim s = CStr(v).Trim().ToLowerInvariant()
                    If s = "true" Then Return 1L
                    If s = "false" Then Return 0L
                End If
                If TypeOf v Is Boolean Then Return If(CBool(v), 1L, 0L)
                Dim d As Double
                If TryNumber(v, d) Then Return If(d <> 0, 1L, 0L)
                Throw ConvFail(v, t)
            Case TKind.Float, TKind.Money, TKind.Decimal
                Dim d As Double
                If TypeOf v Is DateTime Then Return (CDate(v) - New DateTime(1900, 1, 1)).TotalDays
                If TypeOf v Is String AndAlso CStr(v).Trim() = "" AndAlso t.Kind <> TKind.Decimal Then Return 0.0
                If Not TryNumber(v, d) Then Throw ConvFail(v, t)
                If t.Kind = TKind.Decimal Then
                    ' Precision is never checked, so a value with too many integer digits is kept
                    ' instead of raising SQL Server's arithmetic overflow error 8115.
                    d = Math.Round(d, t.Scale, MidpointRounding.AwayFromZero)
                    If t.Scale = 0 AndAlso Math.Abs(d) < 9.0E+18 Then Return CLng(d)
                ElseIf t.Kind = TKind.Money Then
                    d = Math.Round(d, 4, MidpointRounding.AwayFromZero)
                End If
                Return d
            Case TKind.DateTime, TKind.DateOnly, TKind.Time
                If TypeOf v Is String AndAlso CStr(v).Trim() = "" Then Return Canon(New DateTime(1900, 1, 1))
                Dim d = ToDate(v)
                If t.Kind = TKind.DateOnly Then d = d.Date
                If t.Kind = TKind.Time Then d = New DateTime(1900, 1, 1).Add(d.TimeOfDay)
                If t.Name = "smalldatetime" Then d = d.Date.AddMinutes(Math.Round(d.TimeOfDay.TotalMinutes))
                Return Canon(d)
            Case TKind.Guid
                If TypeOf v Is Guid Then Return CType(v, Guid).ToString().ToUpperInvariant()
                If TypeOf v Is Byte() AndAlso CType(v, Byte()).Length = 16 Then Return New Guid(CType(v, Byte())).ToString().ToUpperInvariant()
                Dim g As Guid
                If Guid.TryParse(CStr(ToText(v)), g) Then Return g.ToString().ToUpperInvariant()
                Throw New TsqlError(8169, "Conversion failed when converting from a character string to uniqueidentifier.")
            Case TKind.Binary
                If TypeOf v Is Byte() Then Return v
                ' Text always becomes UTF-16 bytes, unlike SQL Server, where varchar converts to
                ' its single-byte code page bytes. A Long always becomes four big-endian bytes,
                ' where SQL Server gives eight for bigint.
                If TypeOf v Is String Then Return Text.Encoding.Unicode.GetBytes(CStr(v))
                If TypeOf v Is Long Then Return BitConverter.GetBytes(CInt(v)).Reverse().ToArray()
                Return v
            Case Else
                Dim s = ToText(v)
                If t.Name = "sql_variant" Then Return If(TypeOf v Is DateTime, Canon(CDate(v)), If(TypeOf v Is Boolean OrElse TypeOf v Is Decimal, s, v))
                ' Too-long text is cut silently in every case, unlike SQL Server, which raises a
                ' truncation error when such text is stored into a column rather than cast.
                If Not t.IsMax AndAlso s.Length > t.Length AndAlso t.Length > 0 Then s = s.Substring(0, t.Length)
                Return s
        End Select
    End Function

    ''' <summary>T-SQL's text form of a value (CAST(x AS varchar)).</summary>
    Public Function ToText(v As Object, Optional src As TType = Nothing) As String
        If IsNull(v) Then Return Nothing
        If TypeOf v Is String Then
            If src IsNot Nothing AndAlso src.IsDate Then Return DateText(ToDate(v), src, 0)
            Return CStr(v)
        End If
        If TypeOf v Is DateTime Then Return DateText(CDate(v), src, 0)
        If TypeOf v Is Boolean Then Return If(CBool(v), "1", "0")
        If TypeOf v Is Long Then
            If src IsNot Nothing AndAlso (src.Kind = TKind.Decimal OrElse src.Kind = TKind.Money) Then Return CDec(v).ToString("F" & src.Scale, Inv)
            Return CLng(v).ToString(Inv)
        End If
        If TypeOf v Is Double OrElse TypeOf v Is Decimal Then
            Dim d = CDbl(v)
            If src IsNot Nothing AndAlso src.Kind = TKind.Money Then Return d.ToString("F2", Inv)
            If src IsNot Nothing AndAlso src.Kind = TKind.Decimal Then Return CDec(d).ToString("F" & src.Scale, Inv)
            ' Plain decimal digits are kept up to 1e15, unlike SQL Server's CAST of float to
            ' varchar, which keeps six significant digits and writes 1234567 as 1.23457e+006.
            If Math.Abs(d) >= 1.0E+15 OrElse (d <> 0 AndAlso Math.Abs(d) < 0.0001) Then Return d.ToString("0.#####e+0", Inv)
            Return CDec(Math.Round(d, 10)).ToString(Inv)
        End If
        If TypeOf v Is Byte() Then Return Text.Encoding.Unicode.GetString(CType(v, Byte()))
        If TypeOf v Is Guid Then Return v.ToString().ToUpperInvariant()
        Return Convert.ToString(v, Inv)
    End Function

    Private Function DateText(d As DateTime, src As TType, style As Integer) As String
        If src IsNot Nothing AndAlso src.Kind = TKind.DateOnly Then Return d.ToString("yyyy-MM-dd", Inv)
        If src IsNot Nothing AndAlso src.Kind = TKind.Time Then Return d.ToString("HH:mm:ss.fffffff", Inv)
        Dim h = d.Hour Mod 12
        If h = 0 Then h = 12
        Return d.ToString("MMM", Inv) & " " & d.Day.ToString().PadLeft(2) & " " & d.Year & " " & h.ToString().PadLeft(2) & ":" & d.ToString("mm", Inv) & If(d.Hour < 12, "AM", "PM")
    End Function

    ''' <summary>CONVERT(varchar, date, style).</summary>
    Public Function DateStyle(d As DateTime, style As Integer, src As TType) As String
        Select Case style
            Case 0, 100 : Return DateText(d, Nothing, 0)
            Case 1 : Return d.ToString("MM/dd/yy", Inv)
            Case 101 : Return d.ToString("MM/dd/yyyy", Inv)
            Case 2 : Return d.ToString("yy.MM.dd", Inv)
            Case 102 : Return d.ToString("yyyy.MM.dd", Inv)
            Case 3 : Return d.ToString("dd/MM/yy", Inv)
            Case 103 : Return d.ToString("dd/MM/yyyy", Inv)
            Case 4 : Return d.ToString("dd.MM.yy", Inv)
            Case 104 : Return d.ToString("dd.MM.yyyy", Inv)
            Case 5 : Return d.ToString("dd-MM-yy", Inv)
            Case 105 : Return d.ToString("dd-MM-yyyy", Inv)
            Case 6 : Return d.ToString("dd MMM yy", Inv)
            Case 106 : Return d.ToString("dd MMM yyyy", Inv)
            Case 7 : Return d.ToString("MMM dd, yy", Inv)
            Case 107 : Return d.ToString("MMM dd, yyyy", Inv)
            Case 8, 108, 24 : Return d.ToString("HH:mm:ss", Inv)
            Case 9, 109 : Return d.ToString("MMM dd yyyy h:mm:ss:ffftt", Inv)
            Case 10 : Return d.ToString("MM-dd-yy", Inv)
            Case 110 : Return d.ToString("MM-dd-yyyy", Inv)
            Case 11 : Return d.ToString("yy/MM/dd", Inv)
            Case 111 : Return d.ToString("yyyy/MM/dd", Inv)
            Case 12 : Return d.ToString("yyMMdd", Inv)
            Case 112 : Return d.ToString("yyyyMMdd", Inv)
            Case 13, 113 : Return d.ToString("dd MMM yyyy HH:mm:ss:fff", Inv)
            Case 14, 114 : Return d.ToString("HH:mm:ss:fff", Inv)
            Case 20, 120 : Return If(src IsNot Nothing AndAlso src.Kind = TKind.DateOnly, d.ToString("yyyy-MM-dd", Inv), d.ToString("yyyy-MM-dd HH:mm:ss", Inv))
            Case 21, 121, 25 : Return d.ToString("yyyy-MM-dd HH:mm:ss.fff", Inv)
            Case 23 : Return d.ToString("yyyy-MM-dd", Inv)
            Case 126, 127 : Return d.ToString("yyyy-MM-ddTHH:mm:ss.fff", Inv).Replace(".000", "")
            Case 130, 131 : Return d.ToString("dd MMM yyyy hh:mm:ss:ffftt", Inv)
            Case Else : Return DateText(d, src, style)
        End Select
    End Function

    ''' <summary>Converts a SQLite value to what the TDS writer sends for type t.</summary>
    Public Function ToWire(v As Object, t As TType) As Object
        If IsNull(v) Then Return Nothing
        Select Case t.Kind
            Case TKind.Int : Return CLng(Coerce(v, t))
            Case TKind.Bit : Return CLng(Coerce(v, t)) <> 0
            Case TKind.Float
                Dim d As Double
                If Not TryNumber(v, d) Then Throw ConvFail(v, t)
                Return d
            Case TKind.Money, TKind.Decimal
                Dim d As Double
                If TypeOf v Is Long Then Return CDec(CLng(v))
                If Not TryNumber(v, d) Then Throw ConvFail(v, t)
                Return CDec(d)
            Case TKind.DateTime, TKind.DateOnly, TKind.Time : Return ToDate(v)
            Case TKind.Guid : Return Guid.Parse(CStr(Coerce(v, t)))
            Case TKind.Binary : Return Coerce(v, t)
            Case Else
                Dim s = ToText(v)
                If t.IsFixed AndAlso s.Length < t.Length Then s = s.PadRight(t.Length)
                Return s
        End Select
    End Function

    ''' <summary>A value from the client (RPC parameter) in SQLite form.</summary>
    Public Function FromClient(v As Object) As Object
        If IsNull(v) Then Return Nothing
        If TypeOf v Is DateTime Then Return Canon(CDate(v))
        If TypeOf v Is Decimal Then Return CDbl(v)
        If TypeOf v Is Boolean Then Return If(CBool(v), 1L, 0L)
        If TypeOf v Is Guid Then Return v.ToString().ToUpperInvariant()
        If TypeOf v Is Integer Then Return CLng(v)
        Return v
    End Function

    ''' <summary>A type for a result column that has no declared type, from its values.</summary>
    Public Function TypeFromValues(rows As List(Of Object()), i As Integer) As TType
        Dim nLong = 0, nDbl = 0, nStr = 0, nBlob = 0, nDate = 0, maxLen = 0, scale = 0
        Dim big = False, huge = False
        For Each r In rows
            Dim v = r(i)
            If IsNull(v) Then Continue For
            If TypeOf v Is Long Then
                nLong += 1
                If CLng(v) > Integer.MaxValue OrElse CLng(v) < Integer.MinValue Then big = True
            ElseIf TypeOf v Is Double Then
                nDbl += 1
                Dim d = CDbl(v)
                If Math.Abs(d) > 1.0E+20 Then huge = True
                Dim s = Math.Round(d, 6).ToString("R", Inv)
                Dim p = s.IndexOf("."c)
                If p >= 0 AndAlso Not s.Contains("E"c) Then scale = Math.Max(scale, s.Length - p - 1)
            ElseIf TypeOf v Is String Then
                nStr += 1
                maxLen = Math.Max(maxLen, CStr(v).Length)
                If LooksCanonical(CStr(v)) Then nDate += 1
            Else
                nBlob += 1
            End If
        Next
        If nBlob > 0 Then Return TType.Parse("varbinary(max)")
        If nStr > 0 Then
            If nDate = nStr AndAlso nLong + nDbl = 0 Then Return TType.Parse("datetime")
            Return TType.Parse(If(maxLen > 4000, "nvarchar(max)", "nvarchar(4000)"))
        End If
        If nDbl > 0 Then Return If(huge, TType.Parse("float"), TType.Parse("decimal(38," & Math.Min(scale, 6) & ")"))
        If nLong > 0 Then Return TType.Parse(If(big, "bigint", "int"))
        Return TType.Parse("int")
    End Function

    ''' <summary>True when every value of column i can be sent as type t.</summary>
    Public Function Fits(rows As List(Of Object()), i As Integer, t As TType) As Boolean
        For Each r In rows
            Dim v = r(i)
            If IsNull(v) Then Continue For
            Select Case t.Kind
                Case TKind.String
                    If TypeOf v Is Byte() Then Return False
                Case TKind.Binary
                Case TKind.DateTime, TKind.DateOnly, TKind.Time
                    Dim d As DateTime
                    If Not (TypeOf v Is String AndAlso TryParseDate(CStr(v), d)) Then Return False
                Case TKind.Int, TKind.Bit
                    If TypeOf v Is Long Then Continue For
                    If TypeOf v Is Double AndAlso CDbl(v) = Math.Truncate(CDbl(v)) Then Continue For
                    If TypeOf v Is String Then
                        Dim l As Long
                        If Long.TryParse(CStr(v).Trim(), l) Then Continue For
                        If t.Kind = TKind.Bit AndAlso (CStr(v).ToLowerInvariant() = "true" OrElse CStr(v).ToLowerInvariant() = "false") Then Continue For
                    End If
                    Return False
                Case TKind.Guid
                    Dim g As Guid
                    If Not Guid.TryParse(ToText(v), g) Then Return False
                Case Else
                    Dim d As Double
                    If Not TryNumber(v, d) Then Return False
            End Select
        Next
        Return True
    End Function
End Module
