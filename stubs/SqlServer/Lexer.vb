' Stands in for SQL Server's T-SQL parser (first half): splits T-SQL text into tokens.
Imports System.Text

Public Enum TokKind
    Word        ' identifier or keyword (also #temp)
    QIdent      ' [bracketed] or "quoted" identifier
    Name        ' a resolved (possibly multi-part) object name; emitted quoted
    Str         ' 'text' or N'text' (Text holds the unescaped value)
    Num
    Hex         ' 0x...
    Var         ' @name
    SysVar      ' @@name
    Op
    Raw         ' already-translated SQLite text
End Enum

Public Class Tok
    Public Kind As TokKind
    Public Text As String
    Public Sub New(k As TokKind, t As String)
        Kind = k : Text = t
    End Sub
    Public ReadOnly Property Upper As String
        Get
            Return If(Kind = TokKind.Word, Text.ToUpperInvariant(), "")
        End Get
    End Property
    Public Function IsWord(ParamArray words As String()) As Boolean
        If Kind <> TokKind.Word Then Return False
        Dim u = Text.ToUpperInvariant()
        For Each w In words
            If u = w Then Return True
        Next
        Return False
    End Function
    Public Function IsOp(s As String) As Boolean
        Return Kind = TokKind.Op AndAlso Text = s
    End Function
    ''' <summary>Identifier text for Word/QIdent/Name tokens.</summary>
    Public ReadOnly Property Ident As String
        Get
            Return Text
        End Get
    End Property
    Public ReadOnly Property IsIdent As Boolean
        Get
            Return Kind = TokKind.Word OrElse Kind = TokKind.QIdent OrElse Kind = TokKind.Name
        End Get
    End Property
    Public Overrides Function ToString() As String
        Select Case Kind
            Case TokKind.Str : Return "'" & Text.Replace("'", "''") & "'"
            Case TokKind.QIdent, TokKind.Name : Return "[" & Text & "]"
            Case Else : Return Text
        End Select
    End Function
End Class

Public Module Lexer
    Public Function Tokenize(sql As String) As List(Of Tok)
        Dim r As New List(Of Tok)
        Dim i = 0, n = sql.Length
        While i < n
            Dim c = sql(i)
            If Char.IsWhiteSpace(c) Then i += 1 : Continue While
            If c = "-"c AndAlso i + 1 < n AndAlso sql(i + 1) = "-"c Then
                While i < n AndAlso sql(i) <> vbLf(0) : i += 1 : End While
                Continue While
            End If
            If c = "/"c AndAlso i + 1 < n AndAlso sql(i + 1) = "*"c Then
                Dim depth = 0
                Do
                    If i + 1 < n AndAlso sql(i) = "/"c AndAlso sql(i + 1) = "*"c Then depth += 1 : i += 2 : Continue Do
                    If i + 1 < n AndAlso sql(i) = "*"c AndAlso sql(i + 1) = "/"c Then depth -= 1 : i += 2 : If depth = 0 Then Exit Do Else Continue Do
                    i += 1
                Loop While i < n
                Continue While
            End If
            ' The N prefix is dropped, so N'x' and 'x' give the same Str token and ToString writes
            ' both without N, unlike SQL Server, which types the first as nvarchar and the second
            ' as varchar.
            If (c = "N"c OrElse c = "n"c) AndAlso i + 1 < n AndAlso sql(i + 1) = "'"c Then i += 1 : c = "'"c
            If c = "'"c Then
                Dim sb As New StringBuilder()
                i += 1
                While i < n
                    If sql(i) = "'"c Then
                        If i + 1 < n AndAlso sql(i + 1) = "'"c Then sb.Append("'"c) : i += 2 : Continue While
                        Exit While
                    End If
                    sb.Append(sql(i)) : i += 1
                End While
                ' A string with no closing quote takes the rest of the text here, unlike SQL
                ' Server, which reports an unclosed quotation mark; a missing ] is handled the
                ' same way.
                i += 1
                r.Add(New Tok(TokKind.Str, sb.ToString()))
                Continue While
            End If
            If c = "["c Then
                Dim sb As New StringBuilder()
                i += 1
                While i < n
                    If sql(i) = "]"c Then
                        If i + 1 < n AndAlso sql(i + 1) = "]"c Then sb.Append("]"c) : i += 2 : Continue While
                        Exit While
                    End If
                    sb.Append(sql(i)) : i += 1
                End While
                i += 1
                r.Add(New Tok(TokKind.QIdent, sb.ToString()))
                Continue While
            End If
            If c = """"c Then
                ' The first quote after the opening one ends the identifier, so a doubled "" is
                ' not read as one quote as SQL Server reads it, and the text is always an
                ' identifier, even where SQL Server with QUOTED_IDENTIFIER OFF would read a
                ' string.
                Dim j = sql.IndexOf(""""c, i + 1)
                If j < 0 Then j = n
                r.Add(New Tok(TokKind.QIdent, sql.Substring(i + 1, j - i - 1)))
                i = j + 1
                Continue While
            End If
            If c = "@"c Then
                Dim j = i + 1
                Dim sys = j < n AndAlso sql(j) = "@"c
                If sys Then j += 1
                While j < n AndAlso (Char.IsLetterOrDigit(sql(j)) OrElse sql(j) = "_"c OrElse sql(j) = "@"c OrElse sql(j) = "#"c OrElse sql(j) = "$"c)
                    j += 1
                End While
                r.Add(New Tok(If(sys, TokKind.SysVar, TokKind.Var), sql.Substring(i, j - i)))
                i = j
                Continue While
            End If
            If c = "0"c AndAlso i + 1 < n AndAlso (sql(i + 1) = "x"c OrElse sql(i + 1) = "X"c) Then
                Dim j = i + 2
                While j < n AndAlso Uri.IsHexDigit(sql(j)) : j += 1 : End While
                r.Add(New Tok(TokKind.Hex, sql.Substring(i + 2, j - i - 2)))
                i = j
                Continue While
            End If
            If Char.IsDigit(c) OrElse (c = "."c AndAlso i + 1 < n AndAlso Char.IsDigit(sql(i + 1))) Then
                Dim j = i
                While j < n AndAlso (Char.IsDigit(sql(j)) OrElse sql(j) = "."c) : j += 1 : End While
                If j < n AndAlso (sql(j) = "e"c OrElse sql(j) = "E"c) AndAlso j + 1 < n AndAlso (Char.IsDigit(sql(j + 1)) OrElse ((sql(j + 1) = "-"c OrElse sql(j + 1) = "+"c) AndAlso j + 2 < n AndAlso Char.IsDigit(sql(j + 2)))) Then
                    j += 2
                    While j < n AndAlso Char.IsDigit(sql(j)) : j += 1 : End While
                End If
                r.Add(New Tok(TokKind.Num, sql.Substring(i, j - i)))
                i = j
                Continue While
            End If
            If Char.IsLetter(c) OrElse c = "_"c OrElse c = "#"c OrElse c = "$"c Then
                Dim j = i + 1
                While j < n AndAlso (Char.IsLetterOrDigit(sql(j)) OrElse sql(j) = "_"c OrElse sql(j) = "#"c OrElse sql(j) = "$"c OrElse sql(j) = "@"c)
                    j += 1
                End While
                r.Add(New Tok(TokKind.Word, sql.Substring(i, j - i)))
                i = j
                Continue While
            End If
            If i + 1 < n Then
                Dim two = sql.Substring(i, 2)
                If two = "<=" OrElse two = ">=" OrElse two = "<>" OrElse two = "!=" OrElse two = "!<" OrElse two = "!>" OrElse
                   two = "+=" OrElse two = "-=" OrElse two = "*=" OrElse two = "/=" OrElse two = "||" Then
                    r.Add(New Tok(TokKind.Op, two)) : i += 2
                    Continue While
                End If
            End If
            r.Add(New Tok(TokKind.Op, c.ToString()))
            i += 1
        End While
        Return r
    End Function

    ''' <summary>Splits a script on lines holding only GO.</summary>
    Public Function SplitGo(script As String) As List(Of String)
        Dim batches As New List(Of String)
        Dim sb As New StringBuilder()
        For Each line In script.Replace(vbCrLf, vbLf).Split(vbLf(0))
            If line.Trim().Equals("GO", StringComparison.OrdinalIgnoreCase) Then
                If sb.ToString().Trim().Length > 0 Then batches.Add(sb.ToString())
                sb.Clear()
            Else
                sb.Append(line).Append(vbLf)
            End If
        Next
        If sb.ToString().Trim().Length > 0 Then batches.Add(sb.ToString())
        Return batches
    End Function
End Module
