' Runs one scalar query per stock document type against SequenceRef and turns each CurrentSequence
' value into an integer running number. SplitSequenceForCompany opens the connection through the
' passed DBsetting and builds each query, adding a CompanyId filter only on request. It passes the
' returned text to GetRunNoFromDocNo, which reads the number after the first "/". Each result is
' wrapped in a SeqResult with the query text and stored at a fixed position in an array that grows
' one slot per block. The blocks must keep their order, because the array position is the only
' thing that tells callers which document type an entry belongs to.
Imports System.Data
Imports System.Data.SqlClient

''' <summary>
''' Reads the current number of every stock document type from SequenceRef and turns each into its
''' running number.
''' </summary>
Public Class clsSequence

    ''' <summary>
    ''' Seq always holds the query without the CompanyId clause, even when the executed query had
    ''' one; SeqRunNo is the number parsed from CurrentSequence.
    ''' </summary>
    Public Class SeqResult
        ''' <summary>
        ''' The spacing and keyword case of this text differ from the executed CommandText, for
        ''' example "Type='HDR-RECEIVE'" against "Type = 'HDR-RECEIVE'", so compare the two only as
        ''' SQL and not as strings.
        ''' </summary>
        Public Seq As String
        Public SeqRunNo As Integer
    End Class

    ''' <summary>
    ''' The result is positional: index 0 is HDR-REORDER, then RECEIVE, RETURN, COMMUTE,
    ''' TRANSLATION, AJD, AJD-Approval, STT, STT-Approval, STU, STU-Approval, SOQUA, SOQUA-Approval,
    ''' OTHER1, and index 14 is HDR-OTHER2. Callers read entries by index, so new types go at the
    ''' end.
    ''' </summary>
    Public Function SplitSequenceForCompany(ByRef dbset As DBsetting, ByVal CompanyId As Integer, ByVal UseDiffSequence As String) As SeqResult()
        ' If OpenDB throws, the caught error leaves this empty array as the result.
        SplitSequenceForCompany = {}
        ' Both the adapter and the command are disposed when the method ends, but the connection
        ' belongs to dbset and is not disposed by either Using block.
        Using da As New SqlDataAdapter
            Using cmd As New SqlCommand
                Try
                    ' Connect to the database
                    dbset.OpenDB()
                    da.SelectCommand = cmd
                    ' All fifteen queries run on this one command and connection, and each block
                    ' only replaces CommandText, so the blocks run strictly one after another.
                    cmd.Connection = dbset.DBConnection
                    ' Starts with one slot. Each block fills the last slot and then grows the
                    ' array by one, so the final block must skip the ReDim or a trailing Nothing
                    ' entry is returned.
                    ReDim SplitSequenceForCompany(0)
                    ' Holds the current block's result only until SetValue copies the reference
                    ' into the array.
                    Dim s As SeqResult = Nothing
                    'Refresh the Seq from Common Seq
                    cmd.CommandText = "SELECT ISNULL(CurrentSequence,0) as ReorderCurSeq From SequenceRef Where Type ='HDR-REORDER'" + IIf(UseDiffSequence = "FALSE", " and CompanyId=" + CompanyId.ToString + "", "").ToString + ""
                    ' A new SeqResult is made in every block; reusing one object would leave every
                    ' slot pointing at the same instance holding the last block's values.
                    s = New SeqResult
                    s.Seq = "SELECT ISNULL(CurrentSequence,0) as ReorderCurSeq From SequenceRef Where Type ='HDR-REORDER'"
                    ' ISNULL turns a NULL CurrentSequence into 0. That has no "/", so it yields
                    ' run number 0.
                    s.SeqRunNo = GetRunNoFromDocNo(Common.GetString(cmd.ExecuteScalar))
                    ' Length - 1 is always the empty slot made by the previous ReDim, so this
                    ' write lands at index 0 for HDR-REORDER.
                    SplitSequenceForCompany.SetValue(s, SplitSequenceForCompany.Length - 1)
                    ' Length is 1 here, so ReDim Preserve with upper bound 1 gives a length of 2
                    ' and leaves index 1 empty for HDR-RECEIVE, keeping the existing entry.
                    ReDim Preserve SplitSequenceForCompany(SplitSequenceForCompany.Length)


                    ' Fills index 1. Each block repeats the same pattern: query, wrap, store at
                    ' the last slot, grow by one.
                    cmd.CommandText = "SELECT ISNULL(CurrentSequence,0) as ReceiveCurSeq From SequenceRef WHERE Type = 'HDR-RECEIVE'" + IIf(UseDiffSequence = "FALSE", " and CompanyId=" + CompanyId.ToString + "", "").ToString + ""
                    s = New SeqResult
                    s.Seq = "SELECT ISNULL(CurrentSequence,0) as ReceiveCurSeq From SequenceRef Where Type='HDR-RECEIVE'"
                    s.SeqRunNo = GetRunNoFromDocNo(Common.GetString(cmd.ExecuteScalar))
                    SplitSequenceForCompany.SetValue(s, SplitSequenceForCompany.Length - 1)
                    ReDim Preserve SplitSequenceForCompany(SplitSequenceForCompany.Length)

                    cmd.CommandText = "SELECT ISNULL(CurrentSequence,0) as ReturnCurSeq From SequenceRef WHERE Type = 'HDR-RETURN'" + IIf(UseDiffSequence = "FALSE", " and CompanyId=" + CompanyId.ToString + "", "").ToString + ""
                    s = New SeqResult
                    s.Seq = "SELECT ISNULL(CurrentSequence,0) as ReturnCurSeq From SequenceRef Where Type='HDR-RETURN'"
                    s.SeqRunNo = GetRunNoFromDocNo(Common.GetString(cmd.ExecuteScalar))
                    SplitSequenceForCompany.SetValue(s, SplitSequenceForCompany.Length - 1)
                    ReDim Preserve SplitSequenceForCompany(SplitSequenceForCompany.Length)

                    cmd.CommandText = "SELECT ISNULL(CurrentSequence,0) as CommuteCurSeq From SequenceRef WHERE Type = 'HDR-COMMUTE'" + IIf(UseDiffSequence = "FALSE", " and CompanyId=" + CompanyId.ToString + "", "").ToString + ""
                    s = New SeqResult
                    s.Seq = "SELECT ISNULL(CurrentSequence,0) as CommuteCurSeq From SequenceRef Where Type='HDR-COMMUTE'"
                    s.SeqRunNo = GetRunNoFromDocNo(Common.GetString(cmd.ExecuteScalar))
                    SplitSequenceForCompany.SetValue(s, SplitSequenceForCompany.Length - 1)
                    ReDim Preserve SplitSequenceForCompany(SplitSequenceForCompany.Length)

                    cmd.CommandText = "SELECT ISNULL(CurrentSequence,0) as TrnsaltionCurSeq From SequenceRef WHERE Type = 'HDR-TRANSLATION'" + IIf(UseDiffSequence = "FALSE", " and CompanyId=" + CompanyId.ToString + "", "").ToString + ""
                    s = New SeqResult
                    s.Seq = "SELECT ISNULL(CurrentSequence,0) as TrnsaltionCurSeq From SequenceRef Where Type='HDR-TRANSLATION'"
                    s.SeqRunNo = GetRunNoFromDocNo(Common.GetString(cmd.ExecuteScalar))
                    SplitSequenceForCompany.SetValue(s, SplitSequenceForCompany.Length - 1)
                    ReDim Preserve SplitSequenceForCompany(SplitSequenceForCompany.Length)

                    ' Fills index 5, the first of the AJD, STT, STU and SOQUA types, each of which
                    ' is followed directly by its Approval entry.
                    cmd.CommandText = "SELECT ISNULL(CurrentSequence,0) as StockOnHandAdjCurSeq From SequenceRef WHERE Type = 'HDR-AJD'" + IIf(UseDiffSequence = "FALSE", " and CompanyId=" + CompanyId.ToString + "", "").ToString + ""
                    s = New SeqResult
                    s.Seq = "SELECT ISNULL(CurrentSequence,0) as StockOnHandAdjCurSeq From SequenceRef Where Type='HDR-AJD'"
                    s.SeqRunNo = GetRunNoFromDocNo(Common.GetString(cmd.ExecuteScalar))
                    SplitSequenceForCompany.SetValue(s, SplitSequenceForCompany.Length - 1)
                    ReDim Preserve SplitSequenceForCompany(SplitSequenceForCompany.Length)

                    cmd.CommandText = "SELECT ISNULL(CurrentSequence,0) as StockOnHandAdjApprovalCurSeq From SequenceRef WHERE Type = 'HDR-AJD-Approval'" + IIf(UseDiffSequence = "FALSE", " and CompanyId=" + CompanyId.ToString + "", "").ToString + ""
                    s = New SeqResult
                    s.Seq = "SELECT ISNULL(CurrentSequence,0) as StockOnHandAdjApprovalCurSeq From SequenceRef Where Type='HDR-AJD-Approval'"
                    s.SeqRunNo = GetRunNoFromDocNo(Common.GetString(cmd.ExecuteScalar))
                    SplitSequenceForCompany.SetValue(s, SplitSequenceForCompany.Length - 1)
                    ReDim Preserve SplitSequenceForCompany(SplitSequenceForCompany.Length)

                    cmd.CommandText = "SELECT ISNULL(CurrentSequence,0) as StockOnHandTransferCurSeq From SequenceRef WHERE Type = 'HDR-STT'" + IIf(UseDiffSequence = "FALSE", " and CompanyId=" + CompanyId.ToString + "", "").ToString + ""
                    s = New SeqResult
                    s.Seq = "SELECT ISNULL(CurrentSequence,0) as StockOnHandTransferCurSeq From SequenceRef Where Type='HDR-STT'"
                    s.SeqRunNo = GetRunNoFromDocNo(Common.GetString(cmd.ExecuteScalar))
                    SplitSequenceForCompany.SetValue(s, SplitSequenceForCompany.Length - 1)
                    ReDim Preserve SplitSequenceForCompany(SplitSequenceForCompany.Length)

                    cmd.CommandText = "SELECT ISNULL(CurrentSequence,0) as StockOnHandTransferApprovalCurSeq From SequenceRef WHERE Type = 'HDR-STT-Approval'" + IIf(UseDiffSequence = "FALSE", " and CompanyId=" + CompanyId.ToString + "", "").ToString + ""
                    s = New SeqResult
                    s.Seq = "SELECT ISNULL(CurrentSequence,0) as StockOnHandTransferApprovalCurSeq From SequenceRef Where Type='HDR-STT-Approval'"
                    s.SeqRunNo = GetRunNoFromDocNo(Common.GetString(cmd.ExecuteScalar))
                    SplitSequenceForCompany.SetValue(s, SplitSequenceForCompany.Length - 1)
                    ReDim Preserve SplitSequenceForCompany(SplitSequenceForCompany.Length)

                    cmd.CommandText = "SELECT ISNULL(CurrentSequence,0) as StockOnHandUsageCurSeq From SequenceRef WHERE Type = 'HDR-STU'" + IIf(UseDiffSequence = "FALSE", " and CompanyId=" + CompanyId.ToString + "", "").ToString + ""
                    s = New SeqResult
                    s.Seq = "SELECT ISNULL(CurrentSequence,0) as StockOnHandUsageCurSeq From SequenceRef Where Type='HDR-STU'"
                    s.SeqRunNo = GetRunNoFromDocNo(Common.GetString(cmd.ExecuteScalar))
                    SplitSequenceForCompany.SetValue(s, SplitSequenceForCompany.Length - 1)
                    ReDim Preserve SplitSequenceForCompany(SplitSequenceForCompany.Length)

                    cmd.CommandText = "SELECT ISNULL(CurrentSequence,0) as StockOnHandUsageApprovalCurSeq From SequenceRef WHERE Type = 'HDR-STU-Approval'" + IIf(UseDiffSequence = "FALSE", " and CompanyId=" + CompanyId.ToString + "", "").ToString + ""
                    s = New SeqResult
                    s.Seq = "SELECT ISNULL(CurrentSequence,0) as StockOnHandUsageApprovalCurSeq From SequenceRef Where Type='HDR-STU-Approval'"
                    s.SeqRunNo = GetRunNoFromDocNo(Common.GetString(cmd.ExecuteScalar))
                    SplitSequenceForCompany.SetValue(s, SplitSequenceForCompany.Length - 1)
                    ReDim Preserve SplitSequenceForCompany(SplitSequenceForCompany.Length)

                    cmd.CommandText = "SELECT ISNULL(CurrentSequence,0) as StockOnHandQuarantineCurSeq From SequenceRef WHERE Type = 'HDR-SOQUA'" + IIf(UseDiffSequence = "FALSE", " and CompanyId=" + CompanyId.ToString + "", "").ToString + ""
                    s = New SeqResult
                    s.Seq = "SELECT ISNULL(CurrentSequence,0) as StockOnHandQuarantineCurSeq From SequenceRef Where Type='HDR-SOQUA'"
                    s.SeqRunNo = GetRunNoFromDocNo(Common.GetString(cmd.ExecuteScalar))
                    SplitSequenceForCompany.SetValue(s, SplitSequenceForCompany.Length - 1)
                    ReDim Preserve SplitSequenceForCompany(SplitSequenceForCompany.Length)

                    cmd.CommandText = "SELECT ISNULL(CurrentSequence,0) as StockOnHandQuarantineApprovalCurSeq From SequenceRef WHERE Type = 'HDR-SOQUA-Approval'" + IIf(UseDiffSequence = "FALSE", " and CompanyId=" + CompanyId.ToString + "", "").ToString + ""
                    s = New SeqResult
                    s.Seq = "SELECT ISNULL(CurrentSequence,0) as StockOnHandQuarantineApprovalCurSeq From SequenceRef Where Type='HDR-SOQUA-Approval'"
                    s.SeqRunNo = GetRunNoFromDocNo(Common.GetString(cmd.ExecuteScalar))
                    SplitSequenceForCompany.SetValue(s, SplitSequenceForCompany.Length - 1)
                    ReDim Preserve SplitSequenceForCompany(SplitSequenceForCompany.Length)

                    ' Fills index 13; after its ReDim the array has length 15 with index 14 still
                    ' empty.
                    cmd.CommandText = "SELECT ISNULL(CurrentSequence,0) as Other1CurSeq From SequenceRef WHERE Type = 'HDR-OTHER1'" + IIf(UseDiffSequence = "FALSE", " and CompanyId=" + CompanyId.ToString + "", "").ToString + ""
                    s = New SeqResult
                    s.Seq = "SELECT ISNULL(CurrentSequence,0) as Other1CurSeq From SequenceRef Where Type='HDR-OTHER1'"
                    s.SeqRunNo = GetRunNoFromDocNo(Common.GetString(cmd.ExecuteScalar))
                    SplitSequenceForCompany.SetValue(s, SplitSequenceForCompany.Length - 1)
                    ReDim Preserve SplitSequenceForCompany(SplitSequenceForCompany.Length)

                    ' The last block fills index 14, which is the final slot, so no further growth
                    ' follows.
                    cmd.CommandText = "SELECT ISNULL(CurrentSequence,0) as Other2CurSeq From SequenceRef WHERE Type = 'HDR-OTHER2'" + IIf(UseDiffSequence = "FALSE", " and CompanyId=" + CompanyId.ToString + "", "").ToString + ""
                    s = New SeqResult
                    s.Seq = "SELECT ISNULL(CurrentSequence,0) as Other2CurSeq From SequenceRef Where Type='HDR-OTHER2'"
                    s.SeqRunNo = GetRunNoFromDocNo(Common.GetString(cmd.ExecuteScalar))
                    ' No ReDim here, so a full run returns 15 entries with no empty slot.
                    SplitSequenceForCompany.SetValue(s, SplitSequenceForCompany.Length - 1)

                Catch ex As Exception
                    ' Any exception from any of the fifteen queries or from number parsing throws
                    ' away the entries already filled. A call that returns normally therefore
                    ' gives either all 15 entries or an empty array, never a partial one.
                    SplitSequenceForCompany = {}
                    ' The error is shown to the user instead of being rethrown, so the caller sees
                    ' only the empty array and must check Length before reading by index.
                    MsgBox(ex.Message) 'SKIP ERROR
                End Try

            End Using
        End Using
    End Function

    ''' <summary>
    ''' Takes only the second "/"-separated part. "RO/0015" gives 15, "A/7/X" gives 7, and "ABC" or
    ''' "ABC/" gives 0. A non-numeric second part makes CInt throw, and Nothing throws on Split.
    ''' </summary>
    Public Function GetRunNoFromDocNo(ByVal DocNo As String) As Integer
        ' Never reassigned, so a DocNo without any "/" reaches the final Return and yields 0.
        Dim RunNo As Integer = 0
        ' A leading separator still works: "/15" splits into "" and "15" and gives 15.
        Dim strRunNo() As String = DocNo.Split("/")
        If strRunNo.Length > 1 Then
            ' The blank test trims, but CInt receives the untrimmed part and follows VB conversion
            ' rules. "12.6" is rounded to 13 instead of being rejected, and a value beyond Integer
            ' range throws an OverflowException, which the caller's Catch turns into an empty
            ' result.
            Return If(Not strRunNo(1).Trim = String.Empty, CInt(strRunNo(1)), 0)
        End If

        ' Reached only when there is no second part, because every DocNo with a "/" returns from
        ' inside the If.
        Return RunNo
    End Function

End Class
