' Builds one SQL batch of alert statistics for a company around a reference date, runs it through
' the caller's connection and adds the result to the given DataSet. The batch text is made of
' eleven blocks appended in order. Three cover the three months before the reference month, seven
' cover the seven days ending on the reference date, and a last one spans the first of the
' reference month to the reference date. The adapter and string builder are class fields, not
' locals, so they are released on both the success and the error path.
Imports Chronos.EStockCard.clsReportsObject
Imports DevExpress.XtraEditors
Imports System.Text
Imports System.Data.SqlClient
Imports DevExpress.XtraPivotGrid
Imports DevExpress.Utils
Imports DevExpress.XtraCharts
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraReports.Parameters
Imports DevExpress.XtraReports.Design
Imports DevExpress.XtraReports.Native
Partial Public Class clsReports

    ''' <summary>
    ''' The caller's DataSet is filled in place and also returned. Callers can therefore use either
    ''' the return value or their own reference.
    ''' </summary>
    Public Function GetAlertStatistic(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, Optional ByVal ReferenceDate As String = "") As DataSet

        Try

            ' An omitted or unparsable date, including the default empty text, skips the database
            ' entirely and hands back the DataSet unchanged.
            If Not IsDate(ReferenceDate) Then
                Return ds
            End If

            ' This text is later passed to CDate in the last block. It holds the first day of the
            ' reference month.
            Dim py_month As String = CStr(DateSerial(CDate(ReferenceDate).Year, CDate(ReferenceDate).Month, 1))

            ' sqlDA and sqlSTR are not declared in this method, so a fresh adapter and builder
            ' replace whatever they held from an earlier call.
            sqlDA = New SqlClient.SqlDataAdapter
            sqlSTR = New StringBuilder

            ' Each block embeds company_id six times, then its date values. The company and dates
            ' are concatenated directly into the text rather than passed as command parameters.
            sqlSTR.Append("")
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("" & company_id)
            ' Both the month number and the formatted date come from the same shifted date. If the
            ' reference month is 1, AddMonths(-3) gives month 10 of the previous year, so the year
            ' rolls back with it.
            sqlSTR.Append("" & CDate(ReferenceDate).AddMonths(-3).Month & "" & Format(CDate(ReferenceDate).AddMonths(-3), "") & "")

            sqlSTR.Append("")
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("" & CDate(ReferenceDate).AddMonths(-2).Month & "" & Format(CDate(ReferenceDate).AddMonths(-2), "") & "")

            sqlSTR.Append("")
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("" & CDate(ReferenceDate).AddMonths(-1).Month & "" & Format(CDate(ReferenceDate).AddMonths(-1), "") & "")

            sqlSTR.Append("")
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("")
            ' The seven day blocks use AddDays from -6 up to 0, giving seven consecutive days that
            ' end on the reference date itself. Each day is formatted once with
            ' GlobalVar.sDateFormat and once with a separate format.
            sqlSTR.Append("" & Format(CDate(ReferenceDate).AddDays(-6), GlobalVar.sDateFormat) & "" & Format(CDate(ReferenceDate).AddDays(-6), "") & "")

            sqlSTR.Append("")
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("")
            sqlSTR.Append("" & Format(CDate(ReferenceDate).AddDays(-5), GlobalVar.sDateFormat) & "" & Format(CDate(ReferenceDate).AddDays(-5), "") & "")

            sqlSTR.Append("")
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("")
            sqlSTR.Append("" & Format(CDate(ReferenceDate).AddDays(-4), GlobalVar.sDateFormat) & "" & Format(CDate(ReferenceDate).AddDays(-4), "") & "")

            sqlSTR.Append("")
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("")
            sqlSTR.Append("" & Format(CDate(ReferenceDate).AddDays(-3), GlobalVar.sDateFormat) & "" & Format(CDate(ReferenceDate).AddDays(-3), "") & "")

            sqlSTR.Append("")
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("")
            sqlSTR.Append("" & Format(CDate(ReferenceDate).AddDays(-2), GlobalVar.sDateFormat) & "" & Format(CDate(ReferenceDate).AddDays(-2), "") & "")

            sqlSTR.Append("")
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("")
            sqlSTR.Append("" & Format(CDate(ReferenceDate).AddDays(-1), GlobalVar.sDateFormat) & "" & Format(CDate(ReferenceDate).AddDays(-1), "") & "")

            sqlSTR.Append("")
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("")
            sqlSTR.Append("" & Format(CDate(ReferenceDate), GlobalVar.sDateFormat) & "" & Format(CDate(ReferenceDate), "") & "")

            sqlSTR.Append("")
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("" & company_id)
            sqlSTR.Append("")
            ' Unlike the other blocks, this one sends a range: py_month as the start and the
            ' reference date as the end, both in GlobalVar.sDateFormat.
            sqlSTR.Append("" & Format(CDate(py_month), GlobalVar.sDateFormat) & "" & Format(CDate(ReferenceDate), GlobalVar.sDateFormat) & "")

            sqlSTR.Append("")

            ' The connection must be open before the command is attached, because the adapter uses
            ' dbconn.DBConnection as given.
            dbconn.OpenDB()

            sqlDA.SelectCommand = New SqlClient.SqlCommand
            sqlDA.SelectCommand.Connection = dbconn.DBConnection
            sqlDA.SelectCommand.CommandText = sqlSTR.ToString
            ' The batch runs under the shared GlobalVar.iCmdTimeOut rather than the provider's
            ' default.
            sqlDA.SelectCommand.CommandTimeout = GlobalVar.iCmdTimeOut
            ' All result sets returned by the batch land in ds under the table name given here.
            sqlDA.Fill(ds, "")

            ' The adapter is disposed before the connection is closed, and the builder is dropped
            ' so the next call starts from a fresh one.
            sqlDA.Dispose()
            dbconn.CloseDB()
            sqlSTR = Nothing
        Catch ex As Exception
            ' ev records that the call failed. The user sees the exception text, and the same
            ' cleanup as the success path runs. The method still returns ds, so callers must check
            ' ev to tell failure from an empty result.
            ev = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            sqlDA.Dispose()
            dbconn.CloseDB()
            sqlSTR = Nothing
        End Try
        ' Both paths reach this line, so ds comes back whether the query succeeded or not.
        Return ds
    End Function

End Class
