' Finds the current user's default document for a stock card document and returns its report
' layout as a stream for preview. It returns Nothing when no default is set or the default is a
' hard-copy report.
Imports System.IO

Public Class ReLockResult
    Public bStatus As Boolean = False
    Public dsReLock As New DataSet
End Class
Public Class clsDefaultDocForPreview

    Public Function GetDefaultDoc(ByRef strDoc As String) As MemoryStream
        Dim strDefaultDoc As String

        ' The ID looked up from strDoc feeds the per-user default-document lookup.
        strDefaultDoc = Common.LookupDefaultDoc(DBsetting, SystemModule, UserSetting.rpstUserProfile.UserID, Common.GetIDValue(DBsetting, TransactionType.frmStockCardNew, strDoc, SystemModule))

        If strDefaultDoc <> String.Empty Then

            If ReportModule.ReportService.GetInstance().IsHardCopyReport(strDefaultDoc) = False Then

                Dim ri As Long
                ' The default document name maps to the report ID whose layout stream is fetched.
                ri = Chronos.EStockCard.Common.LookupReportID(DBsetting, SystemModule, UserSetting.rpstUserProfile.UserID, strDefaultDoc)

                Dim mstReportLayout As MemoryStream
                mstReportLayout = ReportModule.ReportService.GetInstance().getreportstream(ri)
                Return mstReportLayout
            Else
                Return Nothing
            End If
        Else
            Return Nothing
        End If

    End Function

End Class
