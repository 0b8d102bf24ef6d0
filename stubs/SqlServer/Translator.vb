' Stands in for SQL Server's query compiler: rewrites one T-SQL statement (tokens) into SQLite SQL.
' Names: [x] -> "x", db.dbo.t / dbo.t -> t, #t -> "#t", sys.x -> sys_x views; table hints and
' COLLATE dropped; TOP -> LIMIT; T-SQL functions -> tsql_* functions (Functions.vb); string "+" ->
' tsql_add (numbers add, strings join); table functions and CROSS/OUTER APPLY -> joins;
' CREATE/ALTER TABLE column definitions made SQLite's.
Imports System.Text

Public Interface ITranslateContext
    Function IsUdf(name As String) As Boolean
    Function IsTableVar(name As String) As Boolean
    Function SysVarSql(upperName As String) As String
    Function DbName() As String
    ''' <summary>The inline or multi-statement table function of that name, else Nothing.</summary>
    Function TableFunction(name As String) As Routine
    ''' <summary>Runs a table function for each row of SELECT [DISTINCT] args [FROM fromSql] into a temp
    ''' table; returns its name. With fromSql (an APPLY) the table name & "_k" holds (r, __arg1..n):
    ''' the arguments that gave row rowid r, to join on.</summary>
    Function Materialize(rt As Routine, argSql As List(Of String), fromSql As String, used As IEnumerable(Of String)) As String
End Interface

