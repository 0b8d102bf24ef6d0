' Stands in for SQL Server's built-in functions: registered on the SQLite connection as tsql_*.
Imports System.Globalization
Imports System.Text
Imports System.Text.RegularExpressions
Imports Microsoft.Data.Sqlite

''' <summary>
''' Registers SQLite functions named tsql_* and a TSQLDATE collation that copy SQL Server built-ins,
''' working on values that SqlType converts. Register has to run on a connection before any SQL
''' there calls these names. Object lookups and UDF calls go to the ServerState passed in.
''' </summary>
Public Module TsqlFunctions
    Private ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture

    Public Sub Register(c As SqliteConnection, srv As ServerState)
        c.CreateFunction("tsql_getdate", Function() SqlType.FormatDate(DateTime.Now), False)
        c.CreateCollation("TSQLDATE", AddressOf CompareDates)
        c.CreateFunction(Of Object, Object, Object)("tsql_add", AddressOf TsqlAdd, True)
        c.CreateFunction(Of Object, Object)("tsql_len", Function(s) If(IsNull(s), Nothing, CObj(CLng(SqlType.ToText(s).TrimEnd(" "c).Length))), True)
        ' Text always counts two bytes per character here, so DATALENGTH('abc') gives 6. SQL
        ' Server gives 3 for varchar and 6 only for nvarchar.
        c.CreateFunction(Of Object, Object)("tsql_datalength", Function(s) If(IsNull(s), Nothing, CObj(CLng(If(TypeOf s Is Byte(), CType(s, Byte()).Length, SqlType.ToText(s).Length * 2)))), True)
        c.CreateFunction("tsql_charindex", Function(a As Object()) CharIndex(a), True)
        c.CreateFunction(Of Object, Object, Object)("tsql_patindex", AddressOf PatIndex, True)
        c.CreateFunction(Of Object, Object, Object)("tsql_left", Function(s, n) If(IsNull(s) OrElse IsNull(n), Nothing, CObj(Left(SqlType.ToText(s), CInt(SqlType.ToLong(n))))), True)
        c.CreateFunction(Of Object, Object, Object)("tsql_right", Function(s, n) If(IsNull(s) OrElse IsNull(n), Nothing, CObj(Right(SqlType.ToText(s), CInt(SqlType.ToLong(n))))), True)
        c.CreateFunction(Of Object, Object, Object, Object, Object)("tsql_stuff", AddressOf Stuff, True)
        c.CreateFunction(Of Object, Object, Object)("tsql_replicate", Function(s, n) If(IsNull(s) OrElse IsNull(n), Nothing, CObj(String.Concat(Enumerable.Repeat(SqlType.ToText(s), CInt(Math.Max(0, SqlType.ToLong(n))))))), True)
        c.CreateFunction(Of Object, Object)("tsql_space", Function(n) If(IsNull(n), Nothing, CObj(New String(" "c, CInt(Math.Max(0, SqlType.ToLong(n)))))), True)
        c.CreateFunction(Of Object, Object)("tsql_reverse", Function(s) If(IsNull(s), Nothing, CObj(New String(SqlType.ToText(s).Reverse().ToArray()))), True)
        c.CreateFunction(Of Object, Object, Object, Object)("tsql_replace", AddressOf Replace3, True)
        c.CreateFunction("tsql_str", Function(a As Object()) StrFn(a), True)
        c.CreateFunction(Of Object, Object)("tsql_ceiling", Function(v) If(IsNull(v), Nothing, NumResult(v, Math.Ceiling(SqlType.ToDouble(v)))), True)
        c.CreateFunction(Of Object, Object)("tsql_floor", Function(v) If(IsNull(v), Nothing, NumResult(v, Math.Floor(SqlType.ToDouble(v)))), True)
        c.CreateFunction("tsql_round", Function(a As Object()) RoundFn(a), True)
        ' POWER always returns a double here. SQL Server returns the type of its first argument,
        ' so POWER(2, 3) is the int 8.
        c.CreateFunction(Of Object, Object, Object)("tsql_power", Function(x, y) If(IsNull(x) OrElse IsNull(y), Nothing, CObj(Math.Pow(SqlType.ToDouble(x), SqlType.ToDouble(y)))), True)
        c.CreateFunction(Of Object, Object)("tsql_sqrt", Function(x) If(IsNull(x), Nothing, CObj(Math.Sqrt(SqlType.ToDouble(x)))), True)
        c.CreateFunction(Of Object, Object)("tsql_square", Function(x) If(IsNull(x), Nothing, CObj(Math.Pow(SqlType.ToDouble(x), 2))), True)
        c.CreateFunction(Of Object, Object)("tsql_log", Function(x) If(IsNull(x), Nothing, CObj(Math.Log(SqlType.ToDouble(x)))), True)
        c.CreateFunction(Of Object, Object)("tsql_exp", Function(x) If(IsNull(x), Nothing, CObj(Math.Exp(SqlType.ToDouble(x)))), True)
        c.CreateFunction("tsql_pi", Function() Math.PI, True)
        ' Any code is passed to ChrW here. SQL Server's CHAR returns NULL for codes outside 0 to
        ' 255.
        c.CreateFunction(Of Object, Object)("tsql_char", Function(x) If(IsNull(x), Nothing, CObj(ChrW(CInt(SqlType.ToLong(x))).ToString())), True)
        c.CreateFunction(Of Object, Object)("tsql_nchar", Function(x) If(IsNull(x), Nothing, CObj(ChrW(CInt(SqlType.ToLong(x))).ToString())), True)
        c.CreateFunction(Of Object, Object)("tsql_ascii", Function(x) If(IsNull(x) OrElse SqlType.ToText(x).Length = 0, Nothing, CObj(CLng(AscW(SqlType.ToText(x)(0))))), True)
        c.CreateFunction(Of Object, Object)("tsql_unicode", Function(x) If(IsNull(x) OrElse SqlType.ToText(x).Length = 0, Nothing, CObj(CLng(AscW(SqlType.ToText(x)(0))))), True)
        c.CreateFunction("tsql_convert", Function(a As Object()) ConvertFn(a, False), True)
        c.CreateFunction("tsql_tryconvert", Function(a As Object()) ConvertFn(a, True), True)
        c.CreateFunction(Of Object, Object, Object, Object)("tsql_dateadd", AddressOf DateAddFn, True)
        c.CreateFunction(Of Object, Object, Object, Object)("tsql_datediff", AddressOf DateDiffFn, True)
        c.CreateFunction(Of Object, Object, Object)("tsql_datepart", AddressOf DatePartFn, True)
        c.CreateFunction(Of Object, Object, Object)("tsql_datename", AddressOf DateNameFn, True)
        c.CreateFunction(Of Object, Object)("tsql_eomonth", Function(d) If(IsNull(d), Nothing, CObj(SqlType.FormatDate(New DateTime(SqlType.ToDateTime(d).Year, SqlType.ToDateTime(d).Month, 1).AddMonths(1).AddDays(-1)))), True)
        c.CreateFunction("tsql_newid", Function() Guid.NewGuid().ToString().ToUpperInvariant(), False)
        c.CreateFunction(Of Object, Object)("tsql_isnumeric", Function(v) CObj(If(IsNumeric(v), 1L, 0L)), True)
        c.CreateFunction(Of Object, Object)("tsql_isdate", Function(v) CObj(If(Not IsNull(v) AndAlso SqlType.TryParseDate(SqlType.ToText(v), New DateTime()), 1L, 0L)), True)
        c.CreateFunction("tsql_object_id", Function(a As Object()) srv.ObjectId(SqlType.ToText(a(0))), False)
        c.CreateFunction(Of Object, Object)("tsql_object_name", Function(id) srv.ObjectName(id), False)
        c.CreateFunction(Of Object, Object, Object)("tsql_objectproperty", Function(id, p) srv.ObjectProperty(id, SqlType.ToText(p)), False)
        c.CreateFunction(Of Object, Object, Object)("tsql_col_length", Function(t, col) srv.ColLength(SqlType.ToText(t), SqlType.ToText(col)), False)
        c.CreateFunction(Of Object, Object)("tsql_ident_current", Function(t) srv.IdentCurrent(SqlType.ToText(t)), False)
        c.CreateFunction(Of Object, Object)("tsql_serverproperty", Function(p) ServerProperty(SqlType.ToText(p)), True)
        c.CreateFunction(Of Object, Object)("tsql_typename", Function(d) If(IsNull(d), Nothing, CObj(SqlType.ToText(d).Split("("c)(0).Trim().ToLowerInvariant())), True)
        c.CreateFunction(Of Object, Object)("tsql_typelen", AddressOf TypeLen, True)
        c.CreateFunction("tsql_udf", Function(a As Object()) srv.CallUdf(SqlType.ToText(a(0)), a.Skip(1).ToArray()), False)
    End Sub

    Public Function IsNull(v As Object) As Boolean
        Return v Is Nothing OrElse TypeOf v Is DBNull
    End Function

    ''' <summary>Collation of date columns: a stored date and a date typed as text compare by the dates they
    ''' name, as SQL Server converts the text ('2026-12-16' is that day's midnight); other text as NOCASE.</summary>
    Private Function CompareDates(a As String, b As String) As Integer
        Dim x, y As DateTime
        If SqlType.TryParseDate(a, x) AndAlso SqlType.TryParseDate(b, y) Then Return x.CompareTo(y)
        Return String.Compare(a, b, StringComparison.OrdinalIgnoreCase)
    End Function

    Private Function IsNumber(v As Object) As Boolean
        Return TypeOf v Is Long OrElse TypeOf v Is Double OrElse TypeOf v Is Integer OrElse TypeOf v Is Decimal
    End Function

    ''' <summary>
    ''' Text counts as numeric only when Double parses it, so '$' gives 0 here. SQL Server's
    ''' ISNUMERIC gives 1 for currency symbols.
    ''' </summary>
    Private Function IsNumeric(v As Object) As Boolean
        If IsNull(v) Then Return False
        If IsNumber(v) Then Return True
        Dim d As Double
        Return Double.TryParse(SqlType.ToText(v).Trim(), NumberStyles.Float, Inv, d)
    End Function

    Private Function NumResult(orig As Object, d As Double) As Object
        If TypeOf orig Is Long Then Return CLng(d)
        Return d
    End Function

    ''' <summary>T-SQL "+": numbers add, a string with a number adds when it reads as a number, strings join.</summary>
    Public Function TsqlAdd(a As Object, b As Object) As Object
        If IsNull(a) OrElse IsNull(b) Then Return Nothing
        If IsNumber(a) AndAlso IsNumber(b) Then
            If TypeOf a Is Long AndAlso TypeOf b Is Long Then Return CLng(a) + CLng(b)
            Return SqlType.ToDouble(a) + SqlType.ToDouble(b)
        End If
        If TypeOf a Is Byte() AndAlso TypeOf b Is Byte() Then Return CType(a, Byte()).Concat(CType(b, Byte())).ToArray()
        If IsNumber(a) OrElse IsNumber(b) Then
            Dim s = SqlType.ToText(If(IsNumber(a), b, a)).Trim()
            Dim dt As DateTime
            If s.Length >= 10 AndAlso Char.IsDigit(s(0)) AndAlso s.Contains("-"c) AndAlso SqlType.TryParseDate(s, dt) Then
                Return SqlType.FormatDate(dt.AddDays(SqlType.ToDouble(If(IsNumber(a), a, b))))
            End If
            Dim l As Long, d As Double
            If Long.TryParse(s, NumberStyles.Integer, Inv, l) AndAlso (TypeOf a Is Long OrElse TypeOf b Is Long) AndAlso (TypeOf a IsNot Double AndAlso TypeOf b IsNot Double) Then
                Return If(IsNumber(a), CLng(a) + l, l + CLng(b))
            End If
            If Double.TryParse(s, NumberStyles.Float, Inv, d) Then Return If(IsNumber(a), SqlType.ToDouble(a) + d, d + SqlType.ToDouble(b))
            Throw New FormatException("Conversion failed when converting the varchar value '" & s & "' to data type int.")
        End If
        Return SqlType.ToText(a) & SqlType.ToText(b)
    End Function

    Private Function CharIndex(a As Object()) As Object
        If IsNull(a(0)) OrElse IsNull(a(1)) Then Return Nothing
        Dim find = SqlType.ToText(a(0)), s = SqlType.ToText(a(1))
        Dim start = If(a.Length > 2 AndAlso Not IsNull(a(2)), CInt(SqlType.ToLong(a(2))), 1)
        If start < 1 Then start = 1
        If find.Length = 0 OrElse start > s.Length Then Return 0L
        Return CLng(s.IndexOf(find, start - 1, StringComparison.OrdinalIgnoreCase) + 1)
    End Function

    Private Function LikeToRegex(p As String) As String
        Dim sb As New StringBuilder()
        Dim i = 0
        While i < p.Length
            Dim ch = p(i)
            Select Case ch
                Case "%"c : sb.Append(".*")
                Case "_"c : sb.Append(".")
                Case "["c
                    Dim j = p.IndexOf("]"c, i + 1)
                    If j < 0 Then sb.Append("\[") Else sb.Append("[").Append(p.Substring(i + 1, j - i - 1).Replace("^", "\^").Replace("\", "\\")).Append("]") : i = j
                Case Else : sb.Append(Regex.Escape(ch.ToString()))
            End Select
            i += 1
        End While
        Return sb.ToString()
    End Function

    Private Function PatIndex(p As Object, s As Object) As Object
        If IsNull(p) OrElse IsNull(s) Then Return Nothing
        Dim pat = SqlType.ToText(p)
        ' Leading and trailing % are stripped and the rest may match anywhere, so PATINDEX('abc',
        ' 'xabc') gives 2 here. SQL Server needs a pattern without % to match the whole string and
        ' gives 0.
        Dim rx = LikeToRegex(pat.TrimStart("%"c).TrimEnd("%"c))
        Dim m = Regex.Match(SqlType.ToText(s), rx, RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        Return If(m.Success, CLng(m.Index + 1), 0L)
    End Function

    Private Function Left(s As String, n As Integer) As String
        If n <= 0 Then Return ""
        Return If(n >= s.Length, s, s.Substring(0, n))
    End Function
    Private Function Right(s As String, n As Integer) As String
        If n <= 0 Then Return ""
        Return If(n >= s.Length, s, s.Substring(s.Length - n))
    End Function

    Private Function Stuff(s As Object, start As Object, len As Object, repl As Object) As Object
        If IsNull(s) OrElse IsNull(start) OrElse IsNull(len) Then Return Nothing
        Dim t = SqlType.ToText(s)
        Dim st = CInt(SqlType.ToLong(start)), ln = CInt(SqlType.ToLong(len))
        If st < 1 OrElse st > t.Length + 1 OrElse ln < 0 Then Return Nothing
        Dim r = If(IsNull(repl), "", SqlType.ToText(repl))
        Return t.Substring(0, st - 1) & r & If(st - 1 + ln < t.Length, t.Substring(st - 1 + ln), "")
    End Function

    Private Function Replace3(s As Object, f As Object, r As Object) As Object
        If IsNull(s) OrElse IsNull(f) OrElse IsNull(r) Then Return Nothing
        Dim find = SqlType.ToText(f)
        If find.Length = 0 Then Return SqlType.ToText(s)
        ' Matching here always ignores case. SQL Server follows the collation, so under a
        ' case-sensitive collation it replaces only exact-case matches.
        Return Regex.Replace(SqlType.ToText(s), Regex.Escape(find), SqlType.ToText(r).Replace("$", "$$"), RegexOptions.IgnoreCase)
    End Function

    Private Function StrFn(a As Object()) As Object
        If IsNull(a(0)) Then Return Nothing
        Dim len = If(a.Length > 1, CInt(SqlType.ToLong(a(1))), 10)
        Dim dec = If(a.Length > 2, CInt(SqlType.ToLong(a(2))), 0)
        Dim s = Math.Round(SqlType.ToDouble(a(0)), dec, MidpointRounding.AwayFromZero).ToString("F" & dec, Inv)
        If s.Length > len Then Return New String("*"c, len)
        Return s.PadLeft(len)
    End Function

    Private Function RoundFn(a As Object()) As Object
        If IsNull(a(0)) Then Return Nothing
        Dim n = If(a.Length > 1 AndAlso Not IsNull(a(1)), CInt(SqlType.ToLong(a(1))), 0)
        Dim trunc = a.Length > 2 AndAlso Not IsNull(a(2)) AndAlso SqlType.ToLong(a(2)) <> 0
        If TypeOf a(0) Is Long AndAlso n >= 0 Then Return a(0)
        Dim d = CDec(SqlType.ToDouble(a(0)))
        Dim r As Decimal
        If n >= 0 Then
            Dim f = CDec(Math.Pow(10, n))
            r = If(trunc, Decimal.Truncate(d * f) / f, Math.Round(d, Math.Min(n, 28), MidpointRounding.AwayFromZero))
        Else
            Dim f = CDec(Math.Pow(10, -n))
            r = If(trunc, Decimal.Truncate(d / f) * f, Math.Round(d / f, MidpointRounding.AwayFromZero) * f)
        End If
        If TypeOf a(0) Is Long Then Return CLng(r)
        Return CDbl(r)
    End Function

    Private Function TypeLen(decl As Object) As Object
        If IsNull(decl) Then Return Nothing
        Dim d = SqlType.ToText(decl)
        If Not d.ToLowerInvariant().Contains("char") AndAlso Not d.ToLowerInvariant().Contains("binary") Then Return Nothing
        Dim p = d.IndexOf("("c)
        If p < 0 Then Return Nothing
        Dim inner = d.Substring(p + 1).TrimEnd(")"c).Split(","c)(0).Trim()
        Dim n As Long
        If Long.TryParse(inner, n) Then Return n
        If inner.Equals("max", StringComparison.OrdinalIgnoreCase) Then Return -1L
        Return Nothing
    End Function

    ''' <summary>
    ''' Product version, level, edition, collation and engine edition are fixed values here. SQL
    ''' Server reports those of the running instance.
    ''' </summary>
    Private Function ServerProperty(p As String) As Object
        Select Case p.ToLowerInvariant()
            Case "productversion" : Return "10.50.1600.1"
            Case "productlevel" : Return "RTM"
            Case "edition" : Return "Express Edition"
            Case "machinename" : Return Environment.MachineName
            Case "servername" : Return Environment.MachineName & "\" & ServerState.Current.InstanceName
            Case "instancename" : Return ServerState.Current.InstanceName
            Case "collation" : Return "SQL_Latin1_General_CP1_CI_AS"
            Case "engineedition" : Return 4L
            Case "isintegratedsecurityonly" : Return 0L
        End Select
        Return Nothing
    End Function

    ' ---- CONVERT / CAST ----
    Private Function ConvertFn(a As Object(), tryOnly As Boolean) As Object
        Try
            Return ConvertTo(SqlType.ToText(a(0)), a(1), If(a.Length > 2 AndAlso Not IsNull(a(2)), CInt(SqlType.ToLong(a(2))), -1))
        Catch ex As Exception When tryOnly
            Return Nothing
        End Try
    End Function

    Public Function ConvertTo(typ As String, v As Object, style As Integer) As Object
        If IsNull(v) Then Return Nothing
        Dim t = typ.Trim().ToLowerInvariant().Replace("[", "").Replace("]", "")
        Dim baseName = t.Split("("c)(0).Trim()
        Dim len = -1
        If t.Contains("("c) Then
            Dim inner = t.Substring(t.IndexOf("("c) + 1).TrimEnd(")"c).Split(","c)(0).Trim()
            If Not Integer.TryParse(inner, len) Then len = -1
        End If
        Select Case baseName
            Case "int", "bigint", "smallint", "tinyint"
                If TypeOf v Is Double Then Return CLng(Math.Truncate(CDbl(v)))
                Return SqlType.ToLong(v)
            Case "bit"
                Return If(SqlType.ToBool(v), 1L, 0L)
            Case "decimal", "numeric", "money", "smallmoney"
                Dim d = SqlType.ToDecimal(v)
                Dim scale = If(baseName.Contains("money"), 4, 0)
                If t.Contains(",") Then Integer.TryParse(t.Substring(t.IndexOf(","c) + 1).TrimEnd(")"c).Trim(), scale)
                ' Decimal, numeric and money results come back as Double after rounding, so digits
                ' beyond double precision are lost. SQL Server keeps an exact decimal.
                Return CDbl(Math.Round(d, scale, MidpointRounding.AwayFromZero))
            Case "float", "real"
                Return SqlType.ToDouble(v)
            Case "datetime", "smalldatetime", "datetime2"
                If TypeOf v Is String Then Return SqlType.FormatDate(ParseStyled(CStr(v), style))
                Return SqlType.FormatDate(SqlType.ToDateTime(v))
            Case "date"
                Dim dt = If(TypeOf v Is String, ParseStyled(CStr(v), style), SqlType.ToDateTime(v))
                Return SqlType.FormatDate(dt.Date)
            Case "time"
                Return SqlType.ToDateTime(v).ToString("HH:mm:ss.fff", Inv)
            Case "uniqueidentifier"
                Return SqlType.ToGuid(v).ToString().ToUpperInvariant()
            Case "varbinary", "binary", "image"
                Return SqlType.ToBytes(v)
            Case Else ' char types
                Dim s As String
                If TypeOf v Is String AndAlso style >= 0 AndAlso LooksLikeStoredDate(CStr(v)) Then
                    s = FormatStyled(SqlType.ToDateTime(v), style)
                ElseIf TypeOf v Is Double Then
                    s = SqlType.FormatFloat(CDbl(v))
                Else
                    s = SqlType.ToText(v)
                End If
                If len < 0 AndAlso Not t.Contains("max") AndAlso Not t.Contains("text") Then len = 30
                If len > 0 AndAlso s.Length > len Then s = s.Substring(0, len)
                If (baseName = "char" OrElse baseName = "nchar") AndAlso len > 0 Then s = s.PadRight(len)
                Return s
        End Select
    End Function

    Private ReadOnly StoredDate As New Regex("^\d{4}-\d{2}-\d{2}( \d{2}:\d{2}(:\d{2}(\.\d+)?)?)?$")
    Public Function LooksLikeStoredDate(s As String) As Boolean
        Return StoredDate.IsMatch(s)
    End Function

    Private Function ParseStyled(s As String, style As Integer) As DateTime
        Dim fmts As String() = Nothing
        Select Case style Mod 100
            Case 3 : fmts = {"dd/MM/yyyy", "d/M/yyyy", "dd/MM/yyyy HH:mm:ss", "dd/MM/yy"}
            Case 1 : fmts = {"MM/dd/yyyy", "M/d/yyyy", "MM/dd/yy"}
            Case 4 : fmts = {"dd.MM.yyyy", "dd.MM.yy"}
            Case 5 : fmts = {"dd-MM-yyyy", "dd-MM-yy"}
            Case 6 : fmts = {"dd MMM yyyy", "dd MMM yy"}
            Case 11 : fmts = {"yyyy/MM/dd", "yy/MM/dd"}
            Case 12 : fmts = {"yyyyMMdd", "yyMMdd"}
        End Select
        Dim dt As DateTime
        If fmts IsNot Nothing AndAlso DateTime.TryParseExact(s.Trim(), fmts, Inv, DateTimeStyles.AllowWhiteSpaces, dt) Then Return dt
        Return SqlType.ToDateTime(s)
    End Function

    Public Function FormatStyled(d As DateTime, style As Integer) As String
        Select Case style
            Case 0, 100 : Return d.ToString("MMM dd yyyy h:mmtt", Inv).Replace(" 0", "  ")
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
            Case 8, 108 : Return d.ToString("HH:mm:ss", Inv)
            Case 9, 109 : Return d.ToString("MMM dd yyyy h:mm:ss:ffftt", Inv)
            Case 10 : Return d.ToString("MM-dd-yy", Inv)
            Case 110 : Return d.ToString("MM-dd-yyyy", Inv)
            Case 11 : Return d.ToString("yy/MM/dd", Inv)
            Case 111 : Return d.ToString("yyyy/MM/dd", Inv)
            Case 12 : Return d.ToString("yyMMdd", Inv)
            Case 112 : Return d.ToString("yyyyMMdd", Inv)
            Case 13, 113 : Return d.ToString("dd MMM yyyy HH:mm:ss:fff", Inv)
            Case 14, 114 : Return d.ToString("HH:mm:ss:fff", Inv)
            Case 20, 120 : Return d.ToString("yyyy-MM-dd HH:mm:ss", Inv)
            Case 21, 121, 25 : Return d.ToString("yyyy-MM-dd HH:mm:ss.fff", Inv)
            Case 23 : Return d.ToString("yyyy-MM-dd", Inv)
            Case 126, 127 : Return d.ToString("yyyy-MM-ddTHH:mm:ss.fff", Inv)
            Case 130, 131 : Return d.ToString("dd MMM yyyy hh:mm:ss:ffftt", Inv)
        End Select
        Return SqlType.FormatDate(d)
    End Function

    ' ---- dates ----
    Private Function NormPart(p As Object) As String
        Select Case SqlType.ToText(p).Trim().ToLowerInvariant()
            Case "year", "yy", "yyyy" : Return "year"
            Case "quarter", "qq", "q" : Return "quarter"
            Case "month", "mm", "m" : Return "month"
            Case "dayofyear", "dy", "y" : Return "dayofyear"
            Case "day", "dd", "d" : Return "day"
            Case "week", "wk", "ww" : Return "week"
            Case "weekday", "dw", "w" : Return "weekday"
            Case "hour", "hh" : Return "hour"
            Case "minute", "mi", "n" : Return "minute"
            Case "second", "ss", "s" : Return "second"
            Case "millisecond", "ms" : Return "millisecond"
        End Select
        Return SqlType.ToText(p).ToLowerInvariant()
    End Function

    Private Function DateAddFn(part As Object, n As Object, d As Object) As Object
        If IsNull(n) OrElse IsNull(d) Then Return Nothing
        Dim dt = SqlType.ToDateTime(d)
        Dim k = SqlType.ToDouble(n)
        Dim ki = CInt(Math.Truncate(k))
        ' An unrecognised date part leaves the date unchanged here. SQL Server rejects it with an
        ' error.
        Select Case NormPart(part)
            Case "year" : dt = dt.AddYears(ki)
            Case "quarter" : dt = dt.AddMonths(3 * ki)
            Case "month" : dt = dt.AddMonths(ki)
            Case "day", "dayofyear", "weekday" : dt = dt.AddDays(ki)
            Case "week" : dt = dt.AddDays(7 * ki)
            Case "hour" : dt = dt.AddHours(ki)
            Case "minute" : dt = dt.AddMinutes(ki)
            Case "second" : dt = dt.AddSeconds(ki)
            Case "millisecond" : dt = dt.AddMilliseconds(ki)
        End Select
        Return SqlType.FormatDate(dt)
    End Function

    Private Function DateDiffFn(part As Object, a As Object, b As Object) As Object
        If IsNull(a) OrElse IsNull(b) Then Return Nothing
        Dim x = SqlType.ToDateTime(a), y = SqlType.ToDateTime(b)
        Select Case NormPart(part)
            Case "year" : Return CLng(y.Year - x.Year)
            Case "quarter" : Return CLng((y.Year * 4 + (y.Month - 1) \ 3) - (x.Year * 4 + (x.Month - 1) \ 3))
            Case "month" : Return CLng((y.Year * 12 + y.Month) - (x.Year * 12 + x.Month))
            Case "day", "dayofyear", "weekday" : Return CLng((y.Date - x.Date).TotalDays)
            Case "week" : Return CLng(Math.Floor((y.Date.AddDays(-CInt(y.DayOfWeek)) - x.Date.AddDays(-CInt(x.DayOfWeek))).TotalDays / 7))
            Case "hour" : Return CLng(Math.Floor((Trunc(y, TimeSpan.TicksPerHour) - Trunc(x, TimeSpan.TicksPerHour)).TotalHours))
            Case "minute" : Return CLng(Math.Floor((Trunc(y, TimeSpan.TicksPerMinute) - Trunc(x, TimeSpan.TicksPerMinute)).TotalMinutes))
            Case "second" : Return CLng(Math.Floor((Trunc(y, TimeSpan.TicksPerSecond) - Trunc(x, TimeSpan.TicksPerSecond)).TotalSeconds))
            Case "millisecond" : Return CLng((y - x).TotalMilliseconds)
        End Select
        ' An unrecognised date part gives null here. SQL Server raises an error instead.
        Return Nothing
    End Function

    Private Function Trunc(d As DateTime, unit As Long) As DateTime
        Return New DateTime(d.Ticks - d.Ticks Mod unit)
    End Function

    Private Function DatePartFn(part As Object, d As Object) As Object
        If IsNull(d) Then Return Nothing
        Dim dt = SqlType.ToDateTime(d)
        Select Case NormPart(part)
            Case "year" : Return CLng(dt.Year)
            Case "quarter" : Return CLng((dt.Month - 1) \ 3 + 1)
            Case "month" : Return CLng(dt.Month)
            Case "dayofyear" : Return CLng(dt.DayOfYear)
            Case "day" : Return CLng(dt.Day)
            Case "week" : Return CLng(Inv.Calendar.GetWeekOfYear(dt, CalendarWeekRule.FirstDay, DayOfWeek.Sunday))
            ' Weekday always counts Sunday as 1 here. SQL Server shifts this number with SET
            ' DATEFIRST.
            Case "weekday" : Return CLng(CInt(dt.DayOfWeek) + 1)
            Case "hour" : Return CLng(dt.Hour)
            Case "minute" : Return CLng(dt.Minute)
            Case "second" : Return CLng(dt.Second)
            Case "millisecond" : Return CLng(dt.Millisecond)
        End Select
        Return Nothing
    End Function

    Private Function DateNameFn(part As Object, d As Object) As Object
        If IsNull(d) Then Return Nothing
        Dim dt = SqlType.ToDateTime(d)
        Select Case NormPart(part)
            ' Month and weekday names always come from the invariant culture here, so they are
            ' English. SQL Server uses the session language.
            Case "month" : Return dt.ToString("MMMM", Inv)
            Case "weekday" : Return dt.ToString("dddd", Inv)
        End Select
        Return SqlType.ToText(DatePartFn(part, d))
    End Function
End Module
