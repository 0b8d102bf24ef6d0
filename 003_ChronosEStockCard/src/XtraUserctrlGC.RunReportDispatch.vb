' Routes report requests coming from quick links and the report menu to report tabs on the main
' form. A request either selects an existing tab with a matching header, opens a new report tab,
' or reloads the report inside this control. Reloading updates the current report name, type and
' tab text, then refreshes the tree, filters and tab caption before running the search. RunReport
' repeats only the refresh-and-search steps for the report already loaded.
Imports System.Windows.Forms
Imports DevExpress.XtraBars
Imports DevExpress.XtraLayout
Imports Microsoft.Win32
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Partial Public Class XtraUserctrlGC
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Passed as the first argument to CallMenuReportToTab when another report has to open in its
    ''' own tab.
    ''' </summary>
    Dim mstrCRptname As String
    ''' <summary>
    ''' Tab header text for the report currently loaded in this control.
    ''' </summary>
    Dim mstrRprttabpagetext As String

    Public Sub CallReportFromQuickLink(ByVal QuickLinkReportName As String, ByVal QuickReportCompactReportName As String)
        ' A request is ignored only when both names are blank.
        If QuickLinkReportName.Trim = String.Empty AndAlso QuickReportCompactReportName.Trim = String.Empty Then
            Exit Sub
        End If
        Dim objtmpReportList As New XtraFrmReportList
        Dim strRptHdrText As String = String.Empty
        Dim strCmpctRptName As String = String.Empty
        Dim strSubGroupName As String

        ' The subgroup comes from the compact name, while the type and header below come from the
        ' quick link name.
        strSubGroupName = objtmpReportList.CutStringForSubGroup(objtmpReportList.AssignReportSubGroupAndTag(QuickReportCompactReportName))
        ReturnProperReportTypeandHeaderCText(strCmpctRptName, strRptHdrText, QuickLinkReportName)
        ' The header text is the key that decides whether a tab is reused or a new one is opened.
        If XtraFrmMain.IsTabAlreadyThere(strRptHdrText) = True Then
            XtraFrmMain.SelectedTab(strRptHdrText)
        Else
            XtraFrmMain.CallMenuReportToTab(strSubGroupName, strCmpctRptName, strRptHdrText, True, False, strRptHdrText, True)
        End If
    End Sub

    Public Sub RunReport()
        ' Runs the steps in this order: close the column chooser, rebuild the filters for the
        ' current type, then search.
        CloseReportColumnChooser()
        CustomizeFilterDisplay(m_strReportType, False, True)
        cmdFind_Click(Nothing, Nothing)
    End Sub
    Public Sub MenuReportClick(ByVal strReportName As String)

        Dim strReportType As String = String.Empty
        Dim strTabPageText As String = String.Empty
        ' These three reports have their own tab pages and skip the report state below.
        Select Case strReportName
            Case "Month End Report", XtraFrmReportList.ReportNameList.InventoryMonthEndSummary.ToString
                g_MainForm.CallMonthEndReportToTabPage("Month End Report")
                Return
            Case "Stock Keeping Units", XtraFrmReportList.ReportNameList.CycleCountSummary.ToString
                g_MainForm.CallStockTakeToTabPage("SKU")
                Return
            Case "Alert Detail Report", XtraFrmReportList.ReportNameList.AlertDetails.ToString
                g_MainForm.CallAlertDetailToTabPage("AlertDetail")
                Return
        End Select

        If m_strReportName <> String.Empty Then
            ' A different report while one is loaded opens in a separate tab, so this control
            ' keeps its current report.
            If strReportName <> m_strReportName Then
                ReturnProperReportTypeandHeaderCText(strReportType, strTabPageText, strReportName)
                If g_MainForm.IsTabAlreadyThere(strTabPageText) = True Then
                    g_MainForm.SelectedTab(strTabPageText)
                Else
                    g_MainForm.CallMenuReportToTab(mstrCRptname, strReportType, strTabPageText, True, False, strReportName, True)
                End If
            Else
                ' The same report, or a first load, reloads in place and refreshes the tree
                ' selection, filters and tab caption.
                ReturnProperReportTypeandHeaderCText(strReportType, strTabPageText, strReportName)
                m_strReportName = strReportName
                m_strReportType = strReportType
                mstrRprttabpagetext = strTabPageText
                CloseReportColumnChooser()
                g_MainForm.SetClickNodeOnName(Me.tvreport, strReportName)
                CustomizeFilterDisplay(m_strReportType, False, True)
                g_MainForm.RenameTabPageTextBasedOnReportClicked(strTabPageText, m_strReportType)
                cmdFind_Click(Nothing, Nothing)
            End If
        Else
            ReturnProperReportTypeandHeaderCText(strReportType, strTabPageText, strReportName)
            m_strReportName = strReportName
            m_strReportType = strReportType
            mstrRprttabpagetext = strTabPageText
            CloseReportColumnChooser()
            g_MainForm.SetClickNodeOnName(Me.tvreport, strReportName)
            CustomizeFilterDisplay(m_strReportType, False, True)
            g_MainForm.RenameTabPageTextBasedOnReportClicked(strTabPageText, m_strReportType)
            cmdFind_Click(Nothing, Nothing)
        End If
    End Sub

End Class
