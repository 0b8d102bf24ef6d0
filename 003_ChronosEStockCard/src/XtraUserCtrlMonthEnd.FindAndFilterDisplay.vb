' Sets up and runs the filter panel of the month-end report control for the RPT_ITEM_BAL_VICTOR
' report. CustomizeFilterDisplay clears every filter editor and hides every layout item, then
' shows only the month, item and find items and fills the month list. Clicking Find validates the
' visible inputs, and GEN_SQL turns the chosen month and item filter into SQL fragments for
' RunReportIV007. Grid layouts are saved per user through SaveGridView and SaveMasterDetailView.
' GEN_SQL and SaveLayout branch on the sReportType field, not on the argument passed to
' CustomizeFilterDisplay, so the two must agree.
Imports DevExpress.XtraEditors
Imports System.Windows.Forms
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid

Partial Public Class XtraUserCtrlMonthEnd
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region " GLOBAL "
    ''' <summary>
    ''' Report type shared by GEN_SQL, SaveLayout and the child-view layout key; any value other
    ''' than RPT_ITEM_BAL_VICTOR makes GEN_SQL and SaveLayout do nothing.
    ''' </summary>
    Dim sReportType As String
#End Region

    ''' <summary>
    ''' The layout key joins sReportType, MI.Name and the control name, so each report type on each
    ''' control keeps its own child-view layout for each user; senders that are not a GridView are
    ''' ignored.
    ''' </summary>
    Public Sub HandleReportChildDoColumnWidthChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.ColumnEventArgs)
        If TypeOf sender Is GridView Then
            SaveMasterDetailView(CType(sender, GridView), sReportType & MI.Name & Me.Name, gUser.UserID, gConn)
        End If
    End Sub

    ''' <summary>
    ''' Only dropped columns trigger a save; other drag objects and non-GridView senders are
    ''' ignored.
    ''' </summary>
    Public Sub HandleReportChildDoDragDrop(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.DragObjectDropEventArgs)
        If TypeOf e.DragObject Is GridColumn AndAlso TypeOf sender Is GridView Then
            SaveMasterDetailView(CType(sender, GridView), sReportType & MI.Name & Me.Name, gUser.UserID, gConn)
        End If
    End Sub

    ''' <summary>
    ''' The main grid is saved under MI.Name alone, without the report-type prefix used for child
    ''' views, and only once gv exists.
    ''' </summary>
    Public Sub SaveLayout()
        Select Case sReportType
            Case RPT_ITEM_BAL_VICTOR
                If Not gv Is Nothing Then
                    SaveGridView(gv, MI.Name, gUser.UserID, gConn)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Does nothing when gv or its customization form is Nothing.
    ''' </summary>
    Public Sub CloseReportColumnChooser()
        If Not gv Is Nothing Then
            If Not CType(gv, GridView).CustomizationForm Is Nothing Then
                CType(gv, GridView).CustomizationForm.Hide()
            End If
        End If
    End Sub

    Public Sub CustomizeFilterDisplay(ByVal m_strReportType As String)
        ' When CommonFields is non-empty it overrides the item combo in GEN_SQL, so it is cleared
        ' here to stop an earlier selection list from applying to the next run.
        CommonFields = ""
        cboItemCode.Properties.NullText = ""
        cboLctCode.Properties.NullText = ""
        cboSerialNo.Properties.NullText = ""
        cboSuppCust.Properties.NullText = ""
        cboCommon.Properties.NullText = ""
        cboTxnNo.Properties.NullText = ""
        cboEventCode.Properties.NullText = ""
        cboArea.Properties.NullText = ""
        cboUnitCost.Properties.NullText = ""

        cboCommon.EditValue = Nothing
        cboTxnNo.EditValue = Nothing
        cboEventCode.EditValue = Nothing

        cboItemCode.EditValue = Nothing
        cboLctCode.EditValue = Nothing
        cboSerialNo.EditValue = Nothing
        cboSuppCust.EditValue = Nothing
        cboUnitCost.EditValue = Nothing
        cboTxnNo.EditValue = Nothing
        cboArea.EditValue = Nothing
        txtDay.EditValue = Nothing
        monthEdit.EditValue = Nothing
        cbRange.EditValue = Nothing
        ' Start and end both default to today, so the start-after-end check in ValidateInput
        ' passes unless the user changes them.
        updStartDate.EditValue = Now.Date
        updEndDate.EditValue = Now.Date
        radGroup.SelectedIndex = 0
        updStartDate.Enabled = True
        updEndDate.Enabled = True

        lycStartDate.Text = rm.GetString("txt_StockMovStartDate")
        ' Every item is hidden first, and the Select below shows only what the report type needs;
        ' an unmatched type leaves the whole panel hidden, Find included.
        lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        lycExpiryDay.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        lycDays.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        lycMonth.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        lycTxnNo.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        lycTxnNoFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        lycSuppCust.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        lycSuppCustFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        lycItemCode.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        lycItemFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        lycSerialNo.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        lycSerialNoFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        lycLct.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        lycLctFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        lycCommon.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        lycAlertEvent.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        lycArea.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        lycAreaFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        lycGrouping.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        lycRange.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        lycUnitCost.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        lycFind.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never

        Select Case m_strReportType
            Case RPT_ITEM_BAL_VICTOR
                monthEdit.Properties.Items.Clear()
                ' Builds twelve entries: counter 0 is today and counter 11 is eleven months back.
                ' Values keep today's day; when today is the 31st, AddMonths clamps to the last
                ' day of shorter months, which does no harm because GEN_SQL uses only the year and
                ' month.
                For intCounter As Integer = 0 To 11
                    Dim compItem As New DevExpress.XtraEditors.Controls.ImageComboBoxItem
                    compItem.Value = Now.Date.AddMonths(-intCounter)
                    compItem.Description = Format(CDate(compItem.Value), "MMMM yyyy")
                    monthEdit.Properties.Items.Add(compItem)
                Next
                ' This must equal the value of the first item (counter 0) so that the
                ' current month is preselected.
                monthEdit.EditValue = Now.Date
                lycMonth.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                lycItemCode.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                lycItemFilter.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                lycFind.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
        End Select
    End Sub

    Private Sub cmdFind_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdFind.Click
        If ValidateInput() = False Then Exit Sub
        ' The no-record message below appears only if gDoNoRecord is still False after GEN_SQL has
        ' run.
        gDoNoRecord = False
        GEN_SQL()
        If CType(gv, GridView).RowCount = 0 Then
            If gDoNoRecord = False Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0012, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns False after showing a warning and focusing the offending editor. The date checks run
    ''' only when both date items are visible, which is not the case for RPT_ITEM_BAL_VICTOR, so for
    ''' that report only the day check applies.
    ''' </summary>
    Private Function ValidateInput() As Boolean
        ValidateInput = False
        If lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always And lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always Then
            ' The blank check comes first so that CDate below is never handed empty text.
            If updStartDate.Text.Trim = String.Empty Or updEndDate.Text.Trim = String.Empty Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0015, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                updStartDate.SelectAll()
                updStartDate.Focus()
                Exit Function
            ElseIf CDate(updStartDate.Text.Trim) > CDate(updEndDate.Text.Trim) Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0008, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                updStartDate.SelectAll()
                updStartDate.Focus()
                Exit Function
            End If
        End If
        ' txtDay is optional: blank text passes, and any other text must satisfy IsInteger.
        If txtDay.Text.Trim <> String.Empty AndAlso IsInteger(txtDay.Text.Trim) = False Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_0058, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtDay.SelectAll()
            txtDay.Focus()
            Exit Function
        End If
        Return True
    End Function

    Public Sub GEN_SQL()
        Try
            Select Case sReportType
                Case RPT_ITEM_BAL_VICTOR
                    strSQL = ""
                    strSQL1 = ""
                    ' Any date in the chosen month becomes day 1 of that month; ToString formats
                    ' it with the current culture.
                    strDate = New Date(CDate(monthEdit.EditValue).Year, CDate(monthEdit.EditValue).Month, 1).ToString
                    ' CommonFields is inserted as is between the quotes, so it must already hold
                    ' codes joined by quote-comma-quote; for example A','B yields IN ('A','B').
                    If CommonFields <> String.Empty Then
                        strSQL = " And INV.I_CODE IN ('" & CommonFields & "')"
                    ElseIf Not cboItemCode.EditValue Is Nothing AndAlso CStr(cboItemCode.EditValue).Trim <> String.Empty Then
                        ' The single code goes through SafeSqlLiteral; a Nothing or blank combo
                        ' adds no item condition, so every item is reported.
                        strSQL = " And INV.I_CODE = '" & SafeSqlLiteral(CStr(cboItemCode.EditValue)) & "'"
                    End If
                    ' The same filter is built again with the U alias because RunReportIV007
                    ' receives it as a separate fragment for another part of its query.
                    If CommonFields <> String.Empty Then
                        strSQL1 = " And U.I_CODE IN ('" & CommonFields & "')"
                    ElseIf Not cboItemCode.EditValue Is Nothing AndAlso CStr(cboItemCode.EditValue).Trim <> String.Empty Then
                        strSQL1 = " And U.I_CODE = '" & SafeSqlLiteral(CStr(cboItemCode.EditValue)) & "'"
                    End If
                    RunReportIV007(strSQL, strSQL1, strDate)
            End Select
        Catch ex As Exception
            ' Errors are shown here instead of reaching cmdFind_Click, which then goes on to its
            ' row-count check.
            XtraMessageBox.Show(LookAndFeel, ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Picking an item by hand clears CommonFields so that the single chosen code is used instead
    ''' of an earlier list.
    ''' </summary>
    Private Sub cboItemCode_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboItemCode.EditValueChanged
        CommonFields = ""
    End Sub

End Class
