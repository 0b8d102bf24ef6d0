' Edits the alert chosen in the summary grid: the item list, the recipient e-mail list, an
' optional numeric threshold and the alert's activation flag. Focusing a summary row stores its
' alert ID and event code in form fields. The add, delete, save and activate handlers all read
' those fields. Adding items or addresses only changes the grids. SaveAllSettings then queues
' every grid row on a fresh clsAlertModule and writes them in one SaveAlertSettings call.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout.Utils

Partial Public Class XtraFrmAlertModule
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Variables Declaration"
    ''' <summary>
    ''' Created anew for each save or activation change, so rows queued by one save never carry into
    ''' the next.
    ''' </summary>
    Dim oAlert As clsAlertModule
    ''' <summary>
    ''' Taken from the focused summary row; txtParameter_Leave compares it with "PROMOTEXPIRY" to
    ''' decide whether to reformat the threshold.
    ''' </summary>
    Dim sEventCode As String
    ''' <summary>
    ''' Alert ID of the focused summary row; every saved row and every activation update is keyed on
    ''' it.
    ''' </summary>
    Dim nAlertID As Integer
#End Region

#Region "DataSet Decalartion"
    ''' <summary>
    ''' Result of the last item lookup; its rows are copied into sDisplayedItemCodesDS rather than
    ''' bound directly.
    ''' </summary>
    Dim AlertItemBalLvlDS As DataSet
    ''' <summary>
    ''' Duplicate checks query its first table by the EMAIL_ADDRESS and NAME columns.
    ''' </summary>
    Dim AlertEmailMasterDataSet As DataSet
    ''' <summary>
    ''' Its first table backs the item grid, so it must already hold a table before cmdAddItem_Click
    ''' runs.
    ''' </summary>
    Dim sDisplayedItemCodesDS As DataSet
#End Region

#Region "Local variable declaration"
    ''' <summary>
    ''' Set True only after a successful save; each grid edit sets it back to False.
    ''' </summary>
    Private g_bNeedReloadAlert As Boolean
