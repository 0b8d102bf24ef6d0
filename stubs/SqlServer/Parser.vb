' Stands in for SQL Server's T-SQL parser (second half): splits a batch into statements and
' control-of-flow blocks (BEGIN...END, IF/ELSE, WHILE, TRY/CATCH), without needing ';'.

Public MustInherit Class Stmt
End Class

Public Class SimpleStmt
    Inherits Stmt
    Public Toks As List(Of Tok)
    Public Sub New(t As List(Of Tok))
        Toks = t
    End Sub
    Public ReadOnly Property FirstUpper As String
        Get
            Return If(Toks.Count > 0, Toks(0).Upper, "")
        End Get
    End Property
    Public Overrides Function ToString() As String
        Return String.Join(" ", Toks.Select(Function(t) t.ToString()))
    End Function
End Class

Public Class BlockStmt
    Inherits Stmt
    Public Body As New List(Of Stmt)
End Class

Public Class IfStmt
    Inherits Stmt
    Public Cond As List(Of Tok)
    Public Thens As Stmt
    Public Elses As Stmt
End Class

Public Class WhileStmt
    Inherits Stmt
    Public Cond As List(Of Tok)
    Public Body As Stmt
End Class

Public Class TryStmt
    Inherits Stmt
    Public TryBody As BlockStmt
    Public CatchBody As BlockStmt
End Class

Public Class ControlStmt
    Inherits Stmt
    Public Word As String   ' BREAK / CONTINUE
End Class