Public Class Translator
    Public ReadOnly Ctx As ITranslateContext
    Public ReadOnly UsedVars As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)

    Public Sub New(ctx As ITranslateContext)
        Me.Ctx = ctx
    End Sub

    Private Shared ReadOnly Keywords As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "SELECT", "FROM", "WHERE", "AND", "OR", "NOT", "AS", "ON", "JOIN", "INNER", "LEFT", "RIGHT", "OUTER", "FULL", "CROSS",
        "GROUP", "BY", "ORDER", "HAVING", "UNION", "ALL", "DISTINCT", "TOP", "INTO", "VALUES", "SET", "UPDATE", "DELETE",
        "INSERT", "CASE", "WHEN", "THEN", "ELSE", "END", "IS", "IN", "LIKE", "BETWEEN", "EXISTS", "ASC", "DESC", "WITH",
        "OVER", "PARTITION", "APPLY", "EXCEPT", "INTERSECT", "ESCAPE", "CREATE", "TABLE", "DROP", "ALTER", "ADD", "COLUMN",
        "PRIMARY", "KEY", "DEFAULT", "CONSTRAINT", "REFERENCES", "UNIQUE", "INDEX", "VIEW", "IF", "PERCENT", "TIES", "ANY", "SOME",
        "OUTPUT", "OUT", "FOR", "TEMP", "LIMIT", "OFFSET", "ROWS", "FETCH", "NEXT", "ONLY", "RETURNS", "BEGIN", "TRAN", "TRANSACTION"}

    Private Shared ReadOnly Hints As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "NOLOCK", "ROWLOCK", "UPDLOCK", "HOLDLOCK", "READPAST", "TABLOCK", "TABLOCKX", "XLOCK", "NOWAIT", "READUNCOMMITTED",
        "READCOMMITTED", "REPEATABLEREAD", "SERIALIZABLE", "PAGLOCK", "NOEXPAND", "INDEX", "FORCESEEK", "READCOMMITTEDLOCK"}

    Private Shared ReadOnly ObjectContext As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "FROM", "JOIN", "INTO", "UPDATE", "TABLE", "APPLY", "EXEC", "EXECUTE", "PROCEDURE", "PROC", "FUNCTION", "VIEW"}

    Public Shared Function Q(name As String) As String
        Return """" & name.Replace("""", """""") & """"
    End Function

    ' ================= normalization (names, hints, COLLATE) =================
    Public Function Normalize(tk As List(Of Tok)) As List(Of Tok)
        Dim r As New List(Of Tok)
        Dim i = 0
        While i < tk.Count
            Dim t = tk(i)
            ' COLLATE and the collation name after it are dropped, so a comparison keeps the
            ' column's own SQLite collation, whereas SQL Server compares by the collation named.
            If t.IsWord("COLLATE") AndAlso i + 1 < tk.Count Then i += 2 : Continue While
            ' table hints: WITH (NOLOCK ...) or (NOLOCK) after a name
            If (t.IsWord("WITH") AndAlso i + 2 < tk.Count AndAlso tk(i + 1).IsOp("(") AndAlso Hints.Contains(tk(i + 2).Text)) OrElse
               (t.IsOp("(") AndAlso i + 1 < tk.Count AndAlso tk(i + 1).Kind = TokKind.Word AndAlso Hints.Contains(tk(i + 1).Text) AndAlso r.Count > 0 AndAlso (r(r.Count - 1).IsIdent OrElse r(r.Count - 1).Kind = TokKind.Raw)) Then
                ' Table hints are removed with no effect on locking or index choice, whereas in
                ' SQL Server they change the locks taken (NOLOCK reads uncommitted rows) or force
                ' an index.
                Dim j = If(t.IsOp("("), i, i + 1)
                Dim depth = 0
                Do
                    If tk(j).IsOp("(") Then depth += 1
                    If tk(j).IsOp(")") Then depth -= 1
                    j += 1
                Loop While j < tk.Count AndAlso depth > 0
                i = j
                Continue While
            End If
            If (t.Kind = TokKind.Word OrElse t.Kind = TokKind.QIdent) AndAlso i + 1 < tk.Count AndAlso tk(i + 1).IsOp(".") Then
                Dim parts As New List(Of String) From {t.Text}
                Dim j = i + 1
                Dim star = False
                While j < tk.Count AndAlso tk(j).IsOp(".")
                    If j + 1 < tk.Count AndAlso tk(j + 1).IsOp(".") Then
                        parts.Add("") : j += 1 : Continue While
                    End If
                    If j + 1 < tk.Count AndAlso (tk(j + 1).Kind = TokKind.Word OrElse tk(j + 1).Kind = TokKind.QIdent) Then
                        parts.Add(tk(j + 1).Text) : j += 2
                    ElseIf j + 1 < tk.Count AndAlso tk(j + 1).IsOp("*") Then
                        star = True : j += 2 : Exit While
                    Else
                        Exit While
                    End If
                End While
                Dim prevWord = If(r.Count > 0, r(r.Count - 1).Upper, "")
                If star Then
                    Dim q1 = ResolveParts(parts, True)
                    r.Add(New Tok(TokKind.Raw, If(q1.Contains(""""), q1, Q(q1)) & ".*"))
                Else
                    Dim name = ResolveParts(parts, ObjectContext.Contains(prevWord))
                    If name.StartsWith("""") Then r.Add(New Tok(TokKind.Raw, name)) Else r.Add(New Tok(TokKind.Name, name))
                End If
                i = j
                Continue While
            End If
            If t.Kind = TokKind.Word AndAlso t.Text.StartsWith("#") Then
                r.Add(New Tok(TokKind.Name, t.Text))
            ElseIf t.Kind = TokKind.QIdent Then
                r.Add(New Tok(TokKind.Name, t.Text))
            Else
                r.Add(t)
            End If
            i += 1
        End While
        Return r
    End Function

    ''' <summary>Multi-part name to one name ("t") or a quoted "a"."b" column reference.</summary>
    Private Function ResolveParts(parts As List(Of String), objectPos As Boolean) As String
        If parts.Count >= 3 Then
            Dim last = parts(parts.Count - 1)
            If parts.Count = 3 AndAlso Not objectPos AndAlso parts(0).Length > 0 AndAlso parts(1).Length > 0 AndAlso Not IsSchema(parts(0)) AndAlso IsSchema(parts(0)) Then Return Q(parts(1)) & "." & Q(last)
            If parts.Count = 3 AndAlso IsSchema(parts(0)) Then Return Q(parts(1)) & "." & Q(last)  ' dbo.t.col
            Return MapSpecial(parts(parts.Count - 2), last)
        End If
        If parts.Count = 2 Then
            If IsSchema(parts(0)) OrElse objectPos Then Return MapSpecial(parts(0), parts(1))
            Return Q(parts(0)) & "." & Q(parts(1))
        End If
        Return parts(0)
    End Function

    Private Shared Function IsSchema(s As String) As Boolean
        Return s.Equals("dbo", StringComparison.OrdinalIgnoreCase) OrElse s.Equals("sys", StringComparison.OrdinalIgnoreCase) OrElse
               s.Equals("INFORMATION_SCHEMA", StringComparison.OrdinalIgnoreCase) OrElse s.Equals("guest", StringComparison.OrdinalIgnoreCase)
    End Function

    Private Shared Function MapSpecial(schema As String, name As String) As String
        If schema.Equals("sys", StringComparison.OrdinalIgnoreCase) Then Return "sys_" & name.ToLowerInvariant()
        If schema.Equals("INFORMATION_SCHEMA", StringComparison.OrdinalIgnoreCase) Then Return "INFORMATION_SCHEMA_" & name.ToUpperInvariant()
        Return name
    End Function

    ' ================= expression / query emission =================
    Private Enum IK
        Atom
        Op
        Other
    End Enum
    Private Structure Item
        Public Text As String
        Public Kind As IK
        Public Sub New(t As String, k As IK)
            Text = t : Kind = k
        End Sub
    End Structure

    Public Shared Function MatchParen(tk As List(Of Tok), openIdx As Integer, limit As Integer) As Integer
        Dim depth = 0
        For k = openIdx To limit - 1
            If tk(k).IsOp("(") Then depth += 1
            If tk(k).IsOp(")") Then
                depth -= 1
                If depth = 0 Then Return k
            End If
        Next
        Return limit
    End Function

    Private Shared Function MatchEnd(tk As List(Of Tok), caseIdx As Integer, limit As Integer) As Integer
        Dim depth = 0, pd = 0
        For k = caseIdx To limit - 1
            If tk(k).IsOp("(") Then pd += 1
            If tk(k).IsOp(")") Then pd -= 1
            If pd = 0 Then
                If tk(k).IsWord("CASE") Then depth += 1
                If tk(k).IsWord("END") Then
                    depth -= 1
                    If depth = 0 Then Return k
                End If
            End If
        Next
        Return limit
    End Function

    ''' <summary>Splits [a,b) on top-level commas.</summary>
    Public Shared Function SplitArgs(tk As List(Of Tok), a As Integer, b As Integer) As List(Of (Integer, Integer))
        Dim r As New List(Of (Integer, Integer))
        If a >= b Then Return r
        Dim depth = 0, s = a
        For k = a To b - 1
            If tk(k).IsOp("(") Then depth += 1
            If tk(k).IsOp(")") Then depth -= 1
            If depth = 0 AndAlso tk(k).IsOp(",") Then r.Add((s, k)) : s = k + 1
        Next
        r.Add((s, b))
        Return r
    End Function

    Public Function EmitAll(tk As List(Of Tok)) As String
        Return Emit(tk, 0, tk.Count)
    End Function

    Public Function Emit(tk As List(Of Tok), a As Integer, b As Integer) As String
        Dim rw = RewriteApply(tk, a, b)
        If rw Is Nothing Then rw = AliasEquals(tk, a, b)
        If rw Is Nothing Then rw = NestedJoins(tk, a, b)
        If rw IsNot Nothing Then Return Emit(rw, 0, rw.Count)
        Dim items As New List(Of Item)
        Dim pendingLimit As String = Nothing
        Dim topSelectIdx = -1
        Dim i = a
        While i < b
            Dim t = tk(i)
            Select Case t.Kind
                Case TokKind.Op
                    Select Case t.Text
                        Case "("
                            Dim j = MatchParen(tk, i, b)
                            Dim xml = ForXmlPath(tk, i + 1, j)
                            items.Add(New Item("(" & If(xml, Emit(tk, i + 1, j)) & ")", IK.Atom))
                            i = j + 1
                            ' (...).value('.', 'NVARCHAR(MAX)') after FOR XML PATH
                            If xml IsNot Nothing AndAlso i + 2 < b AndAlso tk(i).IsOp(".") AndAlso tk(i + 1).IsWord("VALUE") AndAlso tk(i + 2).IsOp("(") Then
                                i = MatchParen(tk, i + 2, b) + 1
                            End If
                            Continue While
                        Case "+", "-", "/", "%"
                            items.Add(New Item(t.Text, IK.Op))
                        Case "*"
                            If items.Count = 0 OrElse items(items.Count - 1).Kind <> IK.Atom Then
                                items.Add(New Item("*", IK.Atom))
                            ElseIf i + 1 >= b OrElse tk(i + 1).IsOp(",") OrElse tk(i + 1).IsOp(")") OrElse tk(i + 1).IsWord("FROM", "INTO") Then
                                items.Add(New Item("*", IK.Atom))
                            Else
                                items.Add(New Item("*", IK.Op))
                            End If
                        Case "!="
                            items.Add(New Item("<>", IK.Other))
                        Case "!<"
                            items.Add(New Item(">=", IK.Other))
                        Case "!>"
                            items.Add(New Item("<=", IK.Other))
                        Case Else
                            items.Add(New Item(t.Text, IK.Other))
                    End Select
                Case TokKind.Word, TokKind.Name
                    Dim u = t.Text.ToUpperInvariant()
                    ' a table name in INSERT INTO t (cols) is no function call
                    Dim intoTarget = items.Count > 0 AndAlso items(items.Count - 1).Text.Equals("INTO", StringComparison.OrdinalIgnoreCase)
                    If i + 1 < b AndAlso tk(i + 1).IsOp("(") AndAlso Not intoTarget AndAlso (t.Kind = TokKind.Name OrElse Not Keywords.Contains(u) OrElse u = "LEFT" OrElse u = "RIGHT") Then
                        Dim j = MatchParen(tk, i + 1, b)
                        items.Add(New Item(EmitFunction(t.Text, tk, i + 2, j), IK.Atom))
                        i = j + 1
                        Continue While
                    End If
                    If t.Kind = TokKind.Name Then
                        items.Add(New Item(Q(t.Text), IK.Atom))
                    ElseIf u = "CASE" Then
                        Dim j = MatchEnd(tk, i, b)
                        items.Add(New Item("CASE " & Emit(tk, i + 1, j) & " END", IK.Atom))
                        i = j + 1
                        Continue While
                    ElseIf u = "TOP" AndAlso items.Count > 0 AndAlso (items(items.Count - 1).Text.Equals("SELECT", StringComparison.OrdinalIgnoreCase) OrElse items(items.Count - 1).Text.Equals("DISTINCT", StringComparison.OrdinalIgnoreCase) OrElse items(items.Count - 1).Text.Equals("ALL", StringComparison.OrdinalIgnoreCase)) Then
                        Dim j = i + 1
                        Dim lim As String
                        If j < b AndAlso tk(j).IsOp("(") Then
                            Dim k = MatchParen(tk, j, b)
                            lim = "(" & Emit(tk, j + 1, k) & ")"
                            j = k + 1
                        Else
                            lim = Emit(tk, j, j + 1)
                            j += 1
                        End If
                        Dim percent = False
                        If j < b AndAlso tk(j).IsWord("PERCENT") Then percent = True : j += 1
                        If j + 1 < b AndAlso tk(j).IsWord("WITH") AndAlso tk(j + 1).IsWord("TIES") Then j += 2
                        ' TOP n PERCENT sets no LIMIT here, so every row comes back, whereas SQL
                        ' Server returns that percentage of the rows. WITH TIES is skipped as
                        ' well, whereas SQL Server also returns the rows that tie with the last
                        ' one in the ORDER BY.
                        If Not percent Then
                            pendingLimit = lim
                            topSelectIdx = items.FindLastIndex(Function(it) it.Text.Equals("SELECT", StringComparison.OrdinalIgnoreCase))
                        End If
                        i = j
                        Continue While
                    ElseIf (u = "UNION" OrElse u = "EXCEPT" OrElse u = "INTERSECT") AndAlso pendingLimit IsNot Nothing Then
                        ' SQLite takes LIMIT only after the whole compound: the first query becomes a subquery
                        If topSelectIdx >= 0 Then items(topSelectIdx) = New Item("SELECT * FROM (SELECT", IK.Other)
                        items.Add(New Item("LIMIT " & pendingLimit & If(topSelectIdx >= 0, ")", ""), IK.Other))
                        pendingLimit = Nothing
                        items.Add(New Item(t.Text, IK.Other))
                    ElseIf u = "NULL" Then
                        items.Add(New Item("NULL", IK.Atom))
                    ElseIf u = "CURRENT_TIMESTAMP" Then
                        items.Add(New Item("tsql_getdate()", IK.Atom))
                    ElseIf Keywords.Contains(u) Then
                        items.Add(New Item(t.Text, IK.Other))
                    Else
                        items.Add(New Item(t.Text, IK.Atom))
                    End If
                Case TokKind.QIdent
                    items.Add(New Item(Q(t.Text), IK.Atom))
                Case TokKind.Str
                    items.Add(New Item("'" & t.Text.Replace("'", "''") & "'", IK.Atom))
                Case TokKind.Num
                    items.Add(New Item(t.Text, IK.Atom))
                Case TokKind.Hex
                    Dim h = t.Text
                    If h.Length Mod 2 = 1 Then h = "0" & h
                    items.Add(New Item("X'" & h & "'", IK.Atom))
                Case TokKind.Var
                    If Ctx.IsTableVar(t.Text) Then
                        items.Add(New Item(Q(t.Text.ToLowerInvariant()), IK.Atom))
                    Else
                        UsedVars.Add(t.Text)
                        items.Add(New Item(t.Text.ToLowerInvariant(), IK.Atom))
                    End If
                Case TokKind.SysVar
                    items.Add(New Item(Ctx.SysVarSql(t.Text.ToUpperInvariant()), IK.Atom))
                Case TokKind.Raw
                    items.Add(New Item(t.Text, IK.Atom))
            End Select
            i += 1
        End While
        If pendingLimit IsNot Nothing Then items.Add(New Item("LIMIT " & pendingLimit, IK.Other))
        Return JoinWithPlus(items)
    End Function

    ''' <summary>SELECT x FROM ... FOR XML PATH('') [, TYPE] inside parentheses -> SELECT group_concat(x, '') FROM ...</summary>
    Private Function ForXmlPath(tk As List(Of Tok), a As Integer, b As Integer) As String
        If b - a < 6 OrElse Not tk(a).IsWord("SELECT") Then Return Nothing
        Dim forIdx = -1, depth = 0
        For k = a To b - 1
            If tk(k).IsOp("(") Then depth += 1
            If tk(k).IsOp(")") Then depth -= 1
            If depth = 0 AndAlso tk(k).IsWord("FOR") AndAlso k + 2 < b AndAlso tk(k + 1).IsWord("XML") AndAlso tk(k + 2).IsWord("PATH") Then forIdx = k : Exit For
        Next
        If forIdx < 0 Then Return Nothing
        Dim fromIdx = forIdx
        depth = 0
        For k = a + 1 To forIdx - 1
            If tk(k).IsOp("(") Then depth += 1
            If tk(k).IsOp(")") Then depth -= 1
            If depth = 0 AndAlso tk(k).IsWord("FROM") Then fromIdx = k : Exit For
        Next
        Dim listEnd = fromIdx
        ' drop a trailing alias such as "text()" or AS x
        If listEnd - 1 > a AndAlso (tk(listEnd - 1).Kind = TokKind.Name OrElse tk(listEnd - 1).Kind = TokKind.QIdent) AndAlso Not tk(listEnd - 2).IsOp(".") Then
            listEnd -= 1
            If tk(listEnd - 1).IsWord("AS") Then listEnd -= 1
        ElseIf listEnd - 2 > a AndAlso tk(listEnd - 2).IsWord("AS") Then
            listEnd -= 2
        End If
        Dim expr = Emit(tk, a + 1, listEnd)
        Return "SELECT group_concat(" & expr & ", '') " & Emit(tk, fromIdx, forIdx)
    End Function

    ''' <summary>Joins items, rewriting additive chains that hold a "+" into tsql_add calls.</summary>
    Private Shared Function JoinWithPlus(items As List(Of Item)) As String
        Dim sb As New StringBuilder()
        Dim k = 0
        While k < items.Count
            Dim chainEnd = -1
            Dim operands As New List(Of String)
            Dim ops As New List(Of String)
            Dim p = k
            Dim opd = ReadOperand(items, p)
            If opd IsNot Nothing Then
                operands.Add(opd)
                While p < items.Count AndAlso items(p).Kind = IK.Op
                    Dim save = p
                    Dim op = items(p).Text
                    p += 1
                    Dim o2 = ReadOperand(items, p)
                    If o2 Is Nothing Then p = save : Exit While
                    ops.Add(op) : operands.Add(o2)
                End While
                chainEnd = p
            End If
            If opd Is Nothing Then
                If sb.Length > 0 Then sb.Append(" "c)
                sb.Append(items(k).Text)
                k += 1
                Continue While
            End If
            If sb.Length > 0 Then sb.Append(" "c)
            If ops.Contains("+") Then
                ' terms split on + and -, each term keeps * / %
                Dim acc As String = Nothing
                Dim term As New StringBuilder(operands(0))
                Dim pendingOp As String = Nothing
                For x = 0 To ops.Count - 1
                    If ops(x) = "+" OrElse ops(x) = "-" Then
                        acc = Fold(acc, pendingOp, term.ToString())
                        pendingOp = ops(x)
                        term.Clear().Append(operands(x + 1))
                    Else
                        term.Append(" ").Append(ops(x)).Append(" ").Append(operands(x + 1))
                    End If
                Next
                acc = Fold(acc, pendingOp, term.ToString())
                sb.Append(acc)
            Else
                sb.Append(operands(0))
                For x = 0 To ops.Count - 1
                    sb.Append(" ").Append(ops(x)).Append(" ").Append(operands(x + 1))
                Next
            End If
            k = chainEnd
        End While
        Return sb.ToString()
    End Function

    Private Shared Function Fold(acc As String, op As String, term As String) As String
        If acc Is Nothing Then Return term
        If op = "+" Then Return "tsql_add(" & acc & ", " & term & ")"
        Return "(" & acc & " - " & term & ")"
    End Function

    Private Shared Function ReadOperand(items As List(Of Item), ByRef p As Integer) As String
        Dim prefix = ""
        Dim q = p
        While q < items.Count AndAlso items(q).Kind = IK.Op AndAlso (items(q).Text = "-" OrElse items(q).Text = "+")
            If items(q).Text = "-" Then prefix &= "-"
            q += 1
        End While
        If q < items.Count AndAlso items(q).Kind = IK.Other AndAlso items(q).Text = "~" AndAlso q + 1 < items.Count AndAlso items(q + 1).Kind = IK.Atom Then
            prefix &= "~" : q += 1
        End If
        If q < items.Count AndAlso items(q).Kind = IK.Atom Then
            p = q + 1
            Return prefix & items(q).Text
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' T-SQL's "alias = expression" select items ("Flag = ISNULL(f, 1)", 'So_no' = '') in the
    ''' select lists of [a,b) as "expression AS alias"; Nothing when there are none.
    ''' </summary>
    Private Shared Function AliasEquals(tk As List(Of Tok), a As Integer, b As Integer) As List(Of Tok)
        Dim r As List(Of Tok) = Nothing
        Dim depth = 0
        Dim inList = False
        Dim itemStart = -1
        For k = a To b - 1
            Dim t = tk(k)
            If t.IsOp("(") Then depth += 1
            If t.IsOp(")") Then depth -= 1
            If depth <> 0 Then Continue For
            If t.IsWord("SELECT") Then
                inList = True
                itemStart = k + 1
                While itemStart < b AndAlso tk(itemStart).IsWord("DISTINCT", "ALL")
                    itemStart += 1
                End While
                If itemStart < b AndAlso tk(itemStart).IsWord("TOP") Then
                    itemStart += 1
                    If itemStart < b AndAlso tk(itemStart).IsOp("(") Then itemStart = MatchParen(tk, itemStart, b)
                    itemStart += 1
                    If itemStart < b AndAlso tk(itemStart).IsWord("PERCENT") Then itemStart += 1
                    If itemStart + 1 < b AndAlso tk(itemStart).IsWord("WITH") AndAlso tk(itemStart + 1).IsWord("TIES") Then itemStart += 2
                End If
                Continue For
            End If
            If Not inList Then Continue For
            If t.IsWord("FROM", "INTO", "WHERE", "GROUP", "ORDER", "UNION", "EXCEPT", "INTERSECT", "HAVING", "FOR") Then inList = False : Continue For
            If k = itemStart AndAlso k + 2 < b AndAlso tk(k + 1).IsOp("=") AndAlso
               (t.Kind = TokKind.Name OrElse t.Kind = TokKind.Str OrElse (t.Kind = TokKind.Word AndAlso Not Keywords.Contains(t.Text))) Then
                If r Is Nothing Then r = New List(Of Tok)(tk.GetRange(a, b - a))
                ' the item's end: the next top-level comma or list end
                Dim e = k + 2, d = 0
                While e < b
                    If tk(e).IsOp("(") Then d += 1
                    If tk(e).IsOp(")") Then d -= 1
                    If d = 0 AndAlso (tk(e).IsOp(",") OrElse tk(e).IsWord("FROM", "INTO", "WHERE", "GROUP", "ORDER", "UNION", "EXCEPT", "INTERSECT", "HAVING", "FOR")) Then Exit While
                    If d < 0 Then Exit While
                    e += 1
                End While
                ' in r (offset by a): drop "alias =" and add "AS alias" after the expression
                Dim shift = r.Count - (b - a)
                r.Insert(e - a + shift, New Tok(TokKind.Name, t.Text))
                r.Insert(e - a + shift, New Tok(TokKind.Word, "AS"))
                r.RemoveRange(k - a + shift, 2)
            End If
            If t.IsOp(",") Then itemStart = k + 1
        Next
        Return r
    End Function

    ''' <summary>
    ''' T-SQL's nested joins, where a JOIN's ON follows the joins of its right side
    ''' (a JOIN b JOIN c ON b.x = c.x ON a.y = c.y), which SQLite does not take: the right side is put
    ''' in parentheses (a JOIN (b JOIN c ON b.x = c.x) ON a.y = c.y). Each ON belongs to the nearest
    ''' JOIN before it that has none yet. Nothing when [a,b) holds none at its top level.
    ''' </summary>
    Private Shared Function NestedJoins(tk As List(Of Tok), a As Integer, b As Integer) As List(Of Tok)
        Dim open As New List(Of (Start As Integer, Nested As Boolean))
        Dim wraps As New List(Of (Start As Integer, OnAt As Integer))
        Dim depth = 0
        For k = a To b - 1
            If tk(k).IsOp("(") Then depth += 1
            If tk(k).IsOp(")") Then depth -= 1
            If depth <> 0 Then Continue For
            If tk(k).IsWord("JOIN") AndAlso Not (k > a AndAlso tk(k - 1).IsWord("CROSS")) Then
                If open.Count > 0 Then open(open.Count - 1) = (open(open.Count - 1).Start, True)
                open.Add((k + 1, False))
            ElseIf tk(k).IsWord("ON") AndAlso open.Count > 0 Then
                Dim j = open(open.Count - 1)
                open.RemoveAt(open.Count - 1)
                If j.Nested Then wraps.Add((j.Start, k))
            End If
        Next
        If wraps.Count = 0 Then Return Nothing
        Dim r As New List(Of Tok)
        For k = a To b - 1
            For Each w In wraps
                If w.OnAt = k Then r.Add(New Tok(TokKind.Op, ")"))
            Next
            For Each w In wraps
                If w.Start = k Then r.Add(New Tok(TokKind.Op, "("))
            Next
            r.Add(tk(k))
        Next
        Return r
    End Function

    ' ================= table functions and APPLY =================
    ''' <summary>What the select list of an applied subquery gives its alias: named columns and t.* / *.</summary>
    Private Class ApplyColumns
        Public ReadOnly Named As New Dictionary(Of String, List(Of Tok))(StringComparer.OrdinalIgnoreCase)
        Public ReadOnly Stars As New List(Of String)     ' "t" of t.*, Nothing for *
        Public ReadOnly Items As New List(Of List(Of Tok))   ' the select list, for alias.*
    End Class

    Private Shared ReadOnly AggregateWords As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "COUNT", "COUNT_BIG", "SUM", "AVG", "MIN", "MAX", "STDEV", "VAR"}

    Private Function IsTvfCall(tk As List(Of Tok), k As Integer, a As Integer, b As Integer) As Boolean
        Return k > a AndAlso k + 1 < b AndAlso tk(k).IsIdent AndAlso tk(k + 1).IsOp("(") AndAlso
               (tk(k - 1).IsWord("FROM", "JOIN") OrElse tk(k - 1).IsOp(",")) AndAlso Ctx.TableFunction(tk(k).Text) IsNot Nothing
    End Function

    ''' <summary>
    ''' Rewrites, at one query level, what SQLite lacks: table functions in FROM/JOIN and CROSS/OUTER
    ''' APPLY. An inline function in FROM/JOIN becomes its SELECT with the arguments in place of its
    ''' parameters; a multi-statement function, and any function in an APPLY, is run into a temp
    ''' table (Ctx.Materialize), once per distinct argument row of the tables before the APPLY, and
    ''' joined on those arguments. APPLY of a plain SELECT ... FROM ... [WHERE ...] becomes a join on
    ''' its WHERE; other subqueries join as derived tables. Returns Nothing when [a,b) holds none.
    ''' </summary>
    Private Function RewriteApply(tk As List(Of Tok), a As Integer, b As Integer) As List(Of Tok)
        Dim found = False, depth = 0
        For k = a To b - 1
            If tk(k).IsOp("(") Then depth += 1
            If tk(k).IsOp(")") Then depth -= 1
            If depth = 0 AndAlso (tk(k).IsWord("APPLY") OrElse IsTvfCall(tk, k, a, b)) Then found = True : Exit For
        Next
        If Not found Then Return Nothing
        Dim r As New List(Of Tok)
        Dim fromAt = -1
        Dim aliases As New Dictionary(Of String, ApplyColumns)(StringComparer.OrdinalIgnoreCase)
        Dim i = a
        While i < b
            Dim t = tk(i)
            If t.IsOp("(") Then
                Dim c = Math.Min(MatchParen(tk, i, b), b - 1)
                r.AddRange(tk.GetRange(i, c - i + 1))
                i = c + 1
                Continue While
            End If
            If t.IsWord("FROM") Then fromAt = r.Count
            Dim isApply = t.IsWord("CROSS", "OUTER") AndAlso i + 1 < b AndAlso tk(i + 1).IsWord("APPLY")
            If Not isApply AndAlso Not IsTvfCall(tk, i, a, b) Then
                r.Add(t) : i += 1
                Continue While
            End If
            Dim outerJoin = t.IsWord("OUTER")
            Dim s = If(isApply, i + 2, i)
            Dim subq As List(Of Tok) = Nothing
            Dim fnName As String = Nothing
            Dim k As Integer
            If s < b AndAlso tk(s).IsOp("(") Then
                Dim c = Math.Min(MatchParen(tk, s, b), b - 1)
                subq = tk.GetRange(s + 1, c - s - 1)
                k = c + 1
            ElseIf s + 1 < b AndAlso tk(s).IsIdent AndAlso tk(s + 1).IsOp("(") Then
                fnName = tk(s).Text
                Dim rt = Ctx.TableFunction(fnName)
                If rt Is Nothing Then Throw New TsqlError(208, "Invalid object name '" & fnName & "'.")
                Dim c = Math.Min(MatchParen(tk, s + 1, b), b - 1)
                Dim argRanges = SplitArgs(tk, s + 2, c)
                If c = s + 2 Then argRanges.Clear()
                k = c + 1
                If rt.Kind = "IF" AndAlso Not isApply Then
                    subq = InlineBody(rt, tk, argRanges)
                Else
                    Dim argSql = argRanges.Select(Function(x) Emit(tk, x.Item1, x.Item2)).ToList()
                    Dim fromSql As String = Nothing
                    Dim itemsStart = If(fromAt >= 0, fromAt + 1, 0)
                    If isApply AndAlso itemsStart < r.Count Then fromSql = Emit(r, itemsStart, r.Count)
                    Dim tmp = Ctx.Materialize(rt, argSql, fromSql, UsedVars)
                    Dim al = ReadAlias(tk, k, b)
                    If al Is Nothing Then al = fnName
                    If isApply Then
                        Dim onSql = "1"
                        If fromSql IsNot Nothing AndAlso argSql.Count > 0 Then
                            onSql = Q(al) & ".rowid IN (SELECT r FROM " & Q(tmp & "_k") & " WHERE " & String.Join(" AND ", argSql.Select(Function(x, n) "__arg" & (n + 1) & " IS (" & x & ")")) & ")"
                        End If
                        r.Add(New Tok(TokKind.Raw, If(outerJoin, "LEFT JOIN ", "JOIN ") & Q(tmp) & " AS " & Q(al) & " ON " & onSql))
                    Else
                        r.Add(New Tok(TokKind.Raw, Q(tmp) & " AS " & Q(al)))
                    End If
                    i = k
                    Continue While
                End If
            Else
                r.Add(t) : i += 1
                Continue While
            End If
            Dim aliasName = ReadAlias(tk, k, b)
            If aliasName Is Nothing AndAlso fnName IsNot Nothing Then aliasName = fnName
            i = k
            If Not isApply Then
                ' an inline function in FROM/JOIN: a derived table
                r.Add(New Tok(TokKind.Op, "(")) : r.AddRange(subq) : r.Add(New Tok(TokKind.Op, ")"))
                r.Add(New Tok(TokKind.Word, "AS")) : r.Add(New Tok(TokKind.Name, aliasName))
                Continue While
            End If
            Dim cols As ApplyColumns = Nothing
            Dim items As List(Of Tok) = Nothing, cond As List(Of Tok) = Nothing
            If FlattenSelect(subq, items, cond, cols) Then
                r.Add(New Tok(TokKind.Word, If(outerJoin, "LEFT", "INNER"))) : r.Add(New Tok(TokKind.Word, "JOIN"))
                Dim oneItem = SplitArgs(items, 0, items.Count).Count = 1 AndAlso FindTopWord(items, "JOIN", 0) < 0
                If oneItem Then
                    r.AddRange(items)
                Else
                    r.Add(New Tok(TokKind.Op, "(")) : r.AddRange(items) : r.Add(New Tok(TokKind.Op, ")"))
                End If
                r.Add(New Tok(TokKind.Word, "ON"))
                If cond.Count = 0 Then
                    r.Add(New Tok(TokKind.Num, "1"))
                Else
                    r.Add(New Tok(TokKind.Op, "(")) : r.AddRange(cond) : r.Add(New Tok(TokKind.Op, ")"))
                End If
                If aliasName IsNot Nothing Then aliases(aliasName) = cols
            Else
                r.Add(New Tok(TokKind.Raw, If(outerJoin, "LEFT JOIN", "CROSS JOIN")))
                r.Add(New Tok(TokKind.Op, "(")) : r.AddRange(subq) : r.Add(New Tok(TokKind.Op, ")"))
                If aliasName IsNot Nothing Then r.Add(New Tok(TokKind.Word, "AS")) : r.Add(New Tok(TokKind.Name, aliasName))
                If outerJoin Then r.Add(New Tok(TokKind.Raw, "ON 1"))
            End If
        End While
        If aliases.Count = 0 Then Return r
        ' alias.col and alias.* of a flattened subquery name what its select list gives
        Dim res As New List(Of Tok)
        Dim selectList = True
        depth = 0
        For x = 0 To r.Count - 1
            Dim t = r(x)
            If t.IsOp("(") Then depth += 1
            If t.IsOp(")") Then depth -= 1
            If depth = 0 AndAlso t.IsWord("FROM") Then selectList = False
            Dim m = If(t.Kind = TokKind.Raw, Text.RegularExpressions.Regex.Match(t.Text, "^""((?:[^""]|"""")*)""\.(\*|""((?:[^""]|"""")*)"")$"), Nothing)
            Dim cols As ApplyColumns = Nothing
            If m Is Nothing OrElse Not m.Success OrElse Not aliases.TryGetValue(m.Groups(1).Value.Replace("""""", """"), cols) Then
                res.Add(t)
                Continue For
            End If
            If m.Groups(2).Value = "*" Then
                For n = 0 To cols.Items.Count - 1
                    If n > 0 Then res.Add(New Tok(TokKind.Op, ","))
                    res.AddRange(cols.Items(n))
                Next
                Continue For
            End If
            Dim col = m.Groups(3).Value.Replace("""""", """")
            Dim expr As List(Of Tok) = Nothing
            If cols.Named.TryGetValue(col, expr) Then
                If expr.Count = 1 Then
                    res.Add(expr(0))
                Else
                    res.Add(New Tok(TokKind.Op, "(")) : res.AddRange(expr) : res.Add(New Tok(TokKind.Op, ")"))
                End If
                ' a select item keeps the name the subquery gave it
                If selectList AndAlso depth = 0 AndAlso x > 0 AndAlso (r(x - 1).IsOp(",") OrElse r(x - 1).IsWord("SELECT", "DISTINCT")) AndAlso
                   (x + 1 = r.Count OrElse r(x + 1).IsOp(",") OrElse r(x + 1).IsWord("FROM")) Then
                    res.Add(New Tok(TokKind.Word, "AS")) : res.Add(New Tok(TokKind.Name, col))
                End If
            ElseIf cols.Stars.Count = 1 AndAlso cols.Stars(0) IsNot Nothing Then
                res.Add(New Tok(TokKind.Raw, cols.Stars(0) & "." & Q(col)))
            ElseIf cols.Stars.Count = 1 Then
                res.Add(New Tok(TokKind.Name, col))
            Else
                res.Add(t)
            End If
        Next
        Return res
    End Function

    ''' <summary>[AS] alias at k (k moves past it), else Nothing.</summary>
    Private Shared Function ReadAlias(tk As List(Of Tok), ByRef k As Integer, b As Integer) As String
        Dim j = k
        If j < b AndAlso tk(j).IsWord("AS") Then j += 1
        If j < b AndAlso tk(j).IsIdent AndAlso Not (tk(j).Kind = TokKind.Word AndAlso Keywords.Contains(tk(j).Text)) Then
            k = j + 1
            Return tk(j).Text
        End If
        Return Nothing
    End Function

    ''' <summary>An inline function's SELECT with each parameter replaced by its argument (or default).</summary>
    Private Function InlineBody(rt As Routine, tk As List(Of Tok), argRanges As List(Of (Integer, Integer))) As List(Of Tok)
        Dim r As New List(Of Tok)
        For Each t In Normalize(rt.InlineSelect)
            Dim name = t.Text
            Dim idx = If(t.Kind = TokKind.Var, rt.Params.FindIndex(Function(p) p.Name.Equals(name, StringComparison.OrdinalIgnoreCase)), -1)
            If idx < 0 Then r.Add(t) : Continue For
            r.Add(New Tok(TokKind.Op, "("))
            If idx < argRanges.Count AndAlso Not (argRanges(idx).Item2 - argRanges(idx).Item1 = 1 AndAlso tk(argRanges(idx).Item1).IsWord("DEFAULT")) Then
                r.AddRange(tk.GetRange(argRanges(idx).Item1, argRanges(idx).Item2 - argRanges(idx).Item1))
            ElseIf rt.Params(idx).DefaultToks IsNot Nothing Then
                r.AddRange(Normalize(rt.Params(idx).DefaultToks))
            Else
                r.Add(New Tok(TokKind.Word, "NULL"))
            End If
            r.Add(New Tok(TokKind.Op, ")"))
        Next
        Return r
    End Function

    ''' <summary>
    ''' SELECT list FROM items [WHERE cond] with no DISTINCT, TOP, grouping, aggregate, ordering,
    ''' set operator or APPLY of its own: its FROM items, its WHERE and what its select list names.
    ''' </summary>
    Private Shared Function FlattenSelect(subq As List(Of Tok), ByRef items As List(Of Tok), ByRef cond As List(Of Tok), ByRef cols As ApplyColumns) As Boolean
        If subq.Count < 4 OrElse Not subq(0).IsWord("SELECT") OrElse subq(1).IsWord("DISTINCT", "TOP") Then Return False
        Dim fromIdx = FindTopWord(subq, "FROM", 1)
        If fromIdx < 0 Then Return False
        Dim whereIdx = FindTopWord(subq, "WHERE", fromIdx + 1)
        Dim depth = 0
        For k = 1 To subq.Count - 1
            If subq(k).IsOp("(") Then depth += 1
            If subq(k).IsOp(")") Then depth -= 1
            If depth <> 0 Then Continue For
            If subq(k).IsWord("GROUP", "HAVING", "ORDER", "UNION", "EXCEPT", "INTERSECT", "FOR", "INTO", "OVER", "APPLY") Then Return False
            If k < fromIdx AndAlso k + 1 < subq.Count AndAlso subq(k + 1).IsOp("(") AndAlso subq(k).Kind = TokKind.Word AndAlso AggregateWords.Contains(subq(k).Text) Then Return False
        Next
        cols = New ApplyColumns()
        For Each part In SplitArgs(subq, 1, fromIdx)
            Dim it = subq.GetRange(part.Item1, part.Item2 - part.Item1)
            If it.Count = 0 Then Continue For
            Dim last = it(it.Count - 1)
            If it.Count >= 3 AndAlso it(it.Count - 2).IsWord("AS") AndAlso (last.IsIdent OrElse last.Kind = TokKind.Str) Then
                cols.Named(last.Text) = it.GetRange(0, it.Count - 2)
                cols.Items.Add(New List(Of Tok)(it))
            ElseIf it.Count >= 2 AndAlso last.IsIdent AndAlso Not (last.Kind = TokKind.Word AndAlso Keywords.Contains(last.Text)) Then
                cols.Named(last.Text) = it.GetRange(0, it.Count - 1)
                cols.Items.Add(New List(Of Tok)(it))
            ElseIf it.Count = 1 AndAlso last.Kind = TokKind.Raw AndAlso last.Text.EndsWith(".*") Then
                cols.Stars.Add(last.Text.Substring(0, last.Text.Length - 2))
                cols.Items.Add(it)
            ElseIf it.Count = 1 AndAlso last.IsOp("*") Then
                cols.Stars.Add(Nothing)
                cols.Items.Add(it)
            Else
                Dim m = If(it.Count = 1 AndAlso last.Kind = TokKind.Raw, Text.RegularExpressions.Regex.Match(last.Text, "\.""((?:[^""]|"""")*)""$"), Nothing)
                If m IsNot Nothing AndAlso m.Success Then
                    cols.Named(m.Groups(1).Value.Replace("""""", """")) = it
                ElseIf it.Count = 1 AndAlso last.IsIdent Then
                    cols.Named(last.Text) = it
                End If
                cols.Items.Add(it)
            End If
        Next
        Dim itemsEnd = If(whereIdx > 0, whereIdx, subq.Count)
        items = subq.GetRange(fromIdx + 1, itemsEnd - fromIdx - 1)
        cond = If(whereIdx > 0, subq.GetRange(whereIdx + 1, subq.Count - whereIdx - 1), New List(Of Tok))
        Return True
    End Function

    ' ================= functions =================
    Private Function Args(tk As List(Of Tok), a As Integer, b As Integer) As List(Of String)
        Return SplitArgs(tk, a, b).Select(Function(r) Emit(tk, r.Item1, r.Item2)).ToList()
    End Function

    Private Shared Function RawText(tk As List(Of Tok), a As Integer, b As Integer) As String
        Dim sb As New StringBuilder()
        For k = a To b - 1
            Dim t = tk(k)
            If t.Kind = TokKind.Op AndAlso (t.Text = "(" OrElse t.Text = ")" OrElse t.Text = ",") Then
                sb.Append(t.Text)
            Else
                If sb.Length > 0 AndAlso sb(sb.Length - 1) <> "("c AndAlso sb(sb.Length - 1) <> ","c Then sb.Append(" "c)
                sb.Append(t.Text)
            End If
        Next
        Return sb.ToString()
    End Function

    Private Shared Function Lit(s As String) As String
        Return "'" & s.Replace("'", "''") & "'"
    End Function

    Private Function EmitFunction(name As String, tk As List(Of Tok), a As Integer, b As Integer) As String
        Dim u = name.ToUpperInvariant()
        Select Case u
            Case "ISNULL" : Return "ifnull(" & String.Join(", ", Args(tk, a, b)) & ")"
            ' All four names map to one call, so GETUTCDATE and SYSUTCDATETIME give what GETDATE
            ' gives, whereas in SQL Server those two return UTC time.
            Case "GETDATE", "SYSDATETIME", "GETUTCDATE", "SYSUTCDATETIME" : Return "tsql_getdate()"
            Case "LEN" : Return "tsql_len(" & String.Join(", ", Args(tk, a, b)) & ")"
            Case "DATALENGTH" : Return "tsql_datalength(" & String.Join(", ", Args(tk, a, b)) & ")"
            Case "CHARINDEX" : Return "tsql_charindex(" & String.Join(", ", Args(tk, a, b)) & ")"
            Case "PATINDEX" : Return "tsql_patindex(" & String.Join(", ", Args(tk, a, b)) & ")"
            Case "SUBSTRING" : Return "substr(" & String.Join(", ", Args(tk, a, b)) & ")"
            Case "LEFT", "RIGHT", "STUFF", "REPLICATE", "SPACE", "STR", "REVERSE", "CEILING", "FLOOR", "ROUND", "POWER", "SQRT",
                 "ISNUMERIC", "ISDATE", "OBJECT_ID", "OBJECT_NAME", "COL_LENGTH", "SERVERPROPERTY", "IDENT_CURRENT", "NEWID",
                 "EOMONTH", "SQUARE", "LOG", "EXP", "PI", "CHAR", "NCHAR", "ASCII", "UNICODE", "REPLACE", "OBJECTPROPERTY"
                Return "tsql_" & u.ToLowerInvariant() & "(" & String.Join(", ", Args(tk, a, b)) & ")"
            Case "CONVERT", "TRY_CONVERT"
                Dim parts = SplitArgs(tk, a, b)
                Dim typ = RawText(tk, parts(0).Item1, parts(0).Item2)
                Dim r = If(u = "CONVERT", "tsql_convert(", "tsql_tryconvert(") & Lit(typ) & ", " & Emit(tk, parts(1).Item1, parts(1).Item2)
                If parts.Count > 2 Then r &= ", " & Emit(tk, parts(2).Item1, parts(2).Item2)
                Return r & ")"
            Case "CAST", "TRY_CAST"
                Dim asIdx = -1, depth = 0
                For k = a To b - 1
                    If tk(k).IsOp("(") Then depth += 1
                    If tk(k).IsOp(")") Then depth -= 1
                    If depth = 0 AndAlso tk(k).IsWord("AS") Then asIdx = k
                Next
                If asIdx < 0 Then Return "(" & Emit(tk, a, b) & ")"
                Return If(u = "CAST", "tsql_convert(", "tsql_tryconvert(") & Lit(RawText(tk, asIdx + 1, b)) & ", " & Emit(tk, a, asIdx) & ")"
            Case "DATEADD", "DATEDIFF", "DATEPART", "DATENAME", "DATEDIFF_BIG"
                Dim parts = SplitArgs(tk, a, b)
                Dim part = RawText(tk, parts(0).Item1, parts(0).Item2).Trim("'"c)
                If tk(parts(0).Item1).Kind = TokKind.Str Then part = tk(parts(0).Item1).Text
                Dim rest = parts.Skip(1).Select(Function(r) Emit(tk, r.Item1, r.Item2))
                Return "tsql_" & u.Replace("_BIG", "").ToLowerInvariant() & "(" & Lit(part) & ", " & String.Join(", ", rest) & ")"
            Case "YEAR", "MONTH", "DAY"
                Return "tsql_datepart(" & Lit(u.ToLowerInvariant()) & ", " & Emit(tk, a, b) & ")"
            ' On a connection that has made no insert yet, SQLite's last_insert_rowid gives 0,
            ' whereas SCOPE_IDENTITY gives NULL.
            Case "SCOPE_IDENTITY" : Return "last_insert_rowid()"
            Case "SYS_FN_HELPCOLLATIONS" : Return Q(name)   ' a catalog view (ServerState)
            Case "COUNT_BIG" : Return "count(" & Emit(tk, a, b) & ")"
            ' The argument is ignored, so DB_NAME(id) gives the current database's name here,
            ' whereas SQL Server names the database that has that id.
            Case "DB_NAME" : Return Lit(Ctx.DbName())
            ' This gives a fixed 5 for any database and any argument, whereas SQL Server gives the
            ' id of the current or the named database.
            Case "DB_ID" : Return "5"
            ' These always give 'dbo', whatever the login, whereas SQL Server gives the login or
            ' database user name of the session.
            Case "SUSER_SNAME", "SUSER_NAME", "USER_NAME", "CURRENT_USER", "SYSTEM_USER" : Return "'dbo'"
            ' This gives the name of the machine this code runs on, whereas SQL Server's HOST_NAME
            ' gives the workstation name the client sent at login.
            Case "HOST_NAME" : Return Lit(Environment.MachineName)
            ' This always gives an empty string, whereas SQL Server gives the application name the
            ' client sent at login.
            Case "APP_NAME" : Return "''"
            ' This gives 'dbo' for any schema id, whereas SQL Server gives the name of the schema
            ' with that id, or of the caller's default schema when there is no argument.
            Case "SCHEMA_NAME" : Return "'dbo'"
            Case "ERROR_MESSAGE", "ERROR_NUMBER", "ERROR_SEVERITY", "ERROR_STATE", "ERROR_LINE", "ERROR_PROCEDURE"
                Return Ctx.SysVarSql("@@" & u)
        End Select
        If Ctx.IsUdf(name) Then
            Dim ar = Args(tk, a, b)
            Return "tsql_udf(" & Lit(name) & If(ar.Count > 0, ", " & String.Join(", ", ar), "") & ")"
        End If
        Return name & "(" & Emit(tk, a, b) & ")"
    End Function

    ' ================= statements =================
    ''' <summary>
    ''' INSERT INTO t (c1, c2) VALUES (DEFAULT, v2): SQLite takes no DEFAULT in VALUES, so the
    ''' column and its DEFAULT are left out (the column then takes its default).
    ''' </summary>
    Private Function WithoutDefaultValues(tk As List(Of Tok)) As List(Of Tok)
        If tk.Count < 4 OrElse Not tk(3).IsOp("(") Then Return tk
        Dim colsEnd = MatchParen(tk, 3, tk.Count)
        If colsEnd + 2 >= tk.Count OrElse Not tk(colsEnd + 1).IsWord("VALUES") OrElse Not tk(colsEnd + 2).IsOp("(") Then Return tk
        Dim valsEnd = MatchParen(tk, colsEnd + 2, tk.Count)
        If valsEnd <> tk.Count - 1 Then Return tk
        Dim cols = SplitArgs(tk, 4, colsEnd)
        Dim vals = SplitArgs(tk, colsEnd + 3, valsEnd)
        Dim isDefault = Function(v As (Integer, Integer)) v.Item2 - v.Item1 = 1 AndAlso tk(v.Item1).IsWord("DEFAULT")
        If cols.Count <> vals.Count OrElse Not vals.Any(isDefault) Then Return tk
        Dim kept = Enumerable.Range(0, cols.Count).Where(Function(i) Not isDefault(vals(i))).ToList()
        Dim r As New List(Of Tok)(tk.Take(4))
        For n = 0 To kept.Count - 1
            If n > 0 Then r.Add(New Tok(TokKind.Op, ","))
            r.AddRange(tk.GetRange(cols(kept(n)).Item1, cols(kept(n)).Item2 - cols(kept(n)).Item1))
        Next
        r.Add(New Tok(TokKind.Op, ")")) : r.Add(tk(colsEnd + 1)) : r.Add(New Tok(TokKind.Op, "("))
        For n = 0 To kept.Count - 1
            If n > 0 Then r.Add(New Tok(TokKind.Op, ","))
            r.AddRange(tk.GetRange(vals(kept(n)).Item1, vals(kept(n)).Item2 - vals(kept(n)).Item1))
        Next
        r.Add(New Tok(TokKind.Op, ")"))
        Return r
    End Function

    ''' <summary>Translates one statement (already normalized) into one or more SQLite statements.</summary>
    Public Function Statement(tk As List(Of Tok)) As List(Of String)
        Dim r As New List(Of String)
        If tk.Count = 0 Then Return r
        Dim u0 = tk(0).Upper
        Dim u1 = If(tk.Count > 1, tk(1).Upper, "")
        Select Case u0
            Case "SELECT"
                ' SELECT ... INTO t FROM ...
                Dim depth = 0
                For k = 1 To tk.Count - 2
                    If tk(k).IsOp("(") Then depth += 1
                    If tk(k).IsOp(")") Then depth -= 1
                    If depth = 0 AndAlso tk(k).IsWord("UNION") Then Exit For
                    If depth = 0 AndAlso tk(k).IsWord("INTO") Then
                        Dim target = tk(k + 1)
                        Dim rest As New List(Of Tok)(tk)
                        rest.RemoveRange(k, 2)
                        Dim tname = If(target.Kind = TokKind.Var, target.Text.ToLowerInvariant(), target.Text)
                        Dim isTemp = tname.StartsWith("#")
                        ' CREATE TABLE ... AS makes a table with no key and no IDENTITY column,
                        ' whereas SQL Server's SELECT INTO gives the new table the IDENTITY
                        ' property of a column selected from a single table.
                        r.Add("CREATE " & If(isTemp, "TEMP ", "") & "TABLE " & Q(tname) & " AS " & EmitAll(rest))
                        Return r
                    End If
                Next
            Case "INSERT"
                If Not tk(1).IsWord("INTO") Then
                    Dim t2 As New List(Of Tok)(tk)
                    t2.Insert(1, New Tok(TokKind.Word, "INTO"))
                    tk = t2
                End If
                ' INSERT INTO t (...) EXEC proc is not supported
                tk = WithoutDefaultValues(tk)
            Case "DELETE"
                If Not tk(1).IsWord("FROM") Then
                    Dim t2 As New List(Of Tok)(tk)
                    t2.Insert(1, New Tok(TokKind.Word, "FROM"))
                    tk = t2
                End If
                ' DELETE FROM t FROM t JOIN ... -> DELETE FROM t WHERE rowid IN (SELECT t.rowid FROM ...)
                Dim fromIdx = FindTopWord(tk, "FROM", 3)
                If fromIdx > 0 Then
                    Dim target = tk(2).Text
                    Dim whereRest = EmitRange(tk, fromIdx + 1, tk.Count)
                    r.Add("DELETE FROM " & Q(ResolveAliasTable(tk, fromIdx + 1, target)) & " WHERE rowid IN (SELECT " & Q(target) & ".rowid FROM " & whereRest & ")")
                    Return r
                End If
            Case "UPDATE"
                Dim s = UpdateFrom(tk)
                If s IsNot Nothing Then r.Add(s) : Return r
            Case "TRUNCATE"
                ' The DELETE leaves sqlite_sequence as it was, so IDENTITY numbering carries on
                ' from where it was, whereas SQL Server's TRUNCATE TABLE resets the identity to
                ' its seed. Only the last token is taken as the table name.
                r.Add("DELETE FROM " & Q(tk(tk.Count - 1).Text))
                Return r
            Case "CREATE"
                If u1 = "TABLE" Then r.Add(CreateTable(tk)) : Return r
                If u1 = "INDEX" OrElse u1 = "UNIQUE" OrElse u1 = "CLUSTERED" OrElse u1 = "NONCLUSTERED" Then r.Add(CreateIndex(tk)) : Return r
                If u1 = "VIEW" Then
                    Dim asIdx = FindTopWord(tk, "AS", 2)
                    r.Add("CREATE VIEW " & Q(tk(2).Text) & " AS " & Emit(tk, asIdx + 1, tk.Count))
                    Return r
                End If
            Case "ALTER"
                If u1 = "TABLE" Then Return AlterTable(tk)
            Case "DROP"
                If u1 = "TABLE" OrElse u1 = "VIEW" OrElse u1 = "INDEX" Then
                    Dim ifExists = tk.Count > 3 AndAlso tk(2).IsWord("IF") AndAlso tk(3).IsWord("EXISTS")
                    Dim startIdx = If(ifExists, 4, 2)
                    For Each part In SplitArgs(tk, startIdx, tk.Count)
                        Dim nm = tk(part.Item2 - 1).Text
                        If u1 = "INDEX" AndAlso part.Item2 - part.Item1 >= 3 AndAlso tk(part.Item1 + 1).IsWord("ON") Then nm = tk(part.Item1).Text
                        If tk(part.Item2 - 1).Kind = TokKind.Var Then nm = tk(part.Item2 - 1).Text.ToLowerInvariant()
                        r.Add("DROP " & u1 & If(ifExists, " IF EXISTS ", " ") & Q(nm))
                    Next
                    Return r
                End If
        End Select
        r.Add(EmitAll(tk))
        Return r
    End Function

    Private Function EmitRange(tk As List(Of Tok), a As Integer, b As Integer) As String
        Return Emit(tk, a, b)
    End Function

    Private Shared Function FindTopWord(tk As List(Of Tok), word As String, start As Integer) As Integer
        Dim depth = 0
        For k = start To tk.Count - 1
            If tk(k).IsOp("(") Then depth += 1
            If tk(k).IsOp(")") Then depth -= 1
            If depth = 0 AndAlso tk(k).IsWord(word) Then Return k
        Next
        Return -1
    End Function

    ''' <summary>In FROM t1 a JOIN t2 b ..., the table whose alias (or name) is given.</summary>
    Private Shared Function ResolveAliasTable(tk As List(Of Tok), fromStart As Integer, aliasOrName As String) As String
        For k = fromStart To tk.Count - 1
            If tk(k).IsIdent Then
                Dim nx = k + 1
                If nx < tk.Count AndAlso tk(nx).IsWord("AS") Then nx += 1
                If nx < tk.Count AndAlso tk(nx).IsIdent AndAlso Not Keywords.Contains(tk(nx).Text) AndAlso tk(nx).Text.Equals(aliasOrName, StringComparison.OrdinalIgnoreCase) Then Return tk(k).Text
            End If
        Next
        Return aliasOrName
    End Function

    ''' <summary>UPDATE x SET ... FROM ... [WHERE ...] in SQLite's UPDATE ... FROM form.</summary>
    Private Function UpdateFrom(tk As List(Of Tok)) As String
        Dim setIdx = FindTopWord(tk, "SET", 1)
        If setIdx < 0 Then Return Nothing
        Dim fromIdx = FindTopWord(tk, "FROM", setIdx + 1)
        Dim target = tk(1).Text
        Dim targetTable = target
        Dim whereIdx = If(fromIdx > 0, FindTopWord(tk, "WHERE", fromIdx + 1), FindTopWord(tk, "WHERE", setIdx + 1))
        Dim setEnd = If(fromIdx > 0, fromIdx, If(whereIdx > 0, whereIdx, tk.Count))
        ' SET a.x = ... -> SET x = ...
        Dim setToks As New List(Of Tok)
        Dim sets = SplitArgs(tk, setIdx + 1, setEnd)
        Dim setSql As New List(Of String)
        For Each s In sets
            Dim lhs = tk(s.Item1)
            Dim col = lhs.Text
            If lhs.Kind = TokKind.Raw AndAlso col.Contains(""".""") Then col = col.Substring(col.IndexOf(""".""") + 3).TrimEnd(""""c).Replace("""""", """") Else If lhs.Kind = TokKind.Raw Then col = col.Trim(""""c)
            If lhs.Kind = TokKind.Var Then
                Return Nothing   ' UPDATE ... SET @v = ... is not supported
            End If
            setSql.Add(Q(col) & " = " & Emit(tk, s.Item1 + 2, s.Item2))
        Next
        Dim sb As New StringBuilder()
        If fromIdx < 0 Then
            sb.Append("UPDATE ").Append(Q(target)).Append(" SET ").Append(String.Join(", ", setSql))
            If whereIdx > 0 Then sb.Append(" ").Append(Emit(tk, whereIdx, tk.Count))
            Return sb.ToString()
        End If
        ' FROM list: drop the target's own entry, turning its join condition into WHERE.
        Dim fromEnd = If(whereIdx > 0, whereIdx, tk.Count)
        Dim fromToks = tk.GetRange(fromIdx + 1, fromEnd - fromIdx - 1)
        Dim extraCond As String = Nothing
        Dim aliasName As String = Nothing
        ' first entry
        If fromToks.Count > 0 AndAlso fromToks(0).IsIdent Then
            Dim firstName = fromToks(0).Text
            Dim k = 1
            Dim al As String = Nothing
            If k < fromToks.Count AndAlso fromToks(k).IsWord("AS") Then k += 1
            If k < fromToks.Count AndAlso fromToks(k).IsIdent AndAlso Not Keywords.Contains(fromToks(k).Text) Then al = fromToks(k).Text : k += 1
            Dim isTarget = firstName.Equals(target, StringComparison.OrdinalIgnoreCase) OrElse (al IsNot Nothing AndAlso al.Equals(target, StringComparison.OrdinalIgnoreCase))
            If isTarget Then
                targetTable = firstName
                aliasName = If(al, Nothing)
                ' remaining: [INNER] JOIN x ON cond ... or , x
                Dim rest = fromToks.GetRange(k, fromToks.Count - k)
                If rest.Count = 0 Then
                    fromToks = Nothing
                ElseIf rest(0).IsOp(",") Then
                    fromToks = rest.GetRange(1, rest.Count - 1)
                Else
                    Dim j = 0
                    While j < rest.Count AndAlso rest(j).IsWord("INNER", "LEFT", "OUTER", "JOIN")
                        j += 1
                    End While
                    Dim onIdx = FindTopWord(rest, "ON", j)
                    If onIdx < 0 Then Return Nothing
                    ' next JOIN after ON
                    Dim nextJoin = -1, depth = 0
                    For m = onIdx + 1 To rest.Count - 1
                        If rest(m).IsOp("(") Then depth += 1
                        If rest(m).IsOp(")") Then depth -= 1
                        If depth = 0 AndAlso rest(m).IsWord("JOIN", "INNER", "LEFT", "RIGHT", "CROSS") Then nextJoin = m : Exit For
                    Next
                    Dim condEnd = If(nextJoin < 0, rest.Count, nextJoin)
                    extraCond = Emit(rest, onIdx + 1, condEnd)
                    Dim newFrom = rest.GetRange(j, onIdx - j)
                    If nextJoin >= 0 Then newFrom.AddRange(rest.GetRange(nextJoin, rest.Count - nextJoin))
                    fromToks = newFrom
                End If
            End If
        End If
        sb.Append("UPDATE ").Append(Q(targetTable))
        If aliasName IsNot Nothing Then sb.Append(" AS ").Append(Q(aliasName))
        sb.Append(" SET ").Append(String.Join(", ", setSql))
        If fromToks IsNot Nothing AndAlso fromToks.Count > 0 Then sb.Append(" FROM ").Append(Emit(fromToks, 0, fromToks.Count))
        Dim whereSql = If(whereIdx > 0, Emit(tk, whereIdx + 1, tk.Count), Nothing)
        If extraCond IsNot Nothing OrElse whereSql IsNot Nothing Then
            sb.Append(" WHERE ")
            If extraCond IsNot Nothing Then sb.Append("(").Append(extraCond).Append(")")
            If extraCond IsNot Nothing AndAlso whereSql IsNot Nothing Then sb.Append(" AND ")
            If whereSql IsNot Nothing Then sb.Append("(").Append(whereSql).Append(")")
        End If
        Return sb.ToString()
    End Function

    ' ---- CREATE TABLE ----
    Private Shared ReadOnly TextTypes As String() = {"char", "varchar", "nchar", "nvarchar", "text", "ntext", "sysname", "xml"}
    Private Shared ReadOnly DateTypes As String() = {"datetime", "smalldatetime", "date", "datetime2"}

    Public Function CreateTable(tk As List(Of Tok)) As String
        Dim name = tk(2).Text
        If tk(2).Kind = TokKind.Var Then name = tk(2).Text.ToLowerInvariant()
        Dim open = 3
        While open < tk.Count AndAlso Not tk(open).IsOp("(") : open += 1 : End While
        Dim close = MatchParen(tk, open, tk.Count)
        Return CreateTableFromDefs(name, tk, open + 1, close)
    End Function

    Public Function CreateTableFromDefs(name As String, tk As List(Of Tok), a As Integer, b As Integer) As String
        Dim isTemp = name.StartsWith("#") OrElse name.StartsWith("@")
        Dim defs = SplitArgs(tk, a, b)
        Dim cols As New List(Of String)
        Dim tableCons As New List(Of String)
        Dim identityCol As String = Nothing
        Dim identitySeed As Long = 1
        Dim pkCols As List(Of String) = Nothing
        Dim colDefs As New List(Of (String, ColumnDef))
        For Each d In defs
            Dim s = d.Item1, e = d.Item2
            If s >= e Then Continue For
            If tk(s).IsWord("CONSTRAINT") Then s += 2
            If s >= e Then Continue For
            If tk(s).IsWord("PRIMARY") Then
                pkCols = ParenNames(tk, s, e)
                Continue For
            End If
            If tk(s).IsWord("UNIQUE") Then
                Dim names = ParenNames(tk, s, e)
                If names.Count > 0 Then tableCons.Add("UNIQUE (" & String.Join(", ", names.Select(AddressOf Q)) & ")")
                Continue For
            End If
            ' Table-level FOREIGN KEY and CHECK constraints are dropped, so nothing enforces them,
            ' whereas SQL Server checks them on every insert and update.
            If tk(s).IsWord("FOREIGN", "CHECK", "INDEX", "PERIOD") Then Continue For
            Dim cd = ColumnDefinition(tk, s, e, False)
            If cd.IsIdentity Then identityCol = cd.Name : identitySeed = cd.Seed
            If cd.IsPk AndAlso pkCols Is Nothing Then pkCols = New List(Of String) From {cd.Name}
            colDefs.Add((cd.Name, cd))
        Next
        For Each cdp In colDefs
            Dim cd = cdp.Item2
            ' a computed column that repeats another column has that column's type (as SQL Server types it), also in empty results
            Dim repeated = colDefs.FirstOrDefault(Function(c) cd.ComputedOf IsNot Nothing AndAlso c.Item1.Equals(cd.ComputedOf, StringComparison.OrdinalIgnoreCase)).Item2
            If repeated IsNot Nothing AndAlso Not String.IsNullOrEmpty(repeated.TypeName) Then cd.Sql = cd.Sql.Insert(Q(cd.Name).Length, " " & repeated.TypeName)
            If identityCol IsNot Nothing AndAlso cd.Name = identityCol Then
                cols.Add(Q(cd.Name) & " INTEGER PRIMARY KEY AUTOINCREMENT")
            Else
                Dim singlePk = pkCols IsNot Nothing AndAlso pkCols.Count = 1 AndAlso pkCols(0).Equals(cd.Name, StringComparison.OrdinalIgnoreCase) AndAlso identityCol Is Nothing
                cols.Add(cd.Sql & If(singlePk, " PRIMARY KEY", If(cd.IsPk AndAlso identityCol IsNot Nothing, " UNIQUE", "")))
            End If
        Next
        If pkCols IsNot Nothing AndAlso (pkCols.Count > 1) Then
            If identityCol Is Nothing Then
                tableCons.Add("PRIMARY KEY (" & String.Join(", ", pkCols.Select(AddressOf Q)) & ")")
            Else
                tableCons.Add("UNIQUE (" & String.Join(", ", pkCols.Select(AddressOf Q)) & ")")
            End If
        ElseIf pkCols IsNot Nothing AndAlso pkCols.Count = 1 AndAlso identityCol IsNot Nothing AndAlso Not pkCols(0).Equals(identityCol, StringComparison.OrdinalIgnoreCase) Then
            tableCons.Add("UNIQUE (" & Q(pkCols(0)) & ")")
        End If
        cols.AddRange(tableCons)
        ' IDENTITY(seed, 1): the first row takes the seed (AUTOINCREMENT goes on from sqlite_sequence)
        Dim seed = If(identitySeed <> 1 AndAlso Not isTemp, "; INSERT INTO sqlite_sequence (name, seq) VALUES ('" & name.Replace("'", "''") & "', " & (identitySeed - 1) & ")", "")
        Return "CREATE " & If(isTemp, "TEMP ", "") & "TABLE " & Q(name) & " (" & String.Join(", ", cols) & ")" & seed
    End Function

    Private Shared Function ParenNames(tk As List(Of Tok), s As Integer, e As Integer) As List(Of String)
        Dim r As New List(Of String)
        Dim k = s
        While k < e AndAlso Not tk(k).IsOp("(") : k += 1 : End While
        If k >= e Then Return r
        Dim c = MatchParen(tk, k, e)
        For Each part In SplitArgs(tk, k + 1, c)
            If part.Item1 < part.Item2 Then r.Add(tk(part.Item1).Text)
        Next
        Return r
    End Function

    Public Class ColumnDef
        Public Name As String
        Public Sql As String
        Public IsIdentity As Boolean
        Public Seed As Long = 1
        Public IsPk As Boolean
        Public HasDefault As Boolean
        Public NotNull As Boolean
        ''' <summary>The declared type (plain columns), and the column a computed column only repeats.</summary>
        Public TypeName As String
        Public ComputedOf As String
    End Class

    ''' <summary>One column definition: name type [IDENTITY] [NULL|NOT NULL] [DEFAULT x] [PRIMARY KEY] ...</summary>
    Public Function ColumnDefinition(tk As List(Of Tok), s As Integer, e As Integer, forAlter As Boolean) As ColumnDef
        Dim cd As New ColumnDef()
        cd.Name = tk(s).Text
        Dim k = s + 1
        Dim sb As New StringBuilder(Q(cd.Name))
        ' computed column; one that is a CAST takes the CAST's type, as SQL Server types it by its expression
        If k < e AndAlso tk(k).IsWord("AS") Then
            Dim cast = RegularExpressions.Regex.Match(RawText(tk, k + 1, e), "^\(CAST\((.*) AS ([a-z]+(\([0-9, ]+\))?)\)\)$", RegularExpressions.RegexOptions.IgnoreCase)
            If cast.Success Then sb.Append(" ").Append(cast.Groups(2).Value.ToLowerInvariant())
            If Not cast.Success AndAlso e - k = 4 AndAlso tk(k + 1).IsOp("(") AndAlso tk(k + 3).IsOp(")") Then cd.ComputedOf = tk(k + 2).Text
            sb.Append(" AS (").Append(Emit(tk, k + 1, e)).Append(")")
            cd.Sql = sb.ToString()
            Return cd
        End If
        ' type
        Dim typeName = ""
        If k < e AndAlso (tk(k).Kind = TokKind.Word OrElse tk(k).Kind = TokKind.Name) AndAlso Not tk(k).IsWord("NOT", "NULL", "DEFAULT", "IDENTITY", "PRIMARY", "CONSTRAINT") Then
            typeName = tk(k).Text.ToLowerInvariant()
            k += 1
            If typeName = "double" AndAlso k < e AndAlso tk(k).IsWord("PRECISION") Then k += 1
            If k < e AndAlso tk(k).IsOp("(") Then
                Dim c = MatchParen(tk, k, e)
                Dim argText = RawText(tk, k + 1, c).ToLowerInvariant()
                If argText = "max" Then
                    typeName = If(typeName.Contains("binary"), "image", If(typeName.StartsWith("n"), "ntext", "text"))
                Else
                    typeName &= "(" & argText & ")"
                End If
                k = c + 1
            End If
            sb.Append(" ").Append(typeName)
        End If
        cd.TypeName = typeName
        Dim baseType = typeName.Split("("c)(0)
        Dim isText = TextTypes.Contains(baseType)
        While k < e
            Dim t = tk(k)
            If t.IsWord("IDENTITY") Then
                cd.IsIdentity = True
                k += 1
                ' Only the seed is read and the increment is ignored, so AUTOINCREMENT always
                ' steps by 1, whereas SQL Server steps by the declared increment.
                If k + 1 < e AndAlso tk(k).IsOp("(") AndAlso tk(k + 1).Kind = TokKind.Num Then cd.Seed = CLng(tk(k + 1).Text)
                If k < e AndAlso tk(k).IsOp("(") Then k = MatchParen(tk, k, e) + 1
                Continue While
            End If
            If t.IsWord("NOT") AndAlso k + 1 < e AndAlso tk(k + 1).IsWord("NULL") Then
                cd.NotNull = True : k += 2 : Continue While
            End If
            If t.IsWord("NOT") AndAlso k + 2 < e AndAlso tk(k + 1).IsWord("FOR") Then k += 3 : Continue While
            If t.IsWord("NULL") Then k += 1 : Continue While
            If t.IsWord("CONSTRAINT") Then k += 2 : Continue While
            If t.IsWord("DEFAULT") Then
                k += 1
                Dim dEnd = k + 1
                If k < e AndAlso tk(k).IsOp("(") Then
                    dEnd = MatchParen(tk, k, e) + 1
                ElseIf k < e AndAlso (tk(k).IsOp("-") OrElse tk(k).IsOp("+")) Then
                    dEnd = k + 2
                ElseIf k + 1 < e AndAlso tk(k + 1).IsOp("(") Then
                    dEnd = MatchParen(tk, k + 1, e) + 1
                End If
                sb.Append(" DEFAULT ").Append(DefaultExpr(tk, k, Math.Min(dEnd, e)))
                cd.HasDefault = True
                k = dEnd
                Continue While
            End If
            If t.IsWord("PRIMARY") Then
                cd.IsPk = True : k += 2
                While k < e AndAlso tk(k).IsWord("CLUSTERED", "NONCLUSTERED") : k += 1 : End While
                Continue While
            End If
            If t.IsWord("UNIQUE") Then
                ' SQLite's ADD COLUMN accepts no UNIQUE column, so under ALTER TABLE ADD the
                ' UNIQUE is dropped and nothing enforces it, whereas SQL Server enforces it.
                If Not forAlter Then sb.Append(" UNIQUE")
                k += 1
                While k < e AndAlso tk(k).IsWord("CLUSTERED", "NONCLUSTERED") : k += 1 : End While
                Continue While
            End If
            ' REFERENCES and its ON DELETE and ON UPDATE actions are skipped, so neither the
            ' foreign key nor its actions take effect as they would in SQL Server.
            If t.IsWord("REFERENCES") Then
                k += 2
                If k < e AndAlso tk(k).IsOp("(") Then k = MatchParen(tk, k, e) + 1
                While k + 2 < e AndAlso tk(k).IsWord("ON") AndAlso tk(k + 1).IsWord("DELETE", "UPDATE")
                    k += 3
                    If k < e AndAlso tk(k - 1).IsWord("NO", "SET") Then k += 1
                End While
                Continue While
            End If
            ' A column CHECK is skipped and never enforced, whereas SQL Server checks it on every
            ' insert and update.
            If t.IsWord("CHECK") Then
                k += 1
                If k < e AndAlso tk(k).IsOp("(") Then k = MatchParen(tk, k, e) + 1
                Continue While
            End If
            k += 1   ' ROWGUIDCOL, SPARSE, CLUSTERED, FILESTREAM, ...
        End While
        ' A NOT NULL column added by ALTER TABLE without a default stays nullable, because
        ' SQLite's ADD COLUMN refuses NOT NULL without a default. SQL Server keeps the NOT NULL,
        ' and it refuses the change when the table already has rows.
        If cd.NotNull AndAlso Not (forAlter AndAlso Not cd.HasDefault) Then sb.Append(" NOT NULL")
        ' SQLite's NOCASE folds only ASCII letters, so 'É' and 'é' compare as different here,
        ' whereas SQL Server's case-insensitive collations treat them as equal.
        If isText Then sb.Append(" COLLATE NOCASE")
        If DateTypes.Contains(baseType) Then sb.Append(" COLLATE TSQLDATE")
        cd.Sql = sb.ToString()
        Return cd
    End Function

    ''' <summary>DEFAULT expression in SQLite's constant form.</summary>
    Private Function DefaultExpr(tk As List(Of Tok), a As Integer, b As Integer) As String
        Dim txt = RawText(tk, a, b).ToUpperInvariant()
        If txt.Contains("GETDATE") OrElse txt.Contains("CURRENT_TIMESTAMP") OrElse txt.Contains("SYSDATETIME") Then
            Return "(strftime('%Y-%m-%d %H:%M:%f','now','localtime'))"
        End If
        ' This gives 32 hex digits with no dashes, whereas SQL Server's NEWID gives a
        ' uniqueidentifier shown as 8-4-4-4-12 digits with dashes.
        If txt.Contains("NEWID") Then Return "(upper(hex(randomblob(16))))"
        ' strip nested parentheses around a literal
        Dim s = a, e = b
        While e - s >= 3 AndAlso tk(s).IsOp("(") AndAlso MatchParen(tk, s, e) = e - 1
            s += 1 : e -= 1
        End While
        Return "(" & Emit(tk, s, e) & ")"
    End Function

    ' ---- CREATE INDEX ----
    Private Function CreateIndex(tk As List(Of Tok)) As String
        Dim k = 1
        Dim uniq = False
        While k < tk.Count AndAlso Not tk(k).IsWord("INDEX")
            If tk(k).IsWord("UNIQUE") Then uniq = True
            k += 1
        End While
        Dim idxName = tk(k + 1).Text
        Dim tbl = tk(k + 3).Text
        Dim open = k + 4
        Dim close = MatchParen(tk, open, tk.Count)
        Dim cols As New List(Of String)
        For Each part In SplitArgs(tk, open + 1, close)
            Dim c = Q(tk(part.Item1).Text)
            If part.Item2 - part.Item1 > 1 AndAlso tk(part.Item1 + 1).IsWord("DESC") Then c &= " DESC"
            cols.Add(c)
        Next
        ' IF NOT EXISTS makes a repeated CREATE INDEX do nothing, whereas SQL Server raises an
        ' error. An INCLUDE list or a WHERE filter after the column list is ignored here.
        Return "CREATE " & If(uniq, "UNIQUE ", "") & "INDEX IF NOT EXISTS " & Q(idxName) & " ON " & Q(tbl) & " (" & String.Join(", ", cols) & ")"
    End Function

    ' ---- ALTER TABLE ----
    Private Function AlterTable(tk As List(Of Tok)) As List(Of String)
        Dim r As New List(Of String)
        Dim tbl = tk(2).Text
        If tk.Count < 4 Then Return r
        Dim k = 3
        If tk(k).IsWord("WITH") Then k += 2
        If tk(k).IsWord("ADD") Then
            k += 1
            If k < tk.Count AndAlso tk(k).IsWord("COLUMN") Then k += 1
            For Each part In SplitArgs(tk, k, tk.Count)
                ' Constraints added through ALTER TABLE ADD, a DEFAULT constraint among them, are
                ' skipped, whereas SQL Server adds them and enforces them.
                If tk(part.Item1).IsWord("CONSTRAINT", "PRIMARY", "UNIQUE", "FOREIGN", "CHECK", "DEFAULT") Then Continue For
                Dim cd = ColumnDefinition(tk, part.Item1, part.Item2, True)
                r.Add("ALTER TABLE " & Q(tbl) & " ADD COLUMN " & cd.Sql)
            Next
            Return r
        End If
        If tk(k).IsWord("DROP") AndAlso k + 1 < tk.Count AndAlso tk(k + 1).IsWord("COLUMN") Then
            For Each part In SplitArgs(tk, k + 2, tk.Count)
                r.Add("ALTER TABLE " & Q(tbl) & " DROP COLUMN " & Q(tk(part.Item1).Text))
            Next
            Return r
        End If
        ' ALTER COLUMN, ADD/DROP CONSTRAINT, NOCHECK, ...: nothing to do on SQLite
        Return r
    End Function
End Class
