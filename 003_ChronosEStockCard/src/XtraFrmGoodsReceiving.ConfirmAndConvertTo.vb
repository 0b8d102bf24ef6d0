' Confirms a goods receiving document and offers to convert it into a goods return. ConfirmTxn
' drives the flow: it calls VerifyReceivedQty, which calls UpdateQtyStatus, ReceivedQtyMatch and
' the location and transaction-limit checks. It then checks that the document is still open and
' passes a ConfirmInfo to clsNewGoodsReceiving.ConfirmTxn. On success, the status box, the grid
' statuses (from the returned dataset), the left-hand list and the convert-to info are refreshed
' in that order. m_lngGoodsReceivingTxnNo and m_strTxnNo identify the current document for the
' confirm, revision and attachment calls.
Imports WER = DevExpress.XtraReports.UI
Imports DevExpress.XtraReports.UI
Imports System.Drawing.Printing
Imports DevExpress.XtraReports.Parameters
Imports System.Text
Imports System.Data.SqlClient
Imports Chronos.EStockCard.ProductModule
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils

Partial Public Class XtraFrmGoodsReceiving
    Inherits DevExpress.XtraEditors.XtraForm

    ' Declare non Static variable 
    Private m_lngGoodsReceivingTxnNo As Int32
    ''' <summary>
    ''' Document number of the loaded goods receiving. It is sent with the numeric transaction
    ''' number in the confirm, revision and attachment requests.
    ''' </summary>
    Private m_strTxnNo As String

    ''' <summary>
    ''' Builds a temporary table from grid rows whose budget GUID cell is empty. For each of those
    ''' rows, it sums column 5196 over all grid rows whose budget GUID matches that row's 11374
    ''' value. It compares the sum with the stored budget quantity and writes the budget status.
    ''' Example with dDecimal 2: budget 10 and sum 10 gives completed, sum 6 gives
    ''' partial_completed, sum 12 gives over_completed, and sum 0 clears the status.
    ''' </summary>
    Protected Sub UpdateQtyStatus()
        'check on budget, use budget qty to update
        If gv.RowCount = 0 Then
            ' With an empty grid there is nothing to compare, and the caller carries on as if the
            ' update succeeded.
            Exit Sub
        End If

        Dim dTotalQty As Double
        ' Column names come from Get_Phrase, so later reads must use the same phrase calls to find
        ' the same columns.
        Dim dtBudget As New DataTable
        dtBudget.Columns.Add(XtraFrmArAdvancePayment.Get_Phrase(5011))
        dtBudget.Columns.Add(XtraFrmArAdvancePayment.Get_Phrase(5196))
        dtBudget.Columns.Add(XtraFrmArAdvancePayment.Get_Phrase(6080))
        dtBudget.Columns.Add(XtraFrmArAdvancePayment.Get_Phrase(6081))
        dtBudget.Columns.Add(XtraFrmArAdvancePayment.Get_Phrase(11374))

        For i As Integer = 0 To gv.RowCount - 1
            If gv.GetRowCellValue(i, Common.csBudgetGuid).ToString = String.Empty Then
                Dim dtRow As DataRow = dtBudget.NewRow()
                ' Records the grid row index so a computed status can be written back to a grid
                ' row by handle.
                dtRow(XtraFrmArAdvancePayment.Get_Phrase(5011)) = i
                dtRow(XtraFrmArAdvancePayment.Get_Phrase(6080)) = gv.GetRowCellValue(i, XtraFrmArAdvancePayment.Get_Phrase(6080)).ToString
                dtRow(XtraFrmArAdvancePayment.Get_Phrase(6081)) = gv.GetRowCellValue(i, XtraFrmArAdvancePayment.Get_Phrase(6081)).ToString
                dtRow(XtraFrmArAdvancePayment.Get_Phrase(11374)) = gv.GetRowCellValue(i, XtraFrmArAdvancePayment.Get_Phrase(11374)).ToString

                ' A blank received quantity is stored as 0, so GetDouble is never handed an empty
                ' cell.
                If Not gv.GetRowCellValue(i, "ReceivedQty").ToString = String.Empty Then
                    dtRow(XtraFrmArAdvancePayment.Get_Phrase(5196)) = Common.GetDouble(gv.GetRowCellValue(i, "ReceivedQty"))
                Else
                    dtRow(XtraFrmArAdvancePayment.Get_Phrase(5196)) = 0
                End If
                dtBudget.Rows.Add(dtRow)
            End If
        Next

        dTotalQty = 0

        For x As Integer = 0 To dtBudget.Rows.Count - 1
            ' Reset for each budget row so that totals from one budget GUID never carry into the
            ' next.
            dTotalQty = 0
            For i As Integer = 0 To gv.RowCount - 1
                ' The GUIDs are trimmed on both sides so padded values still match. The And
                ' operator evaluates both conditions on every row.
                If Not gv.GetRowCellValue(i, Common.csBudgetGuid).ToString = String.Empty And gv.GetRowCellValue(i, Common.csBudgetGuid).ToString.Trim = dtBudget.Rows(x).Item(XtraFrmArAdvancePayment.Get_Phrase(11374)).ToString.Trim Then
                    If Not gv.GetRowCellValue(i, XtraFrmArAdvancePayment.Get_Phrase(5196)).ToString = String.Empty Then
                        dTotalQty += Common.GetDouble(gv.GetRowCellValue(i, XtraFrmArAdvancePayment.Get_Phrase(5196)))
                    End If
                End If
            Next
            ' Both sides are rounded to dDecimal before comparing. For example, 9.999999 and 10
            ' are equal when dDecimal is 2, so the row counts as completed.
            If Math.Round(Common.GetDouble(dtBudget.Rows(x).Item(XtraFrmArAdvancePayment.Get_Phrase(6082))), dDecimal) = Math.Round(dTotalQty, dDecimal) Then
                gv.SetRowCellValue(CInt(dtBudget.Rows(x).Item(XtraFrmArAdvancePayment.Get_Phrase(11375))), Common.csTransactionBudgetStatus, Common.ctTransactionBudgetStatus.completed)
            ElseIf (Math.Round(Common.GetDouble(dtBudget.Rows(x).Item(XtraFrmArAdvancePayment.Get_Phrase(6082))), dDecimal) > Math.Round(dTotalQty, dDecimal)) And Not dTotalQty = 0 Then
                gv.SetRowCellValue(CInt(dtBudget.Rows(x).Item(XtraFrmArAdvancePayment.Get_Phrase(11375))), Common.csTransactionBudgetStatus, Common.ctTransactionBudgetStatus.partial_completed)
            ElseIf (Math.Round(Common.GetDouble(dtBudget.Rows(x).Item(XtraFrmArAdvancePayment.Get_Phrase(6082))), dDecimal) < Math.Round(dTotalQty, dDecimal)) Then
                gv.SetRowCellValue(CInt(dtBudget.Rows(x).Item(XtraFrmArAdvancePayment.Get_Phrase(11375))), Common.csTransactionBudgetStatus, Common.ctTransactionBudgetStatus.over_completed)
            ElseIf (dTotalQty = 0) Then
                gv.SetRowCellValue(CInt(dtBudget.Rows(x).Item(XtraFrmArAdvancePayment.Get_Phrase(11375))), Common.csTransactionBudgetStatus, "")
            End If
        Next

        dtBudget = Nothing
    End Sub


    ''' <summary>
    ''' Returns 0 when confirming may proceed and -1 to stop. A document that has only non-inventory
    ''' rows skips every inventory check and returns 0.
    ''' </summary>
    Protected Function VerifyReceivedQty() As Int32
        Dim intTask As Int32 = 0
        If txtTxnNo.Text.Trim = String.Empty Or (gv.RowCount = 0 And gvNonInventory.RowCount = 0) Then
            Return -1 ' no data
        End If
        If gv.RowCount > 0 Then 'inventory item
            ' At least one detail row must satisfy the 11380 filter. Otherwise the user is warned
            ' and confirmation stops.
            Dim drArray() As DataRow = m_dsGoodsReceivingDetail.Tables(0).Select(XtraFrmArAdvancePayment.Get_Phrase(11380))
            If drArray.Length = 0 Then
                XtraMessageBox.Show(Me.LookAndFeel, XtraFrmArAdvancePayment.Get_Phrase(5962), _
                                    Common.ctMsgBxTitle_GWM, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return -1
            End If

            ' A failure while recomputing budget statuses is reported to the user and stops
            ' confirmation instead of propagating.
            Try
                UpdateQtyStatus()
            Catch ex As Exception
                XtraMessageBox.Show(Me.LookAndFeel, XtraFrmArAdvancePayment.Get_Phrase(11381), _
                My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                intTask = -1

                Return intTask
            End Try

            If Not ReceivedQtyMatch() Then
                Return -1
            End If

            ' Every row with a location must pass IsLocationCanStored, and the first row that
            ' fails stops the check. The number of located rows is then charged against the
            ' edition's transaction limit.
            Dim intLocationYesCount As Int32 = 0
            For i As Integer = 0 To gv.RowCount - 1
                If Not Common.GetString(gv.GetRowCellValue(i, Common.csLocation)) = String.Empty Then
                    If Not IsLocationCanStored(i, Common.GetString(gv.GetRowCellValue(i, Common.csStockCode))) Then
                        Return -1
                    End If

                    intLocationYesCount += 1
                End If
            Next

            ' Goods Receiving count as one transaction after implement location
            If (intLocationYesCount > 0) Then
                If productLimitControl.IsTransactionLimit Then
                    Dim intBalance As Integer
                    ' The count is refreshed from the database before the balance is taken. With a
                    ' balance of 3, three located rows leave 0 and are blocked, while four or more
                    ' would be needed in the balance to pass.
                    productLimitControl.GetInitialTxnCountFromDB(conn)
                    intBalance = productLimitControl.GetTxnLimitBalance - intLocationYesCount
                    If intBalance <= 0 Then
                        productLimitControl.ShowLimitMessage(Me.LookAndFeel, productLimitControl.GetTxnLimitBalance, ProductEditionLimitControl.LimitMessageType.transaction)
                        Return -1 ' no data
                    End If
                End If
            End If
        End If

        Return 0
    End Function

    ''' <summary>
    ''' Checks each stock row against its purchase order. It evaluates the PO received quantity over
    ''' detail rows with the same No and stock code, then asks clsNewGoodsReceiving whether that
    ''' quantity over-receives the PO line. The first offending row is focused and False is
    ''' returned. When the detail dataset is empty, no row is checked and the result is True.
    ''' </summary>
    Protected Function ReceivedQtyMatch() As Boolean
        Dim blnOverReceived As Boolean = False


        For intCntRow As Integer = 0 To gv.RowCount - 1
            If Not Common.GetString(gv.GetRowCellValue(intCntRow, Common.csStockCode)) = String.Empty Then

                If Not Common.GetString(gv.GetRowCellValue(intCntRow, Common.csStockCode)) = String.Empty Then
                    ' Integer.Parse throws if the 11382 cell is empty or not numeric, so every
                    ' stock row needs a numeric value here.
                    Dim intNo As Integer = Integer.Parse(gv.GetRowCellValue(intCntRow, XtraFrmArAdvancePayment.Get_Phrase(11382)).ToString())
                    If Not m_dsGoodsReceivingDetail Is Nothing AndAlso m_dsGoodsReceivingDetail.Tables.Count > 0 _
                    AndAlso m_dsGoodsReceivingDetail.Tables(0).Rows.Count > 0 Then
                        Dim sStockCodeFromPO As String = Common.GetString(gv.GetRowCellValue(intCntRow, Common.csStockCode))
                        Dim sTxnNoFromPO As String = Common.GetString(gv.GetRowCellValue(intCntRow, Common.csTxnNo))
                        Dim sTxnLineCodeFromPO As String = Common.GetString(gv.GetRowCellValue(intCntRow, Common.csTxnLineCode))

                        'Move up for including the Non Inventory Item
                        Dim dOR As Object = m_dsGoodsReceivingDetail.Tables(0).Compute(Common.csPOReceivedQty, Common.csNo & "=" & intNo & Common.csAnd & Common.csStockCode & "='" & ProductCodeWithQuote(sStockCodeFromPO) & "'")
                        Dim dORReceiveQty As Double = 0

                        ' Compute yields DBNull when no detail row matches, and that case is
                        ' treated as a received quantity of 0.
                        If Not dOR Is Nothing Then
                            If Not Convert.IsDBNull(dOR) Then
                                dORReceiveQty = Common.GetDouble(dOR)
                            End If
                        End If

                        'If goods receiving document allow over received supplier limit, the received quantity 
                        'can be more than purchase order quantity. 
                        If clsNewGoodsReceiving.IsPurchaseOrderOverReceived(conn, m_intCompanyID, sTxnLineCodeFromPO, dORReceiveQty, sStockCodeFromPO, sTxnNoFromPO) Then
                            XtraMessageBox.Show(Me.LookAndFeel, XtraFrmArAdvancePayment.Get_Phrase(5963) & sStockCodeFromPO & XtraFrmArAdvancePayment.Get_Phrase(5964) _
                                                & sTxnNoFromPO & XtraFrmArAdvancePayment.Get_Phrase(5965), _
                                                My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Error)

                            gv.FocusedRowHandle = intCntRow
                            Return False
                        End If
                    End If
                End If
            End If

        Next

        Return True
    End Function

    ''' <summary>
    ''' The steps run in this order: a loaded document (-1 means none), local validation, the
    ''' database open-status check, then the confirm call. Any failing step ends the method without
    ''' changing the form.
    ''' </summary>
    Protected Sub ConfirmTxn()
        If m_lngGoodsReceivingTxnNo = -1 Then
            Return
        End If

        If VerifyReceivedQty() < 0 Then
            Exit Sub
        End If

        ' The open status is read from the database, so a document that is no longer open there is
        ' not confirmed again from this form.
        If Not clsNewGoodsReceiving.IsGoodsReceivingStillOpen(conn, m_lngGoodsReceivingTxnNo) Then
            XtraMessageBox.Show(Me.LookAndFeel, XtraFrmArAdvancePayment.Get_Phrase(5966), My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If


        Dim sOperationTask As String = String.Empty
        If Not Me.glkOperationTask.EditValue Is Nothing Then sOperationTask = Me.glkOperationTask.EditValue.ToString


        '-- create an new class, so as to use common class later 
        Dim objConfirm As New ConfirmInfo
        objConfirm.strTxnNo = m_strTxnNo
        objConfirm.intRevTxnNo = m_lngGoodsReceivingTxnNo
        objConfirm.strType = Common.DocType.GoodsReceiving

        ' If operation task is empty ( user will never choose no operation from list ), use default first operation task
        If sOperationTask.Trim = String.Empty Then
            sOperationTask = Common.GetTxnTaskCodeFromDesc(conn, m_intCompanyID, XtraFrmArAdvancePayment.Get_Phrase(5967), _
                                                       True) 'default first operation task ( no operation ) 
        End If
        objConfirm.strOperationTask = sOperationTask
        objConfirm.UserID = objCurrentUser.UserID
        objConfirm.intCompanyID = m_intCompanyID

        Dim goodsReceivingTxn As New clsNewGoodsReceiving(conn)
        ' The UI is only updated after a successful confirm. UpdateLocalGridList reads the dataset
        ' that the confirm call placed in objConfirm.dsResult.
        If goodsReceivingTxn.ConfirmTxn(objConfirm) = True Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_CONFIRM_OKAY, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtStatus.Text = XtraFrmArAdvancePayment.Get_Phrase(5968)
            EnableControl(txtStatus.Text)

            UpdateLocalGridList(objConfirm.dsResult)

            UpdateBackTOLHSList()

            goodsReceivingTxn = Nothing
            PopulateConvertToInfo()
        Else
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_CONFIRM_FAILED, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Copies statuses from the confirm result into the grid. For each stock row, it looks for
    ''' result rows with the same TxnNo, TxnLineCode and SStatus but a different Status, and takes
    ''' the first one's Status. An empty result or an empty grid leaves the grid untouched.
    ''' </summary>
    Protected Sub UpdateLocalGridList(ByVal dsToUpdate As DataSet)

        If dsToUpdate Is Nothing Then Exit Sub
        If dsToUpdate.Tables.Count = 0 Then Exit Sub
        If dsToUpdate.Tables(0).Rows.Count = 0 Then Exit Sub
        If gv.RowCount = 0 Then Exit Sub

        Dim intStatus As Integer
        Dim strPOTxnNo As String
        Dim strPOTxnLine As String
        Dim strSStatus As String
        Dim blnFound As Boolean = False

        For intCount As Integer = 0 To gv.RowCount - 1
            If Not Common.GetString(gv.GetRowCellValue(intCount, Common.csStockCode)) = String.Empty Then
                strPOTxnNo = Common.GetString(gv.GetRowCellValue(intCount, Common.csTxnNo))
                strPOTxnLine = Common.GetString(gv.GetRowCellValue(intCount, Common.csTxnLineCode))

                intStatus = CInt(gv.GetRowCellValue(intCount, Common.csStatus).ToString())
                strSStatus = Common.GetString(gv.GetRowCellValue(intCount, "SStatus"))
                Dim foundRow() As DataRow

                ' Each value is passed through ProductCodeWithQuote before being embedded in its
                ' quoted filter literal. The integer status is compared unquoted.
                foundRow = dsToUpdate.Tables(0).Select("TxnNo='" & ProductCodeWithQuote(strPOTxnNo) & "'" & "and TxnLineCode='" & ProductCodeWithQuote(strPOTxnLine) & "'" & "And SStatus='" & ProductCodeWithQuote(strSStatus) & "'" & " And Status<>" & intStatus & "")
                If foundRow.Length > 0 Then
                    For Each row As DataRow In foundRow
                        gv.SetRowCellValue(intCount, Common.csStatus, row(Common.csStatus).ToString)
                        blnFound = True
                        Exit For
                    Next
                End If
            End If

        Next

        ' The detail dataset's rows are marked unchanged only when at least one status was copied,
        ' so these refreshed statuses do not remain as pending edits.
        If blnFound Then
            m_dsGoodsReceivingDetail.AcceptChanges()

        End If

    End Sub

    ''' <summary>
    ''' When a revision number is entered, the revision is looked up with intRevTxnNo set to -1, so
    ''' only the document number, company and revision text identify it.
    ''' </summary>
    Private Sub txtRevision_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRevision.Validated
        If Not txtRevision.Text.Trim = String.Empty Then
            Dim objCheckRevision As New CheckRevisionInfo
            objCheckRevision.intCompanyID = m_intCompanyID
            objCheckRevision.intRevTxnNo = -1
            objCheckRevision.strTxnNo = m_strTxnNo
            objCheckRevision.strRevisionNo = txtRevision.Text.Trim
            objCheckRevision.strType = Common.DocType.GoodsReceiving

            GetRevision(objCheckRevision)
        End If
    End Sub

    Private Sub HyperLinkEditAttachment_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HyperLinkEditAttachment.Click
        Dim objCheckAttachment As New CheckAttachmentInfo
        objCheckAttachment.intCompanyID = m_intCompanyID
        objCheckAttachment.intRevTxnNo = m_lngGoodsReceivingTxnNo
        objCheckAttachment.strRevisionNo = txtRevision.Text.Trim
        objCheckAttachment.strType = Common.DocType.GoodsReceiving
        objCheckAttachment.strTxnNo = m_strTxnNo
        objCheckAttachment.TxnStatus = txtStatus.Text.Trim
        ' The dialog receives a copy of the attachment table. The form's table is replaced only
        ' when the dialog returns a table, and otherwise the previous attachments are kept.
        objCheckAttachment.dtAttachment = dtAttachment.Copy
        objCheckAttachment = XtraFrmAddAttachment.AddAttachment(objCheckAttachment)
        If Not objCheckAttachment.dtAttachment Is Nothing Then
            dtAttachment = objCheckAttachment.dtAttachment.Copy
        End If
        EnableAttachmentLink(Me.HyperLinkEditAttachment, dtAttachment.Copy)


    End Sub

    Private Sub cmdConvertTo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdConvertTo.Click
        CreateContextMenuForConvertToButton(Me.cmdConvertTo)
    End Sub

    ''' <summary>
    ''' The menu item's Tag names the target document type. GoodsReturn is the only type that opens
    ''' a tab, and AlreadyConvert is reset before the target tab receives objConvertToInfo.
    ''' </summary>
    Private Sub ConvertToMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        If TypeOf (sender) Is ToolStripMenuItem Then
            objConvertToInfo.ToType = CType(sender, ToolStripMenuItem).Tag.ToString
            objConvertToInfo.AlreadyConvert = False
            Select Case CType(sender, ToolStripMenuItem).Tag.ToString
                Case Common.DocType.GoodsReturn
                    ThisMainForm.CallGoodsReturnToTabPage(XtraFrmMain.PurchaseModule.ViewGoodsReturn, ThisMainForm.CtrlFrmGoodsReturn, ThisMainForm.TpGoodsReturn, objConvertToInfo)
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Builds a new one-item menu on each click instead of reusing one.
    ''' </summary>
    Protected Sub CreateContextMenuForConvertToButton(ByRef Button As SimpleButton)
        Button.ContextMenuStrip = Nothing
        Dim cmsOperation As New ContextMenuStrip
        Dim cmsSub As System.Windows.Forms.ToolStripMenuItem = Nothing
        Dim cmsSub1 As System.Windows.Forms.ToolStripMenuItem = Nothing
        cmsOperation.ShowImageMargin = False
        ' Disposal is posted with BeginInvoke so it runs after the Closed event has finished with
        ' the strip.
        AddHandler cmsOperation.Closed, Sub(s As Object, ev As ToolStripDropDownClosedEventArgs) Me.BeginInvoke(New MethodInvoker(Sub() CType(s, ContextMenuStrip).Dispose()))
        cmsSub1 = New System.Windows.Forms.ToolStripMenuItem(XtraFrmArAdvancePayment.Get_Phrase(11383), Nothing, AddressOf ConvertToMenuItem_Click)
        cmsSub1.Tag = Common.DocType.GoodsReturn
        ' The item is still shown without the convert privilege but is disabled.
        If objCurrentUser.IsPrivilegesCodeAllowed(Common.PrivilegesCode.GoodsReceivingConvertToGoodsReturn) = False Then cmsSub1.Enabled = False
        cmsOperation.Items.Add(cmsSub1)

        ' The button's location is converted to screen coordinates through lycMain, and the menu
        ' opens above and to the right of it.
        cmsOperation.Show(lycMain.PointToScreen(Button.Location), ToolStripDropDownDirection.AboveRight)

    End Sub

    ''' <summary>
    ''' A null or blank search choice is ignored, and the status list keeps its current entries.
    ''' </summary>
    Private Sub cmbSearchBy_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSearchBy.EditValueChanged
        If cmbSearchBy.EditValue Is Nothing Then Exit Sub
        If cmbSearchBy.EditValue.ToString.Trim = String.Empty Then Exit Sub

        FillStatusAccordingToSearch(cmbSearchBy.EditValue.ToString)

    End Sub

End Class
