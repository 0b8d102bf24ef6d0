' Decides whether a report, identified by its display name, may be opened. The name is compared
' with a fixed set of localized report titles from the project resources. For any listed title,
' the answer is whatever Boolean GCUSBFlashDriveLocker.CheckandCallUpgradeDialog returns. Every
' other name is allowed. The method is Shared and reads no control state, so callers can use it
' before any XtraUserctrlGC instance exists.
Imports eStockCard.CoreClasses
Imports DevExpress.XtraReports.UI
Imports System.Drawing.Printing
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraPrinting

Partial Public Class XtraUserctrlGC
    Inherits XtraUserControl


    ''' <summary>
    ''' StrReportName must carry the same text the report tree shows. My.Resources strings resolve
    ''' for the current UI culture, so a title captured under a different culture will not match any
    ''' Case and falls through to True.
    ''' </summary>
    Public Overloads Shared Function CanViewDuringFreeVersion(ByVal StrReportName As String) As Boolean
        Select Case StrReportName
            ' Every Case makes the identical call, so the order of the cases does not change the
            ' outcome. Adding a report to the gated set only needs another Case with its resource
            ' string.
            Case My.Resources.String_FrmMain_tvReport_Node4_nd39_Text
                Return GCUSBFlashDriveLocker.CheckandCallUpgradeDialog()
            Case My.Resources.String_FrmMain_tvReport_Node0_nd27_Text
                Return GCUSBFlashDriveLocker.CheckandCallUpgradeDialog()
            Case My.Resources.String_FrmMain_tvReport_Node0_nd28_Text
                Return GCUSBFlashDriveLocker.CheckandCallUpgradeDialog()
            Case My.Resources.String_FrmMain_tvReport_Node0_nd58_Text
                Return GCUSBFlashDriveLocker.CheckandCallUpgradeDialog()
            Case My.Resources.String_FrmMain_tvReport_Node0_nd29_Text
                Return GCUSBFlashDriveLocker.CheckandCallUpgradeDialog()
            Case My.Resources.String_FrmMain_tvReport_Node0_Nd073_Text
                Return GCUSBFlashDriveLocker.CheckandCallUpgradeDialog()
            Case My.Resources.String_tv_alert_details
                Return GCUSBFlashDriveLocker.CheckandCallUpgradeDialog()
            Case My.Resources.String_FrmMain_tvReport_ndCustomer_Nd072_Text
                Return GCUSBFlashDriveLocker.CheckandCallUpgradeDialog()
            Case My.Resources.String_FrmMain_tvReport_ndCustomer_Nd071_Text
                Return GCUSBFlashDriveLocker.CheckandCallUpgradeDialog()
            Case My.Resources.String_FrmMain_tvReport_Node0_nd53_Text
                Return GCUSBFlashDriveLocker.CheckandCallUpgradeDialog()
            Case My.Resources.String_FrmMain_tvReport_Node2_nd27_Text
                Return GCUSBFlashDriveLocker.CheckandCallUpgradeDialog()
            Case My.Resources.String_FrmMain_tvReport_Node2_nd28_Text
                Return GCUSBFlashDriveLocker.CheckandCallUpgradeDialog()
            Case My.Resources.String_FrmMain_tvReport_Node2_nd30_Text
                Return GCUSBFlashDriveLocker.CheckandCallUpgradeDialog()
            Case My.Resources.String_FrmMain_tvReport_Node2_nd31_Text
                Return GCUSBFlashDriveLocker.CheckandCallUpgradeDialog()
            Case My.Resources.String_FrmMain_tvReport_Node2_nd32_Text
                Return GCUSBFlashDriveLocker.CheckandCallUpgradeDialog()
            Case My.Resources.String_FrmMain_tvReport_Node2_nd33_Text
                Return GCUSBFlashDriveLocker.CheckandCallUpgradeDialog()
            Case My.Resources.String_FrmMain_tvReport_Node2_nd34_Text
                Return GCUSBFlashDriveLocker.CheckandCallUpgradeDialog()
            Case My.Resources.String_FrmMain_tvReport_Node2_nd35_Text
                Return GCUSBFlashDriveLocker.CheckandCallUpgradeDialog()
            Case My.Resources.String_FrmMain_tvReport_Node2_nd36_Text
                Return GCUSBFlashDriveLocker.CheckandCallUpgradeDialog()
        End Select

        ' Reached only when no listed title matched. Unlisted reports are therefore permitted
        ' without calling GCUSBFlashDriveLocker at all.
        Return True
    End Function

End Class
