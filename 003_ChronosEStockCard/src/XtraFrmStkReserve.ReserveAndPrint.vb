' Handles the buttons and combo events of the stock reserve form: viewing recent reserve history,
' printing the current list, saving a reservation and printing labels for it. cmdReserve_Click
' validates the input, takes a new sequence number and writes one header plus one detail row per
' ticked row through clsStockReserve, with that number as intTxnNo on all of them. A successful
' save puts the number into txtTxnNo and enables cmdPrintLbl, and cmdPrintLbl_Click later sends
' that number with each label as strResNum. Each handler that sets the wait cursor restores the
' default cursor on every exit path, including errors.
Imports Chronos.Common.Data
Imports Chronos.EStockCard.LIB
Imports Chronos.Common
Imports Chronos.EStockCard.XtraUserctrlGC
Imports Chronos.EStockCard.XtraFrmCommonSearch
Imports DevExpress.XtraEditors

Partial Public Class XtraFrmStkReserve
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Other Events/Procedure/Function "

    Private Sub cmdHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHistory.Click
        ' Each string joins the date seven days before today and today's date, both formatted with
        ' strDateFormat, and RunReportSR001 receives them as its two range arguments.
        Dim strStartDate As String = "" & Format(Now.Date.AddDays(-7), strDateFormat) & "" & Format(Now.Date, strDateFormat) & ""
        Dim strEndDate As String = "" & Format(Now.Date.AddDays(-7), strDateFormat) & "" & Format(Now.Date, strDateFormat) & ""
        Dim uc As New XtraUserctrlGC(clsDocSigningHeader.SRM001, True, True)
        uc.Dock = Windows.Forms.DockStyle.Fill
        ' The report is run while uc is still detached, so its data is loaded before the control
        ' is placed in the viewer panel.
        uc.RunReportSR001(strStartDate, strEndDate)

        Dim frm As New XtraFrmReportSub
        ' frm gets the same gc and gv references that uc holds, so it works with the objects uc
        ' displays rather than with separate ones.
        frm.gc = uc.gc
        frm.gv = uc.gv

        frm.ReportName = clsDocSigningHeader.SRM001
        ' This is a format pattern with two placeholders, not finished text.
        frm.ReportType = "{0} {1}"
        ' Clearing first leaves uc as the only control in the viewer panel.
        frm.pnlViewer.Controls.Clear()
        frm.pnlViewer.Controls.Add(uc)
        ' The caption joins a resource prefix, the date seven days back, the resource "to" text
        ' and today's date.
        frm.Text = My.Resources.String_FrmStkReserve_XtraFrmReportSub_Text & "{0}" & Format(Now.Date.AddDays(-7), strDateFormat) & My.Resources.String_COM_to_Text & "" & Format(Now.Date, strDateFormat) & ""
        frm.StartPosition = FormStartPosition.CenterScreen
        frm.WindowState = FormWindowState.Maximized
        ' ShowDialog is modal, so this handler does not return until the report window is closed.
        frm.ShowDialog()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' Closing goes through the main form's tab close handler with this form as sender, so the
        ' tab is handled there rather than by closing this form directly.
        m_frmMain.XtraTabControlMain_CloseButtonClick(Me, e)
    End Sub

    Private Sub cmdPrintList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintList.Click
        ' Both checks must pass before ReportPrepare runs: an empty list gives a warning and
        ' unavailable printing gives an error, and either ends the handler.
        If gv.RowCount = 0 Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_0012, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If gc.IsPrintingAvailable = False Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_0024, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Call ReportPrepare(gc, strStockCtrlOperationTable.SR, strStockCtrlOperationSubTable.SRD, False, False)
    End Sub

    Private Sub cmdReserve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReserve.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' chkData decides whether the form is complete; on failure nothing is allocated or
            ' saved.
            If chkData() = False Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            ' The sequence is taken before anything is saved, and a value of zero or less is
            ' treated as failure. The same number becomes intTxnNo on the header and on every
            ' detail row, which is what ties them together.
            Dim intSeq As Integer = Common.GetSeqByName(objGB, strStockCtrlOperationTable.SR, strCompCode, Nothing)
            If intSeq <= 0 Then
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_0006, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            ' A fresh clsStockReserve for each click keeps rows from an earlier reserve from being
            ' saved again.
            objSR = New clsStockReserve
            Dim strRowSR As New clsStockReserve.StockReserveTable
            strRowSR.intTxnNo = intSeq
            strRowSR.strCreatorUserID = objUserInfo.UserID
            ' The literal text "sysdate" is stored here, not a time read from the client clock.
            strRowSR.strCreatorDatetime = "sysdate"
            strRowSR.intCompanyID = strCompCode
            ' Every new header gets the fixed status 3, and each detail row below gets the fixed
            ' status 5.
            strRowSR.strTxnStatusID = 3
            strRowSR.strRemark = memRmk.Text.Trim
            strRowSR.strCustomerID = cboCustomerID.Text.Trim
            strRowSR.StrReserveCol1 = txtReserveCol1.Text.Trim
            strRowSR.StrReserveCol2 = txtReserveCol2.Text.Trim
            strRowSR.StrReserveCol3 = txtReserveCol3.Text.Trim
            strRowSR.StrReserveCol4 = txtReserveCol4.Text.Trim
            strRowSR.StrReserveCol5 = txtReserveCol5.Text.Trim
            strRowSR.StrReserveCol6 = txtReserveCol6.Text.Trim
            strRowSR.StrReserveCol7 = txtReserveCol7.Text.Trim
            strRowSR.StrReserveCol8 = txtReserveCol8.Text.Trim
            strRowSR.bReserveCol9 = chkReserveCol9.Checked
            strRowSR.bReserveCol10 = chkReserveCol10.Checked
            ' Blank date text stores Nothing; otherwise CDate parses the text and Format rewrites
            ' it in strDateFormat. Text that CDate cannot parse throws and ends in the Catch
            ' message with nothing saved.
            If dtpReserveCol11.Text.Trim <> String.Empty Then
                strRowSR.dtReserveCol11 = Format(CDate(dtpReserveCol11.Text), strDateFormat)
            Else
                strRowSR.dtReserveCol11 = Nothing
            End If
            If dtpReserveCol12.Text.Trim <> String.Empty Then
                strRowSR.dtReserveCol12 = Format(CDate(dtpReserveCol12.Text), strDateFormat)
            Else
                strRowSR.dtReserveCol12 = Nothing
            End If
            ' A blank spin edit stores 0; otherwise its Value is converted to Double.
            If spnReserveCol13.Text.Trim <> String.Empty Then
                strRowSR.dblReserveCol13 = Convert.ToDouble(spnReserveCol13.Value)
            Else
                strRowSR.dblReserveCol13 = 0
            End If
            If spnReserveCol14.Text.Trim <> String.Empty Then
                strRowSR.dblReserveCol14 = Convert.ToDouble(spnReserveCol14.Value)
            Else
                strRowSR.dblReserveCol14 = 0
            End If
            strRowSR.strReserveCol15 = memoReserveCol15.Text.Trim

            objSR.AddMasterRow(strRowSR)
            ' Every row is visited, but only rows whose Chk cell converts to the text "True"
            ' become detail rows. A cell that holds Nothing makes ToString throw, and the save is
            ' abandoned through the Catch block.
            For intRow As Integer = 0 To gv.RowCount - 1
                If CType(gv.GetRowCellValue(intRow, "Chk"), Object).ToString = "True" Then
                    Dim strRowSRD As New clsStockReserve.StockReserveDetailsTable
                    strRowSRD.intTxnNo = intSeq
                    strRowSRD.strItemCode = CType(gv.GetRowCellValue(intRow, "strItemCode"), Object).ToString
                    strRowSRD.strItemDesc = CType(gv.GetRowCellValue(intRow, "strItemDesc"), Object).ToString
                    strRowSRD.strSerialNo = CType(gv.GetRowCellValue(intRow, "strSerialNo"), Object).ToString
                    strRowSRD.strLocationCode = CType(gv.GetRowCellValue(intRow, "strLocationCode"), Object).ToString
                    ' An empty quantity text stores 0; otherwise the raw cell value is assigned
                    ' and converted implicitly to the field's type.
                    If CType(gv.GetRowCellValue(intRow, "dblAvailableQty"), Object).ToString <> String.Empty Then
                        strRowSRD.dblAvailableQty = CType(gv.GetRowCellValue(intRow, "dblAvailableQty"), Object)
                    Else
                        strRowSRD.dblAvailableQty = 0
                    End If
                    If CType(gv.GetRowCellValue(intRow, "ReservedQtyB"), Object).ToString <> String.Empty Then
                        strRowSRD.dblReserveQty = CType(gv.GetRowCellValue(intRow, "ReservedQtyB"), Object)
                    Else
                        strRowSRD.dblReserveQty = 0
                    End If
                    strRowSRD.strUOM = CType(gv.GetRowCellValue(intRow, "strUOM"), Object).ToString
                    strRowSRD.strItemRemark = CType(gv.GetRowCellValue(intRow, "strItemRemark"), Object).ToString
                    ' strTxnTask takes the row's strItemStatusID cell, while strItemStatusID
                    ' itself is set to the fixed value 5.
                    strRowSRD.strTxnTask = CType(gv.GetRowCellValue(intRow, "strItemStatusID"), Object).ToString
                    strRowSRD.strItemStatusID = 5

                    objSR.AddDetailsRow(strRowSRD)
                End If
            Next

            ' When the save fails the form is left as entered, so the user can retry without
            ' typing everything again.
            If objSR.Save(objGB, strCompCode) = True Then
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_0004, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_0005, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            ' The number is written before clearForm runs, and cmdPrintLbl_Click later reads
            ' txtTxnNo for strResNum. Label printing is enabled only after a successful save.
            Me.txtTxnNo.Text = intSeq
            Call clearForm()
            cmdPrintLbl.Enabled = True
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            XtraMessageBox.Show(Me.LookAndFeel, ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmdShowCustForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShowCustForm.Click
        ' The Tag is set to "1" before the layout control and its button are passed to
        ' ShowCustForm; the handler below does the same for the dock panel layout.
        lycMain.Tag = "1"
        ShowCustForm(lycMain, cmdShowCustForm, "")
    End Sub

    Private Sub cmdShowCustFormDP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShowCustFormDP.Click
        lycDockPanel1.Tag = "1"
        ShowCustForm(lycDockPanel1, cmdShowCustFormDP, "")
    End Sub

    Private Sub cmdCustomerFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCustomerFilter.Click

        ' Only a search that returns exactly one code is applied. Zero or several codes leave the
        ' combo unchanged.
        Dim objCommSearch As SearchRecordResult = XtraFrmCommonSearch.SearchRecordResults(clsDocSigningHeader.CustomerSearchName, clsDocSigningHeader.Common_Search_Form_Section_CrCD, False)
        If objCommSearch.arrCode.Count = 1 Then
            ' EditValue is cleared and the code is shown as NullText, so the combo displays the
            ' code without holding it as its value.
            Me.cboCustomerID.EditValue = Nothing
            Me.cboCustomerID.Properties.NullText = objCommSearch.arrCode.Item(0).ToString()
        End If

    End Sub


    Private Sub cboCustomerID_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCustomerID.EditValueChanged
        ' Any change of the combo's value empties strCustomerCode, including the reset made in
        ' cmdCustomerFilter_Click when the value really changes.
        strCustomerCode = ""
    End Sub

    Private Sub cboCustomerID_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCustomerID.Enter
        ' CBoxKeyPressEvent runs each time the combo gains focus.
        CBoxKeyPressEvent()
    End Sub

    Private Sub cmdPrintLbl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintLbl.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            For intRow As Integer = 0 To gv.RowCount - 1
                ' In VB a Nothing cell converts to False or 0, so such rows are skipped. Because
                ' And evaluates both sides, RESERVE is converted even on unticked rows, and text
                ' that is not numeric throws into the outer Catch.
                If CType(gv.GetRowCellValue(intRow, "Chk"), Boolean) = True And CType(gv.GetRowCellValue(intRow, "RESERVE"), Double) <> 0 Then
                    Dim strValue As New Collections.Specialized.NameValueCollection
                    ' Each printed row gets a new collection, and Set replaces any earlier value
                    ' under a key. Lookups go by key name, so the order of the calls does not
                    ' matter.
                    strValue.Set("intTxnNo", CType(gv.GetRowCellValue(intRow, "txtTxnNo"), Object).ToString.Trim)
                    ' The intSeq key is filled from the cHECKREF column, not from the sequence
                    ' taken in cmdReserve_Click.
                    strValue.Set("intSeq", CType(gv.GetRowCellValue(intRow, "cHECKREF"), Object).ToString.Trim)
                    strValue.Set("strCustomerID", CType(gv.GetRowCellValue(intRow, "Customer"), Object).ToString.Trim)
                    strValue.Set("strItemCode", CType(gv.GetRowCellValue(intRow, "cHECKitemcode"), Object).ToString.Trim)
                    strValue.Set("strItemDesc", CType(gv.GetRowCellValue(intRow, "DESCRIPTION"), Object).ToString.Trim)
                    strValue.Set("strProdSegment", CType(gv.GetRowCellValue(intRow, "ItemSegmentColumn1"), Object).ToString.Trim)
                    strValue.Set("strPolicySegment", CType(gv.GetRowCellValue(intRow, "ItemSegmentColumn2"), Object).ToString.Trim)
                    strValue.Set("strClassSegment", CType(gv.GetRowCellValue(intRow, "ItemSegmentColumn3"), Object).ToString.Trim)
                    strValue.Set("strToneSegment", CType(gv.GetRowCellValue(intRow, "ItemSegmentColumn4"), Object).ToString.Trim)
                    strValue.Set("strSeasonSegment", CType(gv.GetRowCellValue(intRow, "ItemSegmentColumn5"), Object).ToString.Trim)
                    strValue.Set("strSerialNoSegment", CType(gv.GetRowCellValue(intRow, "ItemSegmentColumn6"), Object).ToString.Trim)
                    strValue.Set("strMaterialSegment", CType(gv.GetRowCellValue(intRow, "ItemSegmentColumn7"), Object).ToString.Trim)
                    strValue.Set("strClarity", CType(gv.GetRowCellValue(intRow, "ItemSegmentColumn8"), Object).ToString.Trim)
                    strValue.Set("strCut", CType(gv.GetRowCellValue(intRow, "ItemSegmentColumn9"), Object).ToString.Trim)
                    strValue.Set("strRetailPrice", CType(gv.GetRowCellValue(intRow, "ItemSegmentColumn11"), Object).ToString.Trim)
                    strValue.Set("strManuItemCodeSegment", CType(gv.GetRowCellValue(intRow, "ItemSegmentColumn10"), Object).ToString.Trim)
                    ' The print date, reservation number and user come from the form and session
                    ' rather than the row, so they are the same on every label printed in one
                    ' click.
                    strValue.Set("strPrintDate", Format(Today, strDateFormat))
                    strValue.Set("strResNum", txtTxnNo.Text.Trim)
                    strValue.Set("strPrintedUserID", objUserInfo.UserID)
                    Dim objPrintLabelInfo As New clsPrintLabelInfo
                    Dim objLabelPrintingEngine As New clsLabelPrintingEngine
                    objPrintLabelInfo.intCompanyID = strCompCode
                    objPrintLabelInfo.strOperation = strMrk_Op_CodeTable.strScan_LIT
                    objPrintLabelInfo.PreviewOnly = False 'This Boolean control show the DevExpress Report "Preview" or "SetupPrinter"
                    objPrintLabelInfo.PrintValue = strValue
                    ' The connection is opened for each row, and the Finally block closes it even
                    ' when Exit Sub leaves from inside the Select.
                    objGB.OpenDB()
                    Try
                        ' Each listed failure status shows its own message and stops the whole
                        ' loop, so rows after the failing one are not printed, while labels
                        ' already sent stay printed. Any status not listed lets the loop go on to
                        ' the next row.
                        Select Case objLabelPrintingEngine.PrintLabelByName(objGB, objPrintLabelInfo)
                            Case clsLabelPrintingEngine.PrintStatus.DefaultPrinterNotFound
                                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_TOOLS_DEFAULT_PRINTER_NOT_FOUND, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            Case clsLabelPrintingEngine.PrintStatus.InvalidLabelName
                                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_TOOLS_INVALID_LABEL_NAME, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            Case clsLabelPrintingEngine.PrintStatus.InvalidPrinter
                                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_TOOLS_INVALID_PRINTER, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            Case clsLabelPrintingEngine.PrintStatus.LabelFormatRecordEmpty
                                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_TOOLS_LABEL_INFO_EMPTY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            Case clsLabelPrintingEngine.PrintStatus.NoRelationForLabel
                                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_TOOLS_NO_LABEL_FOR_OPERATION, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            Case clsLabelPrintingEngine.PrintStatus.PrinterNotFound
                                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_TOOLS_PRINTER_NOT_FOUND, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            Case clsLabelPrintingEngine.PrintStatus.PrintLabelInfoIsEmpty
                                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_TOOLS_PRINT_LABEL_INFO_EMPTY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            Case clsLabelPrintingEngine.PrintStatus.PrintValueListIsEmpty
                                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_TOOLS_NO_INFO_FOR_PRINT, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            Case clsLabelPrintingEngine.PrintStatus.RPCServerNotOn
                                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_TOOLS_REMOTE_PRINT_DOWN, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Me.Cursor = Cursors.Default
                                Exit Sub
                        End Select
                    Finally
                        objGB.CloseDB()
                    End Try
                End If

            Next
            ' The cursor goes back to normal only after every qualifying row has been printed.
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' Exceptions from PrintLabelByName pass through the inner Finally, which closes the
            ' connection, before they reach this Catch.
            Me.Cursor = Cursors.Default
            XtraMessageBox.Show(Me.LookAndFeel, ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub

#End Region

End Class
