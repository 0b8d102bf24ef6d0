' Keeps the purchase payment form's revision records and grids in step with what the user edits.
' ConstructValueForMasterRev and ContructValueForRevDetail fill the header record and each
' per-bill record from the form's controls and from rows of the bill grid gv. UpdateBackTOLHSList
' writes the current revision number and status back to the payment-number lookup and to the
' left-hand transaction list. In gv, typed linePayAmount values are checked against the bill's
' remaining amount, and a change in chkPayamount recalculates the focused line and pushes the
' column total into txtPayAmt. A mRevisionNo of -1 selects the new-record paths: the write-back is
' skipped for "New" and the status becomes "Active".
#Region "Imports"

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.Utils.ToolTipController
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.Utils.Drawing
Imports DevExpress.Skins
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils.Frames
Imports DevExpress.XtraEditors.Repository
Imports clsNewPurchasePayment
Imports clsMigrationTools
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports eStockCardCustomReport

#End Region

Partial Public Class XtraFrmPurchasePayment
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Function of Form"

    ''' <summary>
    ''' Copies the saved revision's number and status into both transaction lists, matching rows by
    ''' txnNo against txnTxt, and adds or removes the row in the left-hand list depending on the
    ''' status filter in cboStatus.
    ''' </summary>
    Protected Sub UpdateBackTOLHSList()

        'No need to update if the "Copy New" button had been selected
        If txnTxt.Trim = "New" AndAlso mRevisionNo = -1 Then

            Exit Sub

        End If

        Dim r As DataRow = Nothing
        Dim ifound As Integer = -1

        ' LocateByValue searches from row 0 and returns a row handle, which IsValidRowHandle then
        ' checks, so an unmatched transaction leaves the lookup untouched.
        ifound = Me.glkPaymentNo.Properties.View.LocateByValue(0, Me.glkPaymentNo.Properties.View.Columns("txnNo"), txnTxt)

        If Me.glkPaymentNo.Properties.View.IsValidRowHandle(ifound) Then

            Call Me.glkPaymentNo.Properties.View.SetRowCellValue(ifound, "lastRevisionNo", mRevisionNo)
            Call Me.glkPaymentNo.Properties.View.SetRowCellValue(ifound, "txnStatus", txtStatus.Text)
            Call Me.glkPaymentNo.Properties.View.RefreshRow(ifound)

        End If

        ' The row belongs in the list when no status filter is chosen or when the current status
        ' equals the filter. For example, a filter of "Active" with a status of "Void" falls
        ' through to the Else branch and removes the row.
        If Me.cboStatus.Text.Trim = String.Empty Or txtStatus.Text.Equals(cboStatus.Text) Then

            ifound = Me.GridViewTxnList.LocateByValue(0, Me.gcTxnNo, txnTxt)

            If Me.GridViewTxnList.IsValidRowHandle(ifound) Then

                Call Me.GridViewTxnList.SetRowCellValue(ifound, "lastRevisionNo", mRevisionNo)
                Call Me.GridViewTxnList.SetRowCellValue(ifound, "txnStatus", txtStatus.Text)
                Call Me.GridViewTxnList.RefreshRow(ifound)

            Else

                ' With no matching grid row, the entry is added to the underlying DataTable, dated
                ' today, so the bound list shows it without a reload.
                r = dsTxnList.Tables(0).NewRow

                r("txnNo") = txnTxt
                r("txnStatus") = txtStatus.Text
                r("Date") = Today
                r("LastRevisionNo") = mRevisionNo

                dsTxnList.Tables(0).Rows.Add(r)

            End If
        Else
            ifound = Me.GridViewTxnList.LocateByValue(0, Me.gcTxnNo, txnTxt)

            If Me.GridViewTxnList.IsValidRowHandle(ifound) Then

                Call Me.GridViewTxnList.DeleteRow(ifound)
                ' PostEditor is called after the deletion so that any value still open in the
                ' editor is committed.
                Call Me.GridViewTxnList.PostEditor()

            End If
        End If

        ' CreateLHSGridTableStyle runs only while the list grid has no data source yet.
        If gcTxnList.DataSource Is Nothing Then

            CreateLHSGridTableStyle()

        End If

    End Sub
    'Added cRatio to the screen
    Protected Sub ContructValueForRevDetail(ByRef _detailRow As clsNewPurchasePayment.PurchasePaymentRevRelDetailTable _
                                            , ByVal RowNumber As Integer, ByVal Ratio As Double)

        ' Each field comes from row RowNumber of gv, with intRevTxnNo set to the current
        ' mRevisionNo. Because the parameter is ByRef, the caller's variable receives every
        ' assignment.
        With _detailRow
            .intRevTxnNo = mRevisionNo
            .BillNo = GetString(gv.GetRowCellValue(RowNumber, "BillNo"))
            ' BillNoRevNo is read as a Double and then passed through CInt, which rounds halves to
            ' even, so 2.5 becomes 2.
            .BillNoRevNo = CInt(GetDouble(gv.GetRowCellValue(RowNumber, "BillNoRevNo")))
            .BillAmount = GetDouble(gv.GetRowCellValue(RowNumber, "BillAmount"))
            .PayAmount = GetDouble(gv.GetRowCellValue(RowNumber, "linePayAmount"))
            .Balance = GetDouble(gv.GetRowCellValue(RowNumber, "lineBalance"))
            .AlreadyPayAmount = GetDouble(gv.GetRowCellValue(RowNumber, "AlreadyPayAmount"))
            .DeliveryCharges = GetDouble(gv.GetRowCellValue(RowNumber, "DeliveryCharges"))
            ' The line records a conversion from the currency chosen in glkCurrency to the local
            ' currency at the given Ratio.
            .strFromCurr = GetString(glkCurrency.EditValue)
            .strToCurr = gc_strLocalCurrencyCode
            .dblCurrRatio = Ratio

            ' ReserveCol1 and ReserveCol2 are assigned only when the cell is non-blank, so a blank
            ' cell leaves the field at whatever value it already held.
            If GetString(gv.GetRowCellValue(RowNumber, "ReserveCol1")) <> String.Empty Then
                .dblReserveCol1 = GetDouble(gv.GetRowCellValue(RowNumber, "ReserveCol1").ToString)
            End If

            If GetString(gv.GetRowCellValue(RowNumber, "ReserveCol2")) <> String.Empty Then
                .dblReserveCol2 = GetDouble(gv.GetRowCellValue(RowNumber, "ReserveCol2").ToString)
            End If

            .strReserveCol3 = GetString(gv.GetRowCellValue(RowNumber, "ReserveCol3"))

            .strReserveCol4 = GetString(gv.GetRowCellValue(RowNumber, "ReserveCol4"))
            .strReserveCol5 = GetString(gv.GetRowCellValue(RowNumber, "ReserveCol5"))
            .MoreDesc = GetString(gv.GetRowCellValue(RowNumber, "MoreDesc"))
            .IntCompanyID = gf_CompanyID
        End With

    End Sub
    'Added cRatio to the screen
    Protected Sub ConstructValueForMasterRev(ByRef _MasterRevInFo As clsNewPurchasePayment.PurchasePaymentRevRelTable, ByVal Ratio As Double)

        ' A missing or whitespace-only supplier gives an empty code and name rather than the
        ' lookup's display text.
        If Not glkSupplier.EditValue Is Nothing AndAlso glkSupplier.EditValue.ToString.Trim <> String.Empty Then
            _MasterRevInFo.strSuppCode = glkSupplier.EditValue.ToString
            _MasterRevInFo.strSuppName = glkSupplier.Text
        Else
            _MasterRevInFo.strSuppCode = String.Empty
            _MasterRevInFo.strSuppName = String.Empty
        End If

        ' bMultipleSupp is always False, so each revision is tied to at most one supplier.
        _MasterRevInFo.bMultipleSupp = False
        _MasterRevInFo.strContact = cboAttentionTo.Text.Trim
        _MasterRevInFo.strTelNo = txtSuppTelNo.Text.Trim
        _MasterRevInFo.strFaxNo = txtFaxNo.Text.Trim
        _MasterRevInFo.strBillTo = MemoAddress.Text.Trim
        _MasterRevInFo.cRatio = Ratio

        ' With no currency chosen, the local currency code is stored.
        If glkCurrency.EditValue Is Nothing Then
            _MasterRevInFo.strCurrency = gc_strLocalCurrencyCode
        Else
            _MasterRevInFo.strCurrency = Me.glkCurrency.EditValue.ToString
        End If

        ' A revision not yet numbered (-1) always starts as "Active"; otherwise the status shown
        ' in txtStatus is kept.
        If mRevisionNo = -1 Then
            _MasterRevInFo.strStatus = "Active"
        Else
            _MasterRevInFo.strStatus = txtStatus.Text.Trim
        End If

        ' The date comes from the picker and the time of day from the clock, for example a picked
        ' day with the clock at 14:05 gives that day at 14:05.
        _MasterRevInFo.dtTxnDate = DateTime.Parse(dtTxnDate.DateTime.ToShortDateString & " " & Now.ToShortTimeString)

        ' A blank revision box gives the first revision code "A0".
        If txtRevision.Text.Trim = String.Empty Then
            _MasterRevInFo.strRevisionNo = "A0"
        Else
            _MasterRevInFo.strRevisionNo = txtRevision.Text.Trim
        End If

        If glkBankName.EditValue Is Nothing Then
            _MasterRevInFo.strBankName = String.Empty
        Else
            _MasterRevInFo.strBankName = Me.glkBankName.EditValue.ToString.Trim
        End If

        If glkPaymentType.EditValue Is Nothing Then
            _MasterRevInFo.strPayTerm = String.Empty
        Else
            _MasterRevInFo.strPayTerm = clsMigrationTools.Common.GetString(glkPaymentType.EditValue)
        End If

        If txtChequeRefNo.Text Is Nothing Then
            _MasterRevInFo.strChequeNo = String.Empty
        Else
            _MasterRevInFo.strChequeNo = txtChequeRefNo.Text.Trim
        End If

        If txtVoucherNo.Text.Trim = String.Empty Then
            _MasterRevInFo.strVoucherNo = String.Empty
        Else
            _MasterRevInFo.strVoucherNo = txtVoucherNo.Text.Trim
        End If

        _MasterRevInFo.dblbalance = clsMigrationTools.Common.GetDouble(txtBalance.EditValue)
        _MasterRevInFo.dblPaidAmount = clsMigrationTools.Common.GetDouble(txtPayAmt.EditValue)
        _MasterRevInFo.dblDueAmount = clsMigrationTools.Common.GetDouble(txtTotalBillAmount.EditValue)
        ' dblLessCredit normally comes from txtCredit, but a negative balance replaces it with the
        ' balance's magnitude: a balance of -25 stores a credit of 25.
        _MasterRevInFo.dblLessCredit = clsMigrationTools.Common.GetDouble(txtCredit.EditValue)

        If clsMigrationTools.Common.GetDouble(txtBalance.Text) < 0 Then
            _MasterRevInFo.dblLessCredit = -clsMigrationTools.Common.GetDouble(txtBalance.Text)
        End If

        _MasterRevInFo.strModUser = UserInfo.UserID
        _MasterRevInFo.strCreator = UserInfo.UserID
        ' The modification stamp is today's date plus the current time, and the same user is
        ' written as both creator and modifier.
        _MasterRevInFo.dtModDate = DateTime.Parse(Today.ToShortDateString & " " & Now.ToShortTimeString)
        _MasterRevInFo.strRemark = MemoRemark.Text

        _MasterRevInFo.strReserveCol1 = txtReserveCol1.Text.Trim

        _MasterRevInFo.strReserveCol2 = txtReserveCol2.Text.Trim

        _MasterRevInFo.strReserveCol3 = txtReserveCol3.Text.Trim

        _MasterRevInFo.strReserveCol4 = txtReserveCol4.Text.Trim


        _MasterRevInFo.strReserveCol5 = txtReserveCol5.Text.Trim
        _MasterRevInFo.strReserveCol6 = txtReserveCol6.Text.Trim
        _MasterRevInFo.strReserveCol7 = txtReserveCol7.Text.Trim
        _MasterRevInFo.strReserveCol8 = txtReserveCol8.Text.Trim

        ' The optional date fields are set only when their editors hold a value, and they take the
        ' current time of day like the transaction date.
        If Common.GetString(dtpReserveCol9.EditValue).Trim <> String.Empty Then
            _MasterRevInFo.dtReserveCol9 = DateTime.Parse(dtpReserveCol9.DateTime.ToShortDateString & " " & Now.ToShortTimeString)
        End If

        If Common.GetString(dtpReserveCol10.EditValue).Trim <> String.Empty Then
            _MasterRevInFo.dtReserveCol10 = DateTime.Parse(dtpReserveCol10.DateTime.ToShortDateString & " " & Now.ToShortTimeString)
        End If

        ' The numeric reserve fields are read from the spin editors' values, converted to text and
        ' then parsed as Double.
        _MasterRevInFo.dblReservecol11 = Common.GetDouble(spnReserveCol11.Value.ToString)
        _MasterRevInFo.dblReservecol12 = Common.GetDouble(spnReserveCol12.Value.ToString)
        _MasterRevInFo.dblReservecol13 = Common.GetDouble(spnReserveCol13.Value.ToString)
        _MasterRevInFo.dblReservecol14 = Common.GetDouble(spnReserveCol14.Value.ToString)

        _MasterRevInFo.strReserveCol15 = MemoReserveCol15.Text

        _MasterRevInFo.intCompanyID = gf_CompanyID
        _MasterRevInFo.repost = False

        ' repost is True only when the form is in Edit mode.
        If m_ScreenMode = ScreenMode.Edit Then
            _MasterRevInFo.repost = True
        End If

    End Sub

    Private Sub glkPaymentType_ProcessNewValue(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ProcessNewValueEventArgs)

        Dim r As DataRow
        ' The new row is created before the empty check. An empty entry exits here, so the row is
        ' never added and e.Handled stays False.
        r = TryCast(CType(Me.glkPaymentType.Properties, RepositoryItemLookUpEditBase).DataSource, DataTable).NewRow

        If e.DisplayValue.ToString = String.Empty Then
            Exit Sub
        End If

        ' Column index 1 of the payment type table receives the typed text. The grid view is
        ' refreshed so the lookup can find the new entry.
        r(1) = e.DisplayValue.ToString

        TryCast(CType(Me.glkPaymentType.Properties, RepositoryItemLookUpEditBase).DataSource, DataTable).Rows.Add(r)
        Me.glkPaymentType.Properties.View.RefreshData()

        ' Setting e.Handled tells the lookup that the typed value now exists in its data source.
        e.Handled = True

    End Sub

    Private Sub glkBankName_ProcessNewValue(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ProcessNewValueEventArgs)

        Dim r As DataRow
        r = TryCast(CType(Me.glkBankName.Properties, RepositoryItemLookUpEditBase).DataSource, DataTable).NewRow()

        ' Unlike the payment type handler, this one has no empty check, so any typed text, blank
        ' included, is added to column 0 of the bank table.
        r(0) = e.DisplayValue.ToString

        TryCast(CType(Me.glkBankName.Properties, RepositoryItemLookUpEditBase).DataSource, DataTable).Rows.Add(r)
        Me.glkBankName.Properties.View.RefreshData()

        e.Handled = True

    End Sub

    Private Sub gv_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gv.CellValueChanged

        ' Changes without a column or on a row handle that is not valid, such as the new-item row,
        ' are ignored.
        If e.Column Is Nothing OrElse gv.IsValidRowHandle(e.RowHandle) = False Then
            Exit Sub
        End If

        Dim strColName As String = e.Column.FieldName


        Select Case strColName

            Case "chkPayamount"

                ' A positive value in chkPayamount marks the bill as paid (IsPay True). Zero or a
                ' negative value clears the flag.
                If GetDouble(e.Value) > 0.0 Then
                    CType(gv.GetDataRow(e.RowHandle), DataRow)("IsPay") = True
                Else
                    CType(gv.GetDataRow(e.RowHandle), DataRow)("IsPay") = False
                End If

                ' The line balance is recalculated first, and the total summary is refreshed
                ' before it is read, so txtPayAmt receives the sum of linePayAmount that includes
                ' this change.
                Cal_Line_Total()
                gv.UpdateTotalSummary()

                Me.txtPayAmt.EditValue = gv.Columns("linePayAmount").SummaryItem.SummaryValue

        End Select

    End Sub

    ''' <summary>
    ''' linePayAmount and MoreDesc cells use RepTextEdit and RepMoreDesc for editing. Every other
    ''' column keeps its default editor.
    ''' </summary>
    Private Sub gv_CustomRowCellEdit(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.CustomRowCellEditEventArgs) Handles gv.CustomRowCellEdit

        If e.Column Is Nothing Then
            Exit Sub
        End If

        Dim strColName As String = e.Column.FieldName

        Select Case strColName

            Case "linePayAmount"

                e.RepositoryItem = RepTextEdit

            Case "MoreDesc"

                e.RepositoryItem = RepMoreDesc

        End Select

    End Sub

    Private Sub gv_ValidatingEditor(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs) Handles gv.ValidatingEditor

        If gv.FocusedColumn Is Nothing Then
            Exit Sub
        End If

        ' Only the linePayAmount column is validated. Blank and non-numeric entries pass through
        ' unchanged.
        If CType(gv.FocusedColumn, GridColumn).FieldName = "linePayAmount" Then

            If e.Value Is Nothing Then
                Exit Sub
            ElseIf e.Value.ToString.Trim = String.Empty Then
                Exit Sub
            End If

            If Not IsNumeric(e.Value) Then
                Exit Sub
            End If

            ' If both checks fail, the later ErrorText "Invalid Pay Amount" is the one shown.
            If GetDouble(e.Value) < 0.0 Then
                e.ErrorText = My.Resources.Msg_COM_MUST_POSITIVE_NUMERIC
                e.Valid = False
            End If

            ' The ceiling is BalanceAmt minus AlreadyPayAmount. With BalanceAmt 100 and
            ' AlreadyPayAmount 30, entries up to 70 pass, while 80 is rejected.
            If GetDouble(e.Value) > GetDouble(gv.GetRowCellValue(gv.FocusedRowHandle, "BalanceAmt")) - GetDouble(gv.GetRowCellValue(gv.FocusedRowHandle, "AlreadyPayAmount")) Then
                e.ErrorText = "Invalid Pay Amount"
                e.Valid = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Recomputes lineBalance for the focused row only, then calls CalculateNetAmount and redraws
    ''' the row.
    ''' </summary>
    Protected Sub Cal_Line_Total()

        Dim LineTotal As Double = 0.0, Curr_Pay_Amt As Double = 0.0, Already_Pay_Amt As Double = 0.0, diff As Double

        ' A DBNull cell converts to an empty string, so a missing value counts as 0.
        If gv.GetFocusedRowCellValue("BillAmount").ToString <> String.Empty Then

            LineTotal = GetDouble(gv.GetFocusedRowCellValue("BillAmount"))
        End If


        ' Already_Pay_Amt holds DeliveryCharges here, and Curr_Pay_Amt holds AlreadyPayAmount.
        If gv.GetFocusedRowCellValue("DeliveryCharges").ToString <> String.Empty Then

            Already_Pay_Amt = GetDouble(gv.GetFocusedRowCellValue("DeliveryCharges"))
        End If

        If gv.GetFocusedRowCellValue("AlreadyPayAmount").ToString <> String.Empty Then

            Curr_Pay_Amt = GetDouble(gv.GetFocusedRowCellValue("AlreadyPayAmount"))
        End If

        ' The balance is BillAmount less DeliveryCharges and AlreadyPayAmount: 500 - (20 + 100)
        ' gives 380.
        diff = LineTotal - (Already_Pay_Amt + Curr_Pay_Amt)

        ' The result is written as text into the DataRow, and CalculateNetAmount runs after the
        ' new balance is in place.
        CType(gv.GetDataRow(gv.FocusedRowHandle), DataRow)("lineBalance") = diff.ToString
        CalculateNetAmount()

        gv.RefreshRow(gv.FocusedRowHandle)
    End Sub

    Private Sub cmdAutoFill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAutoFill.Click

        ' A negative pay amount shows an error and fills nothing. An empty box skips the check and
        ' goes straight to the fill.
        If txtPayAmt.Text <> String.Empty AndAlso GetDouble(txtPayAmt.Text) < 0 Then

            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_MUST_POSITIVE_NUMERIC, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

        Else

            ' The entered amount is stored in dblTxtPayAmtValue before Fill_Pay_Amount runs.
            dblTxtPayAmtValue = GetDouble(txtPayAmt.Text)
            Fill_Pay_Amount()

        End If

    End Sub

#End Region

End Class
