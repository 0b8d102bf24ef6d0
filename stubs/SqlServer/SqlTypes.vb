' Stands in for SQL Server's data types on the wire: maps declared column types to TDS TYPE_INFO,
' encodes values in ROW/RETURNVALUE tokens and decodes RPC parameter values.
Imports System.Globalization
Imports System.Text

Public Enum SqlKind
    Int
    BigInt
    SmallInt
    TinyInt
    Bit
    [Decimal]
    Money
    Float
    Real
    DateTime
    NVarChar
    NVarCharMax
    VarBinary
    VarBinaryMax
    Guid
End Enum

''' <summary>A SQL Server type as sent in COLMETADATA / RETURNVALUE.</summary>
Public Class SqlType
    Public Kind As SqlKind
    Public Length As Integer = 4000    ' characters for NVarChar, bytes for VarBinary
    Public Precision As Integer = 18
    Public Scale As Integer = 0

    Public Sub New(k As SqlKind)
        Kind = k
    End Sub

    Public Shared ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture

    ''' <summary>Maps a declared (T-SQL) type name such as "decimal(18,2)" or "nvarchar(50)".</summary>
    Public Shared Function FromDeclared(decl As String) As SqlType
        If String.IsNullOrWhiteSpace(decl) Then Return Nothing
        Dim d = decl.Trim().ToLowerInvariant().Replace("[", "").Replace("]", "").Replace("""", "")
        Dim baseName = d
        Dim args As String = Nothing
        Dim p = d.IndexOf("("c)
        If p >= 0 Then
            baseName = d.Substring(0, p).Trim()
            Dim q = d.IndexOf(")"c, p)
            args = If(q > p, d.Substring(p + 1, q - p - 1), d.Substring(p + 1))
        End If
        Dim firstWord = baseName.Split(" "c)(0)
        Select Case firstWord
            Case "int", "integer", "mediumint", "int4" : Return New SqlType(SqlKind.Int)
            Case "bigint", "int8" : Return New SqlType(SqlKind.BigInt)
            Case "smallint" : Return New SqlType(SqlKind.SmallInt)
            Case "tinyint" : Return New SqlType(SqlKind.TinyInt)
            Case "bit", "boolean" : Return New SqlType(SqlKind.Bit)
            Case "decimal", "numeric", "dec"
                Dim t As New SqlType(SqlKind.Decimal)
                If args IsNot Nothing Then
                    Dim parts = args.Split(","c)
                    Integer.TryParse(parts(0).Trim(), t.Precision)
                    If parts.Length > 1 Then Integer.TryParse(parts(1).Trim(), t.Scale)
                End If
                If t.Precision < 1 OrElse t.Precision > 38 Then t.Precision = 18
                If t.Scale > t.Precision Then t.Scale = t.Precision
                Return t
            ' Both money and smallmoney map to the 8-byte money type, unlike SQL Server, which
            ' sends smallmoney as a 4-byte value.
            Case "money", "smallmoney" : Return New SqlType(SqlKind.Money)
            Case "float", "double" : Return New SqlType(SqlKind.Float)
            Case "real" : Return New SqlType(SqlKind.Real)
            ' All date and time names collapse to the one datetime kind, so a declared date, time,
            ' datetime2 or datetimeoffset goes out with datetime precision and range, unlike SQL
            ' Server, which keeps each type distinct.
            Case "datetime", "smalldatetime", "date", "datetime2", "time", "datetimeoffset", "timestamp_date"
                Return New SqlType(SqlKind.DateTime)
            Case "uniqueidentifier" : Return New SqlType(SqlKind.Guid)
            ' Single-byte names such as varchar and char map to the Unicode nvarchar kind, unlike
            ' SQL Server, which sends them as single-byte types in the column's collation.
            Case "nvarchar", "varchar", "nchar", "char", "character", "sysname", "string"
                If args IsNot Nothing AndAlso args.Trim() = "max" Then Return New SqlType(SqlKind.NVarCharMax)
                Dim t As New SqlType(SqlKind.NVarChar)
                Dim n As Integer
                If args IsNot Nothing AndAlso Integer.TryParse(args.Trim(), n) AndAlso n > 0 Then t.Length = Math.Min(n, 4000) Else t.Length = If(firstWord = "sysname", 128, If(args Is Nothing AndAlso (firstWord = "char" OrElse firstWord = "nchar"), 1, 4000))
                Return t
            Case "text", "ntext", "xml", "clob", "longtext"
                Return New SqlType(SqlKind.NVarCharMax)
            Case "varbinary", "binary"
                If args IsNot Nothing AndAlso args.Trim() = "max" Then Return New SqlType(SqlKind.VarBinaryMax)
                Dim t As New SqlType(SqlKind.VarBinary)
                Dim n As Integer
                If args IsNot Nothing AndAlso Integer.TryParse(args.Trim(), n) AndAlso n > 0 Then t.Length = Math.Min(n, 8000) Else t.Length = 8000
                Return t
            ' Both rowversion and timestamp map to varbinary(max), unlike SQL Server, where they
            ' are binary(8).
            Case "image", "blob", "rowversion", "timestamp"
                Return New SqlType(SqlKind.VarBinaryMax)
        End Select
        If d.Contains("int") Then Return New SqlType(SqlKind.Int)
        If d.Contains("char") OrElse d.Contains("text") Then Return New SqlType(SqlKind.NVarChar)
        If d.Contains("real") OrElse d.Contains("floa") OrElse d.Contains("doub") Then Return New SqlType(SqlKind.Float)
        If d.Contains("date") Then Return New SqlType(SqlKind.DateTime)
        Return Nothing
    End Function

    Public ReadOnly Property IsText As Boolean
        Get
            Return Kind = SqlKind.NVarChar OrElse Kind = SqlKind.NVarCharMax
        End Get
    End Property

    ''' <summary>Writes TYPE_INFO.</summary>
    Public Sub WriteTypeInfo(w As TdsWriter)
        Select Case Kind
            Case SqlKind.Int : w.U8(&H26) : w.U8(4)
            Case SqlKind.BigInt : w.U8(&H26) : w.U8(8)
            Case SqlKind.SmallInt : w.U8(&H26) : w.U8(2)
            Case SqlKind.TinyInt : w.U8(&H26) : w.U8(1)
            Case SqlKind.Bit : w.U8(&H68) : w.U8(1)
            ' Decimal TYPE_INFO always gives the largest value length whatever the precision,
            ' unlike SQL Server, whose length follows the precision.
            Case SqlKind.Decimal : w.U8(&H6A) : w.U8(17) : w.U8(Precision) : w.U8(Scale)
            Case SqlKind.Money : w.U8(&H6E) : w.U8(8)
            Case SqlKind.Float : w.U8(&H6D) : w.U8(8)
            Case SqlKind.Real : w.U8(&H6D) : w.U8(4)
            Case SqlKind.DateTime : w.U8(&H6F) : w.U8(8)
            Case SqlKind.Guid : w.U8(&H24) : w.U8(16)
            Case SqlKind.NVarChar : w.U8(&HE7) : w.U16(Math.Max(1, Math.Min(Length, 4000)) * 2) : w.Raw(Collation)
            Case SqlKind.NVarCharMax : w.U8(&HE7) : w.U16(&HFFFF) : w.Raw(Collation)
            Case SqlKind.VarBinary : w.U8(&HA5) : w.U16(Math.Max(1, Math.Min(Length, 8000)))
            Case SqlKind.VarBinaryMax : w.U8(&HA5) : w.U16(&HFFFF)
        End Select
    End Sub

    ''' <summary>Writes a value in this type (Nothing/DBNull = NULL). Throws when it can't convert.</summary>
    Public Sub WriteValue(w As TdsWriter, v As Object)
        Dim isNull = v Is Nothing OrElse TypeOf v Is DBNull
        Select Case Kind
            Case SqlKind.Int, SqlKind.BigInt, SqlKind.SmallInt, SqlKind.TinyInt
                If isNull Then w.U8(0) : Return
                Dim l = ToLong(v)
                Select Case Kind
                    Case SqlKind.Int : w.U8(4) : w.I32(CInt(l))
                    Case SqlKind.BigInt : w.U8(8) : w.I64(l)
                    Case SqlKind.SmallInt : w.U8(2) : w.U16(CShort(l))
                    Case SqlKind.TinyInt : w.U8(1) : w.U8(CByte(l))
                End Select
            Case SqlKind.Bit
                If isNull Then w.U8(0) : Return
                w.U8(1) : w.U8(If(ToBool(v), 1, 0))
            Case SqlKind.Decimal
                If isNull Then w.U8(0) : Return
                Dim dv = Math.Round(ToDecimal(v), Scale, MidpointRounding.AwayFromZero)
                Dim scaled = dv * CDec(Math.Pow(10, Scale))
                scaled = Decimal.Truncate(scaled)
                Dim bits = Decimal.GetBits(Math.Abs(scaled))
                w.U8(17) : w.U8(If(dv < 0, 0, 1))
                w.I32(bits(0)) : w.I32(bits(1)) : w.I32(bits(2)) : w.I32(0)
            Case SqlKind.Money
                If isNull Then w.U8(0) : Return
                Dim m = CLng(Math.Round(ToDecimal(v) * 10000D))
                w.U8(8) : w.I32(CInt(m >> 32)) : w.U32(CUInt(m And &HFFFFFFFFL))
            Case SqlKind.Float
                If isNull Then w.U8(0) : Return
                w.U8(8) : w.Raw(BitConverter.GetBytes(ToDouble(v)))
            Case SqlKind.Real
                If isNull Then w.U8(0) : Return
                w.U8(4) : w.Raw(BitConverter.GetBytes(CSng(ToDouble(v))))
            Case SqlKind.DateTime
                If isNull Then w.U8(0) : Return
                Dim dt = ToDateTime(v)
                Dim days = CInt((dt.Date - New Date(1900, 1, 1)).TotalDays)
                Dim ticks = CLng(Math.Round(dt.TimeOfDay.TotalMilliseconds * 0.3))
                w.U8(8) : w.I32(days) : w.U32(CUInt(ticks))
            Case SqlKind.Guid
                If isNull Then w.U8(0) : Return
                w.U8(16) : w.Raw(ToGuid(v).ToByteArray())
            Case SqlKind.NVarChar
                If isNull Then w.U16(&HFFFF) : Return
                Dim b = Encoding.Unicode.GetBytes(ToText(v))
                w.U16(b.Length) : w.Raw(b)
            Case SqlKind.VarBinary
                If isNull Then w.U16(&HFFFF) : Return
                Dim b = ToBytes(v)
                w.U16(b.Length) : w.Raw(b)
            Case SqlKind.NVarCharMax, SqlKind.VarBinaryMax
                If isNull Then w.I64(-1) : Return
                Dim b = If(Kind = SqlKind.NVarCharMax, Encoding.Unicode.GetBytes(ToText(v)), ToBytes(v))
                w.I64(b.Length)
                If b.Length > 0 Then w.I32(b.Length) : w.Raw(b)
                w.I32(0)
        End Select
    End Sub

    ' ---- conversions (SQLite values -> .NET values of the SQL Server type) ----
    Public Shared Function ToLong(v As Object) As Long
        If TypeOf v Is Long Then Return CLng(v)
        If TypeOf v Is Boolean Then Return If(CBool(v), 1, 0)
        If TypeOf v Is Double OrElse TypeOf v Is Single Then Return CLng(Math.Truncate(CDbl(v)))
        If TypeOf v Is Decimal Then Return CLng(Decimal.Truncate(CDec(v)))
        If TypeOf v Is String Then
            Dim s = CStr(v).Trim()
            Dim l As Long
            If Long.TryParse(s, NumberStyles.Integer, Inv, l) Then Return l
            Dim d As Decimal
            If Decimal.TryParse(s, NumberStyles.Float, Inv, d) Then Return CLng(Decimal.Truncate(d))
            Throw New FormatException("Conversion failed when converting the varchar value '" & s & "' to data type int.")
        End If
        Return Convert.ToInt64(v, Inv)
    End Function
    Public Shared Function ToBool(v As Object) As Boolean
        If TypeOf v Is String Then
            Dim s = CStr(v).Trim()
            If s.Equals("true", StringComparison.OrdinalIgnoreCase) Then Return True
            If s.Equals("false", StringComparison.OrdinalIgnoreCase) Then Return False
        End If
        Return ToLong(v) <> 0
    End Function
    Public Shared Function ToDecimal(v As Object) As Decimal
        If TypeOf v Is Decimal Then Return CDec(v)
        If TypeOf v Is Double Then Return CDec(CDbl(v))
        If TypeOf v Is String Then
            Dim d As Decimal
            If Decimal.TryParse(CStr(v).Trim(), NumberStyles.Float, Inv, d) Then Return d
            Throw New FormatException("Error converting data type varchar to numeric.")
        End If
        Return Convert.ToDecimal(v, Inv)
    End Function
    Public Shared Function ToDouble(v As Object) As Double
        If TypeOf v Is String Then
            Dim d As Double
            If Double.TryParse(CStr(v).Trim(), NumberStyles.Float, Inv, d) Then Return d
            Throw New FormatException("Error converting data type varchar to float.")
        End If
        Return Convert.ToDouble(v, Inv)
    End Function

    Private Shared ReadOnly DateFormats As String() = {
        "yyyy-MM-dd HH:mm:ss.FFFFFFF", "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd HH:mm", "yyyy-MM-dd",
        "yyyy-MM-ddTHH:mm:ss.FFFFFFF", "yyyy-MM-ddTHH:mm:ss", "yyyyMMdd", "yyyyMMdd HH:mm:ss", "yyyy/MM/dd", "yyyy/MM/dd HH:mm:ss",
        "MMM dd yyyy hh:mm:ss tt", "MMM d yyyy h:mmtt", "dd MMM yyyy", "d MMM yyyy", "dd-MMM-yyyy", "dd MMM yyyy HH:mm:ss"}

    ''' <summary>Date format for text dates like 01/02/2020 (SET DATEFORMAT; mdy by default).</summary>
    <ThreadStatic> Public Shared DateFormatOrder As String

    Public Shared Function TryParseDate(s As String, ByRef dt As DateTime) As Boolean
        s = s.Trim()
        If s.Length = 0 Then dt = New DateTime(1900, 1, 1) : Return True
        If DateTime.TryParseExact(s, DateFormats, Inv, DateTimeStyles.AllowWhiteSpaces, dt) Then Return True
        Dim order = If(DateFormatOrder, "mdy")
        Dim fmts As String()
        If order = "dmy" Then
            fmts = {"d/M/yyyy", "d/M/yyyy H:mm:ss", "d/M/yyyy H:mm", "d-M-yyyy", "d.M.yyyy", "d/M/yyyy h:mm:ss tt"}
        Else
            fmts = {"M/d/yyyy", "M/d/yyyy H:mm:ss", "M/d/yyyy H:mm", "M-d-yyyy", "M.d.yyyy", "M/d/yyyy h:mm:ss tt"}
        End If
        If DateTime.TryParseExact(s, fmts, Inv, DateTimeStyles.AllowWhiteSpaces, dt) Then Return True
        Return DateTime.TryParse(s, Inv, DateTimeStyles.AllowWhiteSpaces, dt)
    End Function
    Public Shared Function ToDateTime(v As Object) As DateTime
        If TypeOf v Is DateTime Then Return CDate(v)
        If TypeOf v Is String Then
            Dim dt As DateTime
            If TryParseDate(CStr(v), dt) Then Return dt
            Throw New FormatException("Conversion failed when converting date and/or time from character string.")
        End If
        If TypeOf v Is Long OrElse TypeOf v Is Double Then Return New DateTime(1900, 1, 1).AddDays(CDbl(v))
        Return Convert.ToDateTime(v, Inv)
    End Function
    Public Shared Function ToGuid(v As Object) As Guid
        If TypeOf v Is Guid Then Return CType(v, Guid)
        If TypeOf v Is Byte() AndAlso CType(v, Byte()).Length = 16 Then Return New Guid(CType(v, Byte()))
        Return Guid.Parse(CStr(v).Trim())
    End Function
    Public Shared Function ToText(v As Object) As String
        If TypeOf v Is String Then Return CStr(v)
        If TypeOf v Is Double Then Return FormatFloat(CDbl(v))
        If TypeOf v Is Byte() Then Return Encoding.UTF8.GetString(CType(v, Byte()))
        If TypeOf v Is DateTime Then Return FormatDate(CDate(v))
        If TypeOf v Is Boolean Then Return If(CBool(v), "1", "0")
        Return Convert.ToString(v, Inv)
    End Function
    Public Shared Function ToBytes(v As Object) As Byte()
        If TypeOf v Is Byte() Then Return CType(v, Byte())
        If TypeOf v Is Guid Then Return CType(v, Guid).ToByteArray()
        Return Encoding.UTF8.GetBytes(ToText(v))
    End Function
    ''' <summary>
    ''' Returns the yyyy-MM-dd HH:mm:ss.fff form, unlike SQL Server, whose default conversion of
    ''' datetime to text uses the "mon dd yyyy hh:miAM" style.
    ''' </summary>
    Public Shared Function FormatDate(d As DateTime) As String
        Return d.ToString("yyyy-MM-dd HH:mm:ss.fff", Inv)
    End Function
    Public Shared Function FormatFloat(d As Double) As String
        If d = Math.Floor(d) AndAlso Math.Abs(d) < 1.0E+15 Then Return d.ToString("0", Inv)
        Return d.ToString("R", Inv)
    End Function
End Class

''' <summary>An RPC parameter as the client sent it.</summary>
Public Class RpcParam
    Public Name As String
    Public IsOutput As Boolean
    Public TypeByte As Byte
    Public MaxLen As Integer
    Public Precision As Integer
    Public Scale As Integer
    Public Value As Object     ' .NET value: Long, Double, Decimal, String, Byte(), DateTime, Guid, Boolean or DBNull
    Public DeclType As String  ' T-SQL type that fits what the client sent

    ''' <summary>Reads NAME, STATUS, TYPE_INFO and value of one parameter.</summary>
    Public Shared Function Read(r As TdsReader) As RpcParam
        Dim p As New RpcParam()
        p.Name = r.BVarChar()
        p.IsOutput = (r.U8() And 1) = 1
        Dim t = r.U8()
        p.TypeByte = t
        Select Case t
            Case &H30 : p.Value = CLng(r.U8()) : p.DeclType = "tinyint"
            Case &H32 : p.Value = r.U8() <> 0 : p.DeclType = "bit"
            Case &H34 : p.Value = CLng(CShort(r.U16())) : p.DeclType = "smallint"
            Case &H38 : p.Value = CLng(r.I32()) : p.DeclType = "int"
            Case &H7F : p.Value = r.I64() : p.DeclType = "bigint"
            Case &H3E : p.Value = BitConverter.ToDouble(r.Bytes(8), 0) : p.DeclType = "float"
            Case &H3B : p.Value = CDbl(BitConverter.ToSingle(r.Bytes(4), 0)) : p.DeclType = "real"
            Case &H3D : p.Value = ReadDateTime(r, 8) : p.DeclType = "datetime"
            Case &H3A : p.Value = ReadDateTime(r, 4) : p.DeclType = "smalldatetime"
            Case &H3C : p.Value = ReadMoney(r, 8) : p.DeclType = "money"
            Case &H7A : p.Value = ReadMoney(r, 4) : p.DeclType = "smallmoney"
            Case &H26, &H68, &H6D, &H6E, &H6F, &H24
                p.MaxLen = r.U8()
                Dim n = r.U8()
                If n = 0 Then
                    p.Value = DBNull.Value
                Else
                    Select Case t
                        Case &H26
                            Select Case n
                                Case 1 : p.Value = CLng(r.U8())
                                Case 2 : p.Value = CLng(CShort(r.U16()))
                                Case 4 : p.Value = CLng(r.I32())
                                Case Else : p.Value = r.I64()
                            End Select
                        Case &H68 : p.Value = r.U8() <> 0
                        Case &H6D : p.Value = If(n = 4, CDbl(BitConverter.ToSingle(r.Bytes(4), 0)), BitConverter.ToDouble(r.Bytes(8), 0))
                        Case &H6E : p.Value = ReadMoney(r, n)
                        Case &H6F : p.Value = ReadDateTime(r, n)
                        Case &H24 : p.Value = New Guid(r.Bytes(16))
                    End Select
                End If
                Select Case t
                    Case &H26 : p.DeclType = Select1(p.MaxLen, "tinyint", "smallint", "int", "bigint")
                    Case &H68 : p.DeclType = "bit"
                    Case &H6D : p.DeclType = If(p.MaxLen = 4, "real", "float")
                    Case &H6E : p.DeclType = "money"
                    Case &H6F : p.DeclType = "datetime"
                    Case &H24 : p.DeclType = "uniqueidentifier"
                End Select
            Case &H6A, &H6C, &H37, &H3F
                p.MaxLen = r.U8() : p.Precision = r.U8() : p.Scale = r.U8()
                Dim n = r.U8()
                If n = 0 Then
                    p.Value = DBNull.Value
                Else
                    Dim sign = r.U8()
                    Dim mag = r.Bytes(n - 1)
                    Dim m(15) As Byte
                    ' Only the first 12 magnitude bytes go into the .NET Decimal, so a value
                    ' larger than that type can hold loses its high part, unlike SQL Server, which
                    ' keeps up to 38 digits.
                    Buffer.BlockCopy(mag, 0, m, 0, Math.Min(16, mag.Length))
                    Dim lo = BitConverter.ToInt32(m, 0), mid = BitConverter.ToInt32(m, 4), hi = BitConverter.ToInt32(m, 8)
                    p.Value = New Decimal(lo, mid, hi, sign = 0, CByte(p.Scale))
                End If
                p.DeclType = "decimal(" & p.Precision & "," & p.Scale & ")"
            Case &HA7, &HAF, &HE7, &HEF, &HA5, &HAD
                p.MaxLen = r.U16()
                Dim isChar = (t <> &HA5 AndAlso t <> &HAD)
                If isChar Then r.Bytes(5)
                Dim raw As Byte()
                If p.MaxLen = &HFFFF Then
                    raw = ReadPlp(r)
                Else
                    Dim n = r.U16()
                    raw = If(n = &HFFFF, Nothing, r.Bytes(n))
                End If
                If raw Is Nothing Then
                    p.Value = DBNull.Value
                ElseIf Not isChar Then
                    p.Value = raw
                ElseIf t = &HE7 OrElse t = &HEF Then
                    p.Value = Encoding.Unicode.GetString(raw)
                Else
                    ' Single-byte text is always decoded as Latin-1, unlike SQL Server, which uses
                    ' the code page of the collation sent in TYPE_INFO.
                    p.Value = Encoding.Latin1.GetString(raw)
                End If
                If isChar Then
                    p.DeclType = If(p.MaxLen = &HFFFF, "nvarchar(max)", "nvarchar(" & Math.Max(1, If(t = &HE7 OrElse t = &HEF, p.MaxLen \ 2, p.MaxLen)) & ")")
                Else
                    p.DeclType = If(p.MaxLen = &HFFFF, "varbinary(max)", "varbinary(" & Math.Max(1, p.MaxLen) & ")")
                End If
            Case &H23, &H63, &H22
                p.MaxLen = r.I32()
                If t <> &H22 Then r.Bytes(5)
                Dim n = r.I32()
                If n = -1 Then
                    p.Value = DBNull.Value
                Else
                    Dim raw = r.Bytes(n)
                    p.Value = If(t = &H22, CType(raw, Object), If(t = &H63, Encoding.Unicode.GetString(raw), Encoding.Latin1.GetString(raw)))
                End If
                p.DeclType = If(t = &H22, "image", "ntext")
            Case &H28, &H29, &H2A, &H2B
                Dim scale = If(t = &H28, 0, CInt(r.U8()))
                Dim n = r.U8()
                If n = 0 Then
                    p.Value = DBNull.Value
                Else
                    Dim b = r.Bytes(n)
                    p.Value = DecodeNewDate(t, scale, b)
                End If
                p.DeclType = "datetime"
            ' Any type byte not matched above throws, including xml, sql_variant and table-valued
            ' parameters, unlike SQL Server, which accepts these as RPC parameters.
            Case Else
                Throw New NotSupportedException("RPC parameter type 0x" & t.ToString("X2") & " is not supported by the stand-in.")
        End Select
        Return p
    End Function

    Private Shared Function Select1(n As Integer, a As String, b As String, c As String, d As String) As String
        Select Case n
            Case 1 : Return a
            Case 2 : Return b
            Case 4 : Return c
            Case Else : Return d
        End Select
    End Function

    Private Shared Function ReadPlp(r As TdsReader) As Byte()
        Dim total = r.I64()
        If total = -1 Then Return Nothing
        Dim ms As New IO.MemoryStream()
        Do
            Dim chunk = r.I32()
            If chunk = 0 Then Exit Do
            ms.Write(r.Data, r.Pos, chunk) : r.Pos += chunk
        Loop
        Return ms.ToArray()
    End Function

    Private Shared Function ReadMoney(r As TdsReader, n As Integer) As Decimal
        If n = 4 Then Return CDec(r.I32()) / 10000D
        Dim hi = CLng(r.I32()), lo = CLng(r.U32())
        Return CDec((hi << 32) Or lo) / 10000D
    End Function

    Private Shared Function ReadDateTime(r As TdsReader, n As Integer) As DateTime
        If n = 4 Then
            Dim days = r.U16(), mins = r.U16()
            Return New DateTime(1900, 1, 1).AddDays(days).AddMinutes(mins)
        End If
        Dim d = r.I32(), t = r.U32()
        Return New DateTime(1900, 1, 1).AddDays(d).AddMilliseconds(Math.Round(t / 0.3))
    End Function

    Private Shared Function DecodeNewDate(t As Byte, scale As Integer, b As Byte()) As DateTime
        Dim pos = 0
        Dim tm As TimeSpan = TimeSpan.Zero
        If t <> &H28 Then
            Dim tlen = If(scale <= 2, 3, If(scale <= 4, 4, 5))
            Dim v As Long = 0
            For i = tlen - 1 To 0 Step -1
                v = (v << 8) Or b(i)
            Next
            tm = TimeSpan.FromTicks(v * CLng(Math.Pow(10, 7 - scale)))
            pos = tlen
            If t = &H29 Then Return New DateTime(1900, 1, 1).Add(tm)
        End If
        ' For datetimeoffset the trailing offset bytes are skipped, so the result is the stored
        ' UTC date and time with no offset, unlike SQL Server, which keeps the offset.
        Dim days = b(pos) Or (CInt(b(pos + 1)) << 8) Or (CInt(b(pos + 2)) << 16)
        Return New DateTime(1, 1, 1).AddDays(days).Add(tm)
    End Function
End Class