#End Region

    Private Sub AddAddress(ByVal c As Object, ByVal e As System.EventArgs) Handles cmdAddress.Click

        Dim xFrm As New XtraFrmAlertAdressBook
        xFrm.ShowDialog()

        If xFrm.g_bselectedOk = False Then
            Exit Sub
        End If

        If xFrm.chklstEmailAddress.CheckedItems.Count > 0 Then

            ' When the first checked entry equals AppMsg.MSG0285, every list entry from index 1
            ' onward is taken, checked or not; otherwise only the checked entries are used.
            If xFrm.chklstEmailAddress.CheckedItems(0).ToString = AppMsg.MSG0285 Then

                Dim sArr() As String
                For iRow As Integer = 1 To xFrm.chklstEmailAddress.Items.Count - 1
                    ' The first split part becomes EMAIL and the second becomes USERID; an entry
                    ' that splits into fewer than two parts is skipped. For example, parts ["x@y",
                    ' "Ann"] add EMAIL "x@y" and USERID "Ann".
                    sArr = xFrm.chklstEmailAddress.Items(iRow).ToString.Split(GlobalSpacing)
                    If sArr.Length > 1 Then
                        ' The pair is looked up in the master e-mail data, not in the grid's
                        ' current rows, and a grid row is added only when no master row matches.
                        Dim filteredRows() As DataRow = AlertEmailMasterDataSet.Tables(0).Select("EMAIL_ADDRESS = " & SqlQuote(sArr(0).Trim) & " AND NAME = " & SqlQuote(sArr(1).Trim))
                        If filteredRows.Length <= 0 Then
                            gvEmail.AddNewRow()
                            gvEmail.SetRowCellValue(gvEmail.FocusedRowHandle, "EMAIL", sArr(0).Trim)
                            gvEmail.SetRowCellValue(gvEmail.FocusedRowHandle, "USERID", sArr(1).Trim)
                        End If
                    End If

                Next
            Else
                Dim sArrSelect() As String
                For iRow As Integer = 0 To xFrm.chklstEmailAddress.CheckedItems.Count - 1
                    sArrSelect = xFrm.chklstEmailAddress.CheckedItems(iRow).ToString.Split(GlobalSpacing)
                    If sArrSelect.Length > 1 Then
                        Dim filteredRows() As DataRow = AlertEmailMasterDataSet.Tables(0).Select("EMAIL_ADDRESS = " & SqlQuote(sArrSelect(0).Trim) & " AND NAME = " & SqlQuote(sArrSelect(1).Trim))
                        If filteredRows.Length <= 0 Then
                            gvEmail.AddNewRow()
                            gvEmail.SetRowCellValue(gvEmail.FocusedRowHandle, "EMAIL", sArrSelect(0).Trim)
                            gvEmail.SetRowCellValue(gvEmail.FocusedRowHandle, "USERID", sArrSelect(1).Trim)
                        End If
                    End If

                Next
            End If

            ' Commits the last added row so its cell values reach the grid's data source.
            gvEmail.UpdateCurrentRow()

            ModLibrary.SetGridProperty(gvEmail, AppMsg.MSG0287, GlobalUser.UserID, GlobalCoID)
            g_bNeedReloadAlert = False
        End If

    End Sub

    Private Sub SaveAllSettings(ByVal c As Object, ByVal e As System.EventArgs)
        ' E-mail validation runs before the threshold is parsed, so an invalid address stops the
        ' save before anything is queued.
        If ValidateEmailAddress() = False Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        oAlert = New clsAlertModule

        ' A blank threshold adds no parameter row. Text that is not a number is reported and
        ' nothing is saved.
        If txtParameter.Text.Trim <> String.Empty Then
            If Not IsNumeric(txtParameter.Text.Trim) Then
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_0044, My.Resources.Msg_Title_DATA_VALIDATION, MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtParameter.SelectAll()
                txtParameter.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            Dim udtAlertSel_EventParameter As New clsAlertModule.AlertSelEventParameterTable

            With udtAlertSel_EventParameter
                .intAlertID = nAlertID
                ' IsNumeric has already accepted this text, so CDbl here sees a numeric string.
                .dblParameter1 = CDbl(txtParameter.Text.Trim)
                .intStatusID = 1
                .intCompanyID = GlobalCoID
            End With

            oAlert.AddSelEventParameterRow(udtAlertSel_EventParameter)
        End If

        ' Queues one item row per visible grid row, each with status 1 and the current company.
        For iRow As Integer = 0 To gvItem.RowCount - 1
            Dim udtAlertSel_EventItem As New clsAlertModule.AlertSelEventItemTable

            With udtAlertSel_EventItem
                .intAlertID = nAlertID
                ' ITEM_ID and ITEM_CODE come from the rows that cmdAddItem_Click imported from the
                ' item lookup.
                .intItemID = CInt(gvItem.GetRowCellValue(iRow, "ITEM_ID"))
                .strItemCode = CStr(gvItem.GetRowCellValue(iRow, "ITEM_CODE"))
                .intStatusID = 1
                .intCompanyID = GlobalCoID
            End With

            oAlert.AddSelEventItemRow(udtAlertSel_EventItem)
        Next iRow

        ' Recipients are queued the same way; USERID and EMAIL are read back from the cells set in
        ' AddAddress.
        For iRow As Integer = 0 To gvEmail.RowCount - 1
            Dim udtAlertSel_EventEmail As New clsAlertModule.AlertSelEventEmailTable

            With udtAlertSel_EventEmail
                .intAlertID = nAlertID
                .struserid = CStr(gvEmail.GetRowCellValue(iRow, "USERID"))
                .stremail = CStr(gvEmail.GetRowCellValue(iRow, "EMAIL"))
                .intStatusID = 1
                .intCompanyID = GlobalCoID
            End With


            oAlert.AddSelEventEmailRow(udtAlertSel_EventEmail)
        Next iRow

        ' Everything queued above is written for nAlertID in this single call. On failure, an
        ' error is shown and the method exits before the reload flag is set.
        If oAlert.SaveAlertSettings(oDBEngine, GlobalCoID, nAlertID) = True Then
            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0053, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0052, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        g_bNeedReloadAlert = True

    End Sub

    Private Sub gvEmail_ValidateRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles gvEmail.ValidateRow
        ' A negative handle belongs to the new-item row, which is skipped.
        If e.RowHandle < 0 Then Exit Sub

        ' A match in the master e-mail data only raises a notice and selects the row; e.Valid is
        ' left unchanged, so the row is still accepted.
        Dim filteredRows() As DataRow = AlertEmailMasterDataSet.Tables(0).Select("EMAIL_ADDRESS = " & SqlQuote(gvEmail.GetRowCellValue(e.RowHandle, "EMAIL").ToString) & " AND NAME = " & SqlQuote(gvEmail.GetRowCellValue(e.RowHandle, "USERID").ToString))
        If filteredRows.Length > 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0056, My.Resources.Msg_Title_DUPLICATE_VALUE, MessageBoxButtons.OK, MessageBoxIcon.Information)
            gvEmail.SelectRow(e.RowHandle)
            gvEmail.Focus()
        End If

        g_bNeedReloadAlert = False
    End Sub

    Private Sub cmdAddItem_Click(ByVal c As Object, ByVal e As System.EventArgs) Handles cmdAddItem.Click
        Dim xFrm As SearchItemResult
        xFrm = XtraFrmSearchItem.SearchItemResults(String.Empty, True, ItemType.Inventory)

        If xFrm.bStatus = True Then
            ' Each search rebuilds the lookup result from the item codes chosen in the search
            ' dialog.
            AlertItemBalLvlDS = New DataSet

            AlertItemBalLvlDS = Common.LookupItemLevelAndShelfLife(oDBEngine, GlobalCoID, xFrm.arrItemCode)

            ' An empty or missing lookup result shows a notice and leaves the item grid as it was.
            If AlertItemBalLvlDS Is Nothing OrElse AlertItemBalLvlDS.Tables.Count = 0 OrElse AlertItemBalLvlDS.Tables(0).Rows.Count = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0012, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            For i As Integer = 0 To AlertItemBalLvlDS.Tables(0).Rows.Count - 1
                ' Merges by ITEM_CODE, so an item already shown is not imported a second time.
                Dim filteredRows() As DataRow = sDisplayedItemCodesDS.Tables(0).Select("ITEM_CODE = " & SqlQuote(AlertItemBalLvlDS.Tables(0).Rows(i).Item("ITEM_CODE").ToString))
                If filteredRows.Length <= 0 Then
                    sDisplayedItemCodesDS.Tables(0).ImportRow(AlertItemBalLvlDS.Tables(0).Rows(i))
                End If
            Next

            ' The grid is unbound first and then rebound to a fresh view of the merged table, so
            ' the imported rows appear.
            gcItemDetails.DataSource = Nothing

            Dim m_dv As DataViewManager
            m_dv = New DataViewManager(sDisplayedItemCodesDS)
            Dim displayedItemCodesDv As DataView = m_dv.CreateDataView(sDisplayedItemCodesDS.Tables(0))

            gcItemDetails.DataSource = displayedItemCodesDv
            ModLibrary.SetGridProperty(gvItem, AppMsg.MSG0288, GlobalUser.UserID, GlobalCoID)
            g_bNeedReloadAlert = False

        End If

    End Sub

    Private Sub cmdDelete_Click(ByVal c As Object, ByVal e As System.EventArgs) Handles cmdDelete.Click

        ' An empty grid returns silently; with rows but no selection, the user gets a notice
        ' instead of the confirmation.
        If gvItem.RowCount = 0 Then Exit Sub

        Dim selectedRow() As Integer = gvItem.GetSelectedRows()

        If selectedRow.Length > 0 Then
            Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_0086, My.Resources.Msg_Title_DEL_EVENTS, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If result = DialogResult.No Then
                Exit Sub
            End If
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_0087, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Deletes the selected rows through the bound view, so they leave the table that later
        ' saves read from.
        gvItem.DeleteSelectedRows()
        gvItem.RefreshData()

        g_bNeedReloadAlert = False

    End Sub


    Private Sub cmdShowCustFormDP_Click(ByVal c As Object, ByVal e As System.EventArgs) Handles cmdShowCustFormDP.Click
        lycSummary.ShowCustomizationForm()
        lycSummary.CustomizationForm.StartPosition = FormStartPosition.CenterScreen
    End Sub

    Private Sub cmdShowCustForm_Click(ByVal c As Object, ByVal e As System.EventArgs) Handles cmdShowCustForm.Click
        lycMain.ShowCustomizationForm()
        lycMain.CustomizationForm.StartPosition = FormStartPosition.CenterScreen
    End Sub

    Private Sub FocusedRowDisplayInfo(ByVal c As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvAlertSum.FocusedRowChanged
        ' A negative handle means no alert is focused. The detail area drops back to the plain
        ' "Event" caption and every editing button is disabled.
        If gvAlertSum Is Nothing Or e.FocusedRowHandle < 0 Then
            lyEventDesc.Text = "Event"
            lyEventDesc.Visibility = LayoutVisibility.Always
            lyEventParameter.Visibility = LayoutVisibility.Never
            lyEmpty.Visibility = LayoutVisibility.Never
            Me.cmdAddItem.Enabled = False
            Me.cmdAddress.Enabled = False
            Me.cmdConfig.Enabled = False
            Me.cmdSave.Enabled = False
            Me.cmdDeleteEvent.Enabled = False
            Me.cmdDelete.Enabled = False
            Exit Sub
        End If

        If gvAlertSum.RowCount > 0 Then
            ' These two fields drive all later saves, activations and threshold formatting until
            ' the focused row changes.
            nAlertID = CInt(gvAlertSum.GetRowCellValue(e.FocusedRowHandle, "ALERT_ID"))
            sEventCode = gvAlertSum.GetRowCellValue(e.FocusedRowHandle, "EVENT_CODE").ToString
            AlertDetail()

        End If

    End Sub

    Private Sub chkActivateEvent_CheckedChanged(ByVal c As Object, ByVal e As System.EventArgs) Handles RepCheck.CheckedChanged

        ' Exits early when no alert row is focused or the focused row has an empty EVENT_CODE.
        If gvAlertSum.FocusedRowHandle < 0 Then Exit Sub

        If gvAlertSum.GetRowCellValue(gvAlertSum.FocusedRowHandle, "EVENT_CODE").ToString = "" Then Exit Sub

        oAlert = New clsAlertModule

        ' Activating requires the e-mail validation to pass. If it fails, the cell is reset to
        ' False and nothing is written to the database. Deactivating is written without any check.
        If CBool(gvAlertSum.GetRowCellValue(gvAlertSum.FocusedRowHandle, "ACTIVATE")) = True Then
            If ValidateEmailAddress() = False Then
                gvAlertSum.SetRowCellValue(gvAlertSum.FocusedRowHandle, "ACTIVATE", False)
            Else
                ' Uses nAlertID, which is set when a summary row gains focus.
                oAlert.UpdateAlertActivateStatusAndDateTime(oDBEngine, nAlertID, True)
            End If
        Else
            oAlert.UpdateAlertActivateStatusAndDateTime(oDBEngine, nAlertID, False)
        End If

    End Sub

    Private Sub RepActivateEvent_DisplayFormatChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RepCheck.EditValueChanged
        ' Posts the checkbox value into the ACTIVATE cell as soon as it changes, so code that
        ' reads the cell sees the new state.
        gvAlertSum.PostEditor()
    End Sub

    Private Sub txtParameter_Leave(ByVal c As Object, ByVal e As System.EventArgs) Handles txtParameter.Leave
        ' A blank value is left as is; SaveAllSettings treats blank as "no threshold".
        If txtParameter.Text.Trim = String.Empty Then
            Exit Sub
        End If

        ' Only PROMOTEXPIRY thresholds are reformatted. SaveAllSettings parses this text again
        ' with IsNumeric and CDbl, so LookupDataGridMaskFormat must produce text that still passes
        ' that check.
        If sEventCode = "PROMOTEXPIRY" And IsNumeric(txtParameter.Text.Trim) Then
            txtParameter.Text = Format(CDbl(txtParameter.Text.Trim), LookupDataGridMaskFormat)
        End If
    End Sub


End Class
