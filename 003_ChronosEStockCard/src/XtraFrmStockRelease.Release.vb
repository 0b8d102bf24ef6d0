' Turns the stock release form's header controls and grid rows into one stock release transaction
' and saves it through clsStockRelease. Both save buttons follow the same path: validate input,
' take a new transaction number from the sequence, build one master row from the header controls,
' add one detail row per grid row not marked deleted, then call Save and act on its result code.
' They differ in the flag passed to Save, in which results count as success, and in what happens
' afterwards. The history button opens a grid report named StockRelease covering the last week,
' and two other buttons open the customisation view for either of two layouts.
Imports DevExpress.XtraEditors


Partial Public Class XtraFrmStockRelease
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Rebuilt from scratch on every save click, so rows from an earlier save never carry over. The
    ''' pick-release path also reads ConfirmOUTResult from this instance after Save to get its error
    ''' text.
    ''' </summary>
    Dim MyStockRelease As clsStockRelease

#Region " Save Function "
    ''' <summary>
    ''' Saves the form as a plain release. Every exit path, including the Catch, puts the cursor
    ''' back to Default, so any new early return must do the same. Only InsertSuccess counts as
    ''' success here: a result that no Case lists, such as NoError, ends the method silently with no
    ''' message and no reload.
    ''' </summary>
    Private Sub cmdRelease_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRelease.Click
        Dim intSave As Integer
        Dim intTxnNo As Integer

        Try
            Me.Cursor = Cursors.WaitCursor

            ' Nothing is read from the controls until validation passes, and no sequence number is
            ' taken for invalid input.
            If Not ValidateAllInput() Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' The number is fetched first because the master row and every detail row carry it.
            ' Zero or a negative value is treated as a failure and stops the save before any row
            ' is built.
            intTxnNo = GetSeqByName(gb_DBName, "StockReleaseTxnNo", gi_CompanyID, Nothing)
            If intTxnNo <= 0 Then
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_0025, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If


            '===>>>>> Add Sale Header <<<<<===
            MyStockRelease = New clsStockRelease

            Dim drMaster As New clsStockRelease.StockReleaseTable
            drMaster.intTxnNo = intTxnNo

            drMaster.strCreatorUserID = ActiveUser.UserID
            ' The creation time comes from GetServerDateTime, not the local clock.
            drMaster.strCreatorDatetime = GetServerDateTime()
            drMaster.intCompanyID = gi_CompanyID
            drMaster.strTxnStatusID = TxnStatus.FinalSave
            drMaster.strRemark = memoRRmk.Text.Trim()

            drMaster.StrReserveCol1 = txtRReserveCol1.Text.Trim
            drMaster.StrReserveCol2 = txtRReserveCol2.Text.Trim
            drMaster.StrReserveCol3 = txtRReserveCol3.Text.Trim
            drMaster.StrReserveCol4 = txtRReserveCol4.Text.Trim
            drMaster.StrReserveCol5 = txtRReserveCol5.Text.Trim
            drMaster.StrReserveCol6 = txtRReserveCol6.Text.Trim
            drMaster.StrReserveCol7 = txtRReserveCol7.Text.Trim
            drMaster.StrReserveCol8 = txtRReserveCol8.Text.Trim
            drMaster.bReserveCol9 = chkRReserveCol9.Checked
            drMaster.bReserveCol10 = chkRReserveCol10.Checked
            ' A blank date box stores Nothing. Otherwise the text is parsed with CDate and
            ' rendered again in gs_DateFormat. Text that CDate cannot parse throws, which lands in
            ' the Catch and shows the exception message instead of saving.
            If Not dtpRReserveCol11.Text.Trim = String.Empty Then
                drMaster.dtReserveCol11 = Format(CDate(dtpRReserveCol11.Text), gs_DateFormat)
            Else
                drMaster.dtReserveCol11 = Nothing
            End If

            If Not dtpRReserveCol12.Text.Trim = String.Empty Then
                drMaster.dtReserveCol12 = Format(CDate(dtpRReserveCol12.Text), gs_DateFormat)
            Else
                drMaster.dtReserveCol12 = Nothing
            End If
            ' A blank spin edit is stored as 0. When its text is not blank, the control's Value is
            ' converted, so the stored number follows Value rather than the typed text.
            If Not spnRReserveCol13.Text.Trim = String.Empty Then
                drMaster.dblReserveCol13 = Convert.ToDouble(spnRReserveCol13.Value)
            Else
                drMaster.dblReserveCol13 = 0
            End If

            If Not spnRReserveCol14.Text.Trim = String.Empty Then
                drMaster.dblReserveCol14 = Convert.ToDouble(spnRReserveCol14.Value)
            Else
                drMaster.dblReserveCol14 = 0
            End If

            drMaster.strReserveCol15 = memoRReserveCol15.Text.Trim


            MyStockRelease.AddMasterRow(drMaster)


            '===>>>>> Add Sale Detail[i] <<<<<===
            Dim index As Integer
            ' One detail row is added per kept grid row. For example, a grid of three rows with
            ' one marked Deleted produces two detail rows, all tied to the same intTxnNo.
            For index = 0 To gv.RowCount - 1

                '===>>>>> Check Item is Deleting <<<<<===
                Dim strItemStatusID As String = gv.GetRowCellValue(index, "col_ItemStatus").ToString
                If strItemStatusID <> ItemStatus.Deleted Then
                    Dim drDetails As New clsStockRelease.StockReleaseDetailsTable

                    drDetails.intTxnNo = intTxnNo
                    drDetails.intReserveID = CType(gv.GetRowCellValue(index, "col_ReserveID"), Integer)
                    drDetails.intReserveNo = CType(gv.GetRowCellValue(index, "col_ReserveNo"), Integer)
                    drDetails.strItemCode = gv.GetRowCellValue(index, "col_ItemCode").ToString
                    drDetails.strItemDesc = gv.GetRowCellValue(index, "col_ItemDesc").ToString
                    drDetails.strSerialNo = gv.GetRowCellValue(index, "col_SerialNo").ToString
                    drDetails.strLocationCode = gv.GetRowCellValue(index, "col_LocCode").ToString
                    ' An empty quantity cell is saved as 0. A non-empty cell is converted with
                    ' CType, so a value that cannot become a Double throws into the Catch.
                    If Not gv.GetRowCellValue(index, "col_ReserveQty").ToString = String.Empty Then
                        drDetails.dblReserveQty = CType(gv.GetRowCellValue(index, "col_ReserveQty"), Double)
                    Else
                        drDetails.dblReserveQty = 0
                    End If
                    If Not gv.GetRowCellValue(index, "col_ReleaseQty").ToString = String.Empty Then
                        drDetails.dblReleaseQty = CType(gv.GetRowCellValue(index, "col_ReleaseQty"), Double)
                    Else
                        drDetails.dblReleaseQty = 0
                    End If
                    drDetails.strUOM = gv.GetRowCellValue(index, "col_UOM").ToString
                    drDetails.strItemRemark = gv.GetRowCellValue(index, "col_ItemRemark").ToString
                    drDetails.strTxnTask = gv.GetRowCellValue(index, "colTxnTask").ToString
                    ' Every row written is stamped Active whatever its grid status was, since
                    ' deleted rows were already skipped above.
                    drDetails.strItemStatusID = ItemStatus.Active

                    MyStockRelease.AddDetailsRow(drDetails)
                End If
            Next

            '===>>>>> Save and Reset Form <<<<<===
            intSave = MyStockRelease.Save(gb_DBName, gi_CompanyID, False)

            ' False marks a plain release; the pick-release button passes True. Lock, data and
            ' general errors say that the save failed.
            Select Case intSave
                Case SaveResult.InsertSuccess
                    ' txtTxnNo is set before LoadData runs, and both happen only on a successful
                    ' insert.
                    txtTxnNo.Text = intTxnNo
                    LoadData()
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_0017, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)

                ' These results show the generic save-failed message and then fall through to
                ' reset the cursor, unlike StockMinLevelError, which exits on its own.
                Case SaveResult.LockRecordChangedError,
                     SaveResult.LockModuleError,
                     SaveResult.LockSettingError,
                     SaveResult.LockPeriodError,
                     SaveResult.DeleteError,
                     SaveResult.DataIncompleteError,
                     SaveResult.DataError,
                     SaveResult.GeneralError,
                     SaveResult.DataDuplicationError,
                     SaveResult.DateAlreadyHaveDataError
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_SAVE_FAILED, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

                Case SaveResult.StockMinLevelError
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_0019, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.Cursor = Cursors.Default
                    Exit Sub
            End Select

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the same rows as cmdRelease_Click, but Save is called with True, and success covers
    ''' both NoError and InsertSuccess. Any change to how the header or detail rows are built must
    ''' be made in both handlers, or the two buttons will save different data.
    ''' </summary>
    Private Sub cmdPickRls_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPickRls.Click
        Dim intSave As Integer
        Dim intTxnNo As Integer

        Try
            Me.Cursor = Cursors.WaitCursor

            If Not ValidateAllInput() Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            intTxnNo = GetSeqByName(gb_DBName, "StockReleaseTxnNo", gi_CompanyID, Nothing)
            If intTxnNo <= 0 Then
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_0025, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            '===>>>>> Add Sale Header <<<<<===
            MyStockRelease = New clsStockRelease

            Dim drMaster As New clsStockRelease.StockReleaseTable
            drMaster.intTxnNo = intTxnNo
            drMaster.strCreatorUserID = ActiveUser.UserID
            drMaster.strCreatorDatetime = GetServerDateTime()
            drMaster.intCompanyID = gi_CompanyID
            drMaster.strTxnStatusID = TxnStatus.FinalSave
            drMaster.strRemark = memoRRmk.Text.Trim()

            drMaster.StrReserveCol1 = txtRReserveCol1.Text.Trim
            drMaster.StrReserveCol2 = txtRReserveCol2.Text.Trim
            drMaster.StrReserveCol3 = txtRReserveCol3.Text.Trim
            drMaster.StrReserveCol4 = txtRReserveCol4.Text.Trim
            drMaster.StrReserveCol5 = txtRReserveCol5.Text.Trim
            drMaster.StrReserveCol6 = txtRReserveCol6.Text.Trim
            drMaster.StrReserveCol7 = txtRReserveCol7.Text.Trim
            drMaster.StrReserveCol8 = txtRReserveCol8.Text.Trim
            drMaster.bReserveCol9 = chkRReserveCol9.Checked
            drMaster.bReserveCol10 = chkRReserveCol10.Checked
            If Not dtpRReserveCol11.Text.Trim = String.Empty Then
                drMaster.dtReserveCol11 = Format(CDate(dtpRReserveCol11.Text), gs_DateFormat)
            Else
                drMaster.dtReserveCol11 = Nothing
            End If

            If Not dtpRReserveCol12.Text.Trim = String.Empty Then
                drMaster.dtReserveCol12 = Format(CDate(dtpRReserveCol12.Text), gs_DateFormat)
            Else
                drMaster.dtReserveCol12 = Nothing
            End If
            If Not spnRReserveCol13.Text.Trim = String.Empty Then
                drMaster.dblReserveCol13 = Convert.ToDouble(spnRReserveCol13.Value)
            Else
                drMaster.dblReserveCol13 = 0
            End If

            If Not spnRReserveCol14.Text.Trim = String.Empty Then
                drMaster.dblReserveCol14 = Convert.ToDouble(spnRReserveCol14.Value)
            Else
                drMaster.dblReserveCol14 = 0
            End If

            drMaster.strReserveCol15 = memoRReserveCol15.Text.Trim

            MyStockRelease.AddMasterRow(drMaster)

            '===>>>>> Add Sale Detail[i] <<<<<===
            Dim index As Integer
            For index = 0 To gv.RowCount - 1

                '===>>>>> Check Item is Deleting <<<<<===
                Dim strItemStatusID As String = gv.GetRowCellValue(index, "col_ItemStatus").ToString
                If strItemStatusID <> ItemStatus.Deleted Then
                    Dim drDetails As New clsStockRelease.StockReleaseDetailsTable

                    drDetails.intTxnNo = intTxnNo
                    drDetails.intReserveID = CType(gv.GetRowCellValue(index, "col_ReserveID"), Integer)
                    drDetails.intReserveNo = CType(gv.GetRowCellValue(index, "col_ReserveNo"), Integer)
                    drDetails.strItemCode = gv.GetRowCellValue(index, "col_ItemCode").ToString
                    drDetails.strItemDesc = gv.GetRowCellValue(index, "col_ItemDesc").ToString
                    drDetails.strSerialNo = gv.GetRowCellValue(index, "col_SerialNo").ToString
                    drDetails.strLocationCode = gv.GetRowCellValue(index, "col_LocCode").ToString
                    If Not gv.GetRowCellValue(index, "col_ReserveQty").ToString = String.Empty Then
                        drDetails.dblReserveQty = CType(gv.GetRowCellValue(index, "col_ReserveQty"), Double)
                    Else
                        drDetails.dblReserveQty = 0
                    End If
                    If Not gv.GetRowCellValue(index, "col_ReleaseQty").ToString = String.Empty Then
                        drDetails.dblReleaseQty = CType(gv.GetRowCellValue(index, "col_ReleaseQty"), Double)
                    Else
                        drDetails.dblReleaseQty = 0
                    End If
                    drDetails.strUOM = gv.GetRowCellValue(index, "col_UOM").ToString
                    drDetails.strItemRemark = gv.GetRowCellValue(index, "col_ItemRemark").ToString
                    drDetails.strTxnTask = gv.GetRowCellValue(index, "colTxnTask").ToString
                    drDetails.strItemStatusID = ItemStatus.Active

                    MyStockRelease.AddDetailsRow(drDetails)
                End If
            Next

            '===>>>>> Save and Reset Form <<<<<===
            intSave = MyStockRelease.Save(gb_DBName, gi_CompanyID, True)

            Select Case intSave
                ' Unlike the plain release, this message does not end the method. The reload and
                ' label-print enabling after End Select run for these results and for any result
                ' no Case lists.
                Case SaveResult.NoError, SaveResult.InsertSuccess
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_0085, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)

                Case SaveResult.LockRecordChangedError,
                     SaveResult.LockModuleError,
                     SaveResult.LockSettingError,
                     SaveResult.LockPeriodError,
                     SaveResult.DeleteError,
                     SaveResult.DataIncompleteError,
                     SaveResult.DataError,
                     SaveResult.GeneralError,
                     SaveResult.DataDuplicationError,
                     SaveResult.DateAlreadyHaveDataError

                    ' The error text comes from the ConfirmOUTResult on the same clsStockRelease
                    ' instance that ran Save, not from the resources. Each of these results exits,
                    ' so the new number is never shown.
                    XtraMessageBox.Show(Me.LookAndFeel, MyStockRelease.ConfirmOUTResult.strMsg, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.Cursor = Cursors.Default
                    Exit Sub
                Case SaveResult.StockMinLevelError
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_0019, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.Cursor = Cursors.Default
                    Exit Sub
            End Select

            '===>>>>> View New Record and Disabled Save Button <<<<<===
            txtTxnNo.Text = intTxnNo
            LoadData()
            ' Label printing is enabled only after a pick release gets past the error Cases; the
            ' plain release never enables it.
            cmdPrintLbl.Enabled = True

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Both filter strings below hold the same range, from seven days before today to today with
    ''' both bounds included, which is eight calendar days. They use the local clock through Now,
    ''' not the server time.
    ''' </summary>
    Private Sub cmdHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHistory.Click
        Dim uc As XtraUserctrlGC
        Dim frmReport As XtraFrmReportSub
        Dim strDateFrom As String
        Dim strDateTo As String

        ' Each date is wrapped in # signs, and the two bounds are joined with AND to form a filter
        ' expression passed as text to RunReportSR001.
        strDateFrom = "" & _
            ">=#" & Format(Now.Date.AddDays(-7), gs_DateFormat) & "#" & _
            " AND " & _
            "<=#" & Format(Now.Date, gs_DateFormat) & "#"

        strDateTo = "" & _
            ">=#" & Format(Now.Date.AddDays(-7), gs_DateFormat) & "#" & _
            " AND " & _
            "<=#" & Format(Now.Date, gs_DateFormat) & "#"

        ' The report is run on the user control before it is handed over. The report form then
        ' receives the control's own grid and view, so it works on the data already loaded.
        uc = New XtraUserctrlGC("StockRelease", True, True)
        uc.Dock = DockStyle.Fill
        uc.RunReportSR001(strDateFrom, strDateTo)

        frmReport = New XtraFrmReportSub
        frmReport.gc = uc.gc
        frmReport.gv = uc.gv
        frmReport.ReportName = "StockRelease"
        frmReport.ReportType = "GridControlReport"
        frmReport.pnlViewer.Controls.Clear()
        frmReport.pnlViewer.Controls.Add(uc)
        frmReport.StartPosition = FormStartPosition.CenterScreen
        ' The title repeats the two dates used in the filters, so changing the range above means
        ' changing it here too.
        frmReport.Text = My.Resources.String_FrmStkReserve_XtraFrmReportSub_Text & " " & Format(Now.Date.AddDays(-7), gs_DateFormat) & My.Resources.String_COM_to_Text & " " & Format(Now.Date, gs_DateFormat) & ""
        frmReport.WindowState = FormWindowState.Maximized
        frmReport.ShowDialog()
        ' ShowDialog blocks until the report closes, so Dispose runs only after the user is done
        ' with it.
        frmReport.Dispose()
    End Sub

    'DP
    Private Sub cmdShowCustFormDP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShowCustFormDP.Click
        ' The layout's Tag is set to FormName before CustomisedForm_Show is called, so the form
        ' name is already on the layout during that call. The main-layout handler below follows
        ' the same order.
        lycRDockPanel.Tag = FormName
        CustomisedForm_Show(lycRDockPanel, cmdShowCustFormDP, FormName)
    End Sub

    Private Sub cmdShowCustForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShowCustForm.Click
        lycMain.Tag = FormName
        CustomisedForm_Show(lycMain, cmdShowCustForm, FormName)
    End Sub


End Class