Public Class Parser
    Private ReadOnly T As List(Of Tok)
    Private P As Integer

    Private Shared ReadOnly StartWords As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "SELECT", "INSERT", "UPDATE", "DELETE", "DECLARE", "SET", "IF", "ELSE", "WHILE", "BEGIN", "END", "RETURN",
        "EXEC", "EXECUTE", "CREATE", "ALTER", "DROP", "TRUNCATE", "PRINT", "RAISERROR", "COMMIT", "ROLLBACK", "ROOLBACK",
        "SAVE", "USE", "BACKUP", "RESTORE", "DBCC", "WITH", "GO", "BREAK", "CONTINUE", "MERGE", "GRANT", "DENY", "REVOKE",
        "OPEN", "CLOSE", "FETCH", "DEALLOCATE", "WAITFOR", "THROW", "LOCK"}

    Public Sub New(tokens As List(Of Tok))
        T = tokens
    End Sub

    Public Shared Function ParseBatch(sql As String) As List(Of Stmt)
        Dim p As New Parser(Lexer.Tokenize(sql))
        Return p.ParseAll()
    End Function

    Public Function ParseAll() As List(Of Stmt)
        Dim r As New List(Of Stmt)
        While P < T.Count
            Dim s = ParseStatement()
            If s IsNot Nothing Then r.Add(s)
        End While
        Return r
    End Function

    Private Function Peek(Optional k As Integer = 0) As Tok
        Return If(P + k < T.Count, T(P + k), Nothing)
    End Function

    Private Function ParseStatement() As Stmt
        Dim t0 = Peek()
        If t0 Is Nothing Then Return Nothing
        If t0.IsOp(";") Then P += 1 : Return Nothing
        Dim u = t0.Upper
        Select Case u
            Case "BEGIN"
                Dim t1 = Peek(1)
                If t1 IsNot Nothing AndAlso t1.IsWord("TRAN", "TRANSACTION", "DISTRIBUTED") Then Return ParseSimple()
                If t1 IsNot Nothing AndAlso t1.IsWord("TRY") Then
                    P += 2
                    Dim ts As New TryStmt()
                    ts.TryBody = ParseBlockUntilEnd()
                    If Peek() IsNot Nothing AndAlso Peek().IsWord("TRY") Then P += 1
                    ' If BEGIN CATCH does not follow, the TryStmt keeps a Nothing CatchBody and no
                    ' error is raised, unlike SQL Server, which requires a CATCH block right after
                    ' END TRY; an END without TRY is accepted too.
                    If Peek() IsNot Nothing AndAlso Peek().IsWord("BEGIN") AndAlso Peek(1) IsNot Nothing AndAlso Peek(1).IsWord("CATCH") Then
                        P += 2
                        ts.CatchBody = ParseBlockUntilEnd()
                        If Peek() IsNot Nothing AndAlso Peek().IsWord("CATCH") Then P += 1
                    End If
                    Return ts
                End If
                P += 1
                Return ParseBlockUntilEnd()
            Case "IF"
                P += 1
                Dim s As New IfStmt()
                s.Cond = ParseCondition()
                s.Thens = ParseStatementSkippingEmpty()
                While Peek() IsNot Nothing AndAlso Peek().IsOp(";") : P += 1 : End While
                If Peek() IsNot Nothing AndAlso Peek().IsWord("ELSE") Then
                    P += 1
                    s.Elses = ParseStatementSkippingEmpty()
                End If
                Return s
            Case "WHILE"
                P += 1
                Dim s As New WhileStmt()
                s.Cond = ParseCondition()
                s.Body = ParseStatementSkippingEmpty()
                Return s
            Case "BREAK", "CONTINUE"
                P += 1
                Return New ControlStmt() With {.Word = u}
            Case "ELSE", "END"
                ' A stray ELSE or END is skipped silently here, where SQL Server reports a syntax
                ' error.
                P += 1   ' stray
                Return Nothing
            Case "GO"
                P += 1
                Return Nothing
        End Select
        Return ParseSimple()
    End Function

    Private Function ParseStatementSkippingEmpty() As Stmt
        While Peek() IsNot Nothing AndAlso Peek().IsOp(";") : P += 1 : End While
        Return ParseStatement()
    End Function

    Private Function ParseBlockUntilEnd() As BlockStmt
        Dim b As New BlockStmt()
        ' Running out of tokens closes the block as if END were there, while SQL Server reports
        ' incorrect syntax for a BEGIN with no END.
        While P < T.Count
            Dim t0 = Peek()
            If t0.IsWord("END") Then P += 1 : Exit While
            If t0.IsOp(";") Then P += 1 : Continue While
            Dim s = ParseStatement()
            If s IsNot Nothing Then b.Body.Add(s)
        End While
        Return b
    End Function

    Private Function ParseCondition() As List(Of Tok)
        Dim r As New List(Of Tok)
        Dim depth = 0, caseDepth = 0
        While P < T.Count
            Dim t0 = T(P)
            If t0.IsOp("(") Then depth += 1
            If t0.IsOp(")") Then depth -= 1
            If depth = 0 AndAlso t0.Kind = TokKind.Word Then
                Dim u = t0.Upper
                If u = "CASE" Then
                    caseDepth += 1
                ElseIf u = "END" AndAlso caseDepth > 0 Then
                    caseDepth -= 1
                ElseIf caseDepth = 0 AndAlso r.Count > 0 AndAlso StartWords.Contains(u) Then
                    Exit While
                End If
            End If
            r.Add(t0)
            P += 1
        End While
        Return r
    End Function

    Private Function ParseSimple() As Stmt
        Dim r As New List(Of Tok)
        Dim first = T(P)
        Dim u0 = first.Upper
        Dim u1 = If(Peek(1) IsNot Nothing, Peek(1).Upper, "")
        ' CREATE/ALTER PROCEDURE, FUNCTION, TRIGGER, VIEW take the rest of the batch.
        If (u0 = "CREATE" OrElse u0 = "ALTER") AndAlso (u1 = "PROC" OrElse u1 = "PROCEDURE" OrElse u1 = "FUNCTION" OrElse u1 = "TRIGGER" OrElse u1 = "VIEW") Then
            r.AddRange(T.Skip(P))
            P = T.Count
            Return New SimpleStmt(r)
        End If
        r.Add(first)
        P += 1
        Dim depth = 0, caseDepth = 0
        Dim allowSelect = (u0 = "INSERT")
        Dim allowSet = (u0 = "UPDATE" OrElse u0 = "ALTER")
        Dim allowDml = (u0 = "WITH")
        Dim allowWith = (u0 = "ALTER" OrElse u0 = "BACKUP" OrElse u0 = "RESTORE" OrElse u0 = "CREATE")
        Dim allowRollback = (u0 = "ALTER")
        Dim prev As Tok = first
        While P < T.Count
            Dim t0 = T(P)
            If t0.IsOp("(") Then depth += 1
            If t0.IsOp(")") Then depth -= 1
            If depth <= 0 Then
                If depth < 0 Then depth = 0
                If t0.IsOp(";") Then P += 1 : Exit While
                If t0.Kind = TokKind.Word Then
                    Dim u = t0.Upper
                    If u = "VALUES" AndAlso u0 = "INSERT" Then allowSelect = False
                    If u = "CASE" Then
                        caseDepth += 1
                    ElseIf u = "END" Then
                        If caseDepth > 0 Then caseDepth -= 1 Else Exit While
                    ElseIf caseDepth = 0 AndAlso StartWords.Contains(u) Then
                        Dim breaks = True
                        Select Case u
                            Case "SELECT"
                                If prev.IsWord("UNION", "ALL", "EXCEPT", "INTERSECT") Then breaks = False
                                If allowSelect Then breaks = False : allowSelect = False
                                If allowDml Then breaks = False : allowDml = False
                            Case "EXEC", "EXECUTE"
                                If allowSelect Then breaks = False : allowSelect = False
                            Case "INSERT", "UPDATE", "DELETE", "MERGE"
                                If allowDml Then
                                    breaks = False : allowDml = False
                                    If u = "UPDATE" Then allowSet = True
                                    If u = "INSERT" Then allowSelect = True
                                End If
                                If u = "UPDATE" AndAlso prev.IsWord("FOR") Then breaks = False
                            Case "SET"
                                If allowSet Then breaks = False : allowSet = (u0 = "ALTER")
                            Case "WITH"
                                Dim nx = Peek(1)
                                If nx IsNot Nothing AndAlso nx.IsOp("(") Then breaks = False
                                If allowWith Then breaks = False
                                If Not IsCteStart() Then breaks = False
                            Case "ROLLBACK"
                                If allowRollback Then breaks = False
                            Case "ALTER", "DROP"
                                If u0 = "ALTER" Then breaks = False   ' ALTER TABLE t ALTER/DROP COLUMN c
                            Case "OPEN", "CLOSE"
                                breaks = False
                        End Select
                        If breaks Then Exit While
                    End If
                End If
            End If
            r.Add(t0)
            prev = t0
            P += 1
        End While
        Return New SimpleStmt(r)
    End Function

    ''' <summary>WITH name AS ( or WITH name (cols) AS ( at P.</summary>
    Private Function IsCteStart() As Boolean
        Dim a = Peek(1), b = Peek(2)
        If a Is Nothing OrElse b Is Nothing OrElse Not a.IsIdent Then Return False
        If b.IsWord("AS") Then Return True
        If b.IsOp("(") Then
            Dim k = P + 3, depth = 1
            While k < T.Count AndAlso depth > 0
                If T(k).IsOp("(") Then depth += 1
                If T(k).IsOp(")") Then depth -= 1
                k += 1
            End While
            Return k < T.Count AndAlso T(k).IsWord("AS")
        End If
        Return False
    End Function
End Class
