' Copies the purchase order form's header fields and grid rows into revision records, keeps the
' left-hand transaction list and the PO number lookup in step with the form's current transaction,
' and resets supplier and reserve-column inputs. Picking an item in the item lookup first
' registers that item's UOMs, then adds a grid row, then empties the lookup. The UOM filter for a
' grid row is built from the UOM data registered for that row's item code. The revision builders
' only read form state; the caller receives the filled records through their ByRef arguments.
Imports System.Data.SqlClient
Imports Chronos.EStockCard.clsNewPurchaseOrder
Imports Chronos.EStockCard.Common
Imports Chronos.EStockCard.DBUtil
Imports Chronos.EStockCard.clsNewPurchaseOrder.PurchaseOrderHelper
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports System.Web.HttpServerUtility
Imports System.Text
Imports System.Math
Imports Chronos.EStockCard.clsCurrency
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class XtraFrmPurchaseOrder
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Protected Variable and procedure"

    ''' <summary>
    ''' Pushes the current transaction's number and status into both the PO lookup and the left-hand
    ''' list, adding, updating or removing the list row so the list matches the status filter in
    ''' cboStatus.
    ''' </summary>
    Protected Sub UpdateBackTOLHSList()
        ' update back to LHS list table
        ' drafted transaction not edit status
        If strCurrentPONo.Trim() = clsNewPurchaseOrder.PurchaseOrderHelper.DraftNo AndAlso intLoadTxnNo = -1 Then
            Exit Sub
        End If
        Dim lRow As Integer = -1
        Dim LHSdRow As DataRow = Nothing

        ' The search starts at row 0 and matches on the PurchaseOrderNo column; if nothing
        ' matches, the lookup is left unchanged.
        lRow = glkPONo.Properties.View.LocateByValue(0, glkPONo.Properties.View.Columns("PurchaseOrderNo"), strCurrentPONo)
        If glkPONo.Properties.View.IsValidRowHandle(lRow) Then
            glkPONo.Properties.View.SetRowCellValue(lRow, "TxnNo", intLoadTxnNo)
            glkPONo.Properties.View.SetRowCellValue(lRow, "Status", txtStatus.Text)
            glkPONo.Properties.View.RefreshRow(lRow)
        End If

        ' The row belongs in the list when no status filter is chosen or the filter equals the
        ' transaction's status; otherwise it is removed below.
        If cboStatus.Text.Trim = String.Empty Or txtStatus.Text.Equals(cboStatus.Text) Then
            lRow = GridViewTxnList.LocateByValue(0, gcTxnNo, strCurrentPONo)
            If GridViewTxnList.IsValidRowHandle(lRow) Then
                GridViewTxnList.SetRowCellValue(lRow, "TxnNo", intLoadTxnNo)
                GridViewTxnList.SetRowCellValue(lRow, "Status", txtStatus.Text)
                GridViewTxnList.RefreshRow(lRow)
            Else

                ' No existing row, so a new one is added to the list's backing table, dated today,
                ' with the document number from txtPoNo and the transaction number as its key.
                LHSdRow = dsTxnList.Tables(0).NewRow
                LHSdRow("DocNo") = txtPoNo.Text
                LHSdRow("TransactionNo") = strCurrentPONo
                LHSdRow("Status") = txtStatus.Text
                LHSdRow("Date") = Today
                LHSdRow("TxnNo") = intLoadTxnNo
                dsTxnList.Tables(0).Rows.Add(LHSdRow)
            End If
        Else


            ' The status no longer matches the active filter, so any existing row for this
            ' transaction is dropped from the view.
            lRow = GridViewTxnList.LocateByValue(0, gcTxnNo, strCurrentPONo)
            If GridViewTxnList.IsValidRowHandle(lRow) Then
                GridViewTxnList.DeleteRow(lRow)
                GridViewTxnList.PostEditor()
            End If
        End If

        ' Builds the list grid's layout if it has not yet been bound to a data source.
        If gcTxnList.DataSource Is Nothing Then CreateLHSGridTableStyle()
    End Sub

    ''' <summary>
    ''' Fills one revision detail record from grid row RowNumber, tagging it with the loaded
    ''' transaction number, the form's currency and the local currency as target.
    ''' </summary>
    Protected Sub ContructValueForRevDetail(ByRef _detailRow As PurchaseOrderRevRelDetailTable, ByVal RowNumber As Integer, ByVal CurrRatio As Double)

        With _detailRow
            .intRevTxnNo = Me.intLoadTxnNo
            .strItemCode = gv.GetRowCellValue(RowNumber, gcItem).ToString()
            .strItemDesc = gv.GetRowCellValue(RowNumber, gcItemDesc).ToString
            .strSuppItemCode = gv.GetRowCellValue(RowNumber, "SuppItemCode").ToString()
            ' Received quantity and ordered quantity are both taken from the same quantity cell.
            .dblReceivedQty = GetDouble(gv.GetRowCellValue(RowNumber, gcQty).ToString())
            .dlbQty = GetDouble(gv.GetRowCellValue(RowNumber, gcQty).ToString())
            .strUOM = gv.GetRowCellValue(RowNumber, gcItemUOM).ToString
            ' Price and line total are set only when the cell text is non-empty; otherwise the
            ' record keeps whatever value it already held.
            If gv.GetRowCellValue(RowNumber, gvPrice).ToString <> String.Empty Then .dblItemPrice = GetDouble(gv.GetRowCellValue(RowNumber, gvPrice).ToString)
            If gv.GetRowCellValue(RowNumber, gvLineTotal).ToString <> String.Empty Then .dblLineTotal = GetDouble(gv.GetRowCellValue(RowNumber, gvLineTotal).ToString)
            .strFromCurr = glkCurrency.EditValue.ToString.Trim
            .strToCurr = gLocalCurr
            .dblCurrRatio = CurrRatio
            ' The local line total is the cell value times CurrRatio, e.g. a cell of 100 with a
            ' ratio of 3.5 stores 350.
            If gv.GetRowCellValue(RowNumber, gvLocalLineTotal).ToString <> String.Empty Then .dblLocalLineTotal = GetDouble(gv.GetRowCellValue(RowNumber, gvLocalLineTotal).ToString) * CurrRatio
            ' Discount and GST attribute are carried in the first two reserve fields of the detail
            ' record.
            If gv.GetRowCellValue(RowNumber, gcDiscount).ToString <> String.Empty Then .dblReserveCol1 = GetDouble(gv.GetRowCellValue(RowNumber, gcDiscount).ToString)
            If gv.GetRowCellValue(RowNumber, gvGSTAtt).ToString <> String.Empty Then .dblReserveCol2 = GetDouble(gv.GetRowCellValue(RowNumber, gvGSTAtt).ToString)
            .strReserveCol3 = gv.GetRowCellValue(RowNumber, "reservecol3").ToString
            .strReserveCol4 = gv.GetRowCellValue(RowNumber, "reservecol4").ToString
            .strReserveCol5 = gv.GetRowCellValue(RowNumber, "reservecol5").ToString
            .IntCompanyID = gCompanyID
            .MoreDesc = Common.GetString(gv.GetRowCellValue(RowNumber, "MoreDesc"))
            .strTaxScheme = String.Empty
        End With
    End Sub

    ''' <summary>
    ''' Fills the revision header record from the header editors, applying a default wherever an
    ''' editor is blank.
    ''' </summary>
    Protected Sub ConstructValueForMasterRev(ByRef _MasterRevInFo As PurchaseOrderRevRelTable, ByVal ratio As Double)

        ' A missing or blank supplier stores empty code and name rather than the lookup's display
        ' text.
        If Not glkSupplier.EditValue Is Nothing Then
            If Not glkSupplier.EditValue.ToString.Trim = String.Empty Then
                _MasterRevInFo.strSuppCode = glkSupplier.EditValue.ToString
                _MasterRevInFo.strSuppName = glkSupplier.Text
            Else
                _MasterRevInFo.strSuppCode = String.Empty
                _MasterRevInFo.strSuppName = String.Empty
            End If
        Else
            _MasterRevInFo.strSuppCode = String.Empty
            _MasterRevInFo.strSuppName = String.Empty
        End If
        _MasterRevInFo.strContact = cboAttentionTo.Text.Trim
        _MasterRevInFo.strTelNo = txtSuppTelNo.Text.Trim
        _MasterRevInFo.strFaxNo = txtFaxNo.Text.Trim
        _MasterRevInFo.strBillTo = MemoAddress.Text.Trim
        If glkPaymentTerm.EditValue Is Nothing Then
            _MasterRevInFo.strPayTerm = String.Empty
        Else
            _MasterRevInFo.strPayTerm = glkPaymentTerm.EditValue.ToString.Trim
        End If

        _MasterRevInFo.CRatio = ratio
        ' With no currency chosen the header falls back to the local currency.
        If glkCurrency.EditValue Is Nothing Then
            _MasterRevInFo.strCurrency = gLocalCurr
        Else
            _MasterRevInFo.strCurrency = glkCurrency.EditValue.ToString.Trim
        End If

        ' A ship-to address held in the first row of dsShipTo wins; otherwise the billing address
        ' is used only when "ship same as bill" is checked.
        If dsShipTo IsNot Nothing AndAlso dsShipTo.Tables.Count > 0 AndAlso dsShipTo.Tables(0).Rows.Count > 0 Then
            _MasterRevInFo.strShipTo = dsShipTo.Tables(0).Rows(0)("SHIPTO").ToString()
        Else
            If ChkShipSameBill.CheckState = CheckState.Checked Then
                _MasterRevInFo.strShipTo = MemoAddress.Text
            Else
                _MasterRevInFo.strShipTo = String.Empty
            End If
        End If

        ' The same-as-billing flag comes from the stored ship-to row unless that value is DBNull,
        ' in which case the checkbox decides.
        If dsShipTo IsNot Nothing AndAlso dsShipTo.Tables.Count > 0 AndAlso dsShipTo.Tables(0).Rows.Count > 0 Then
            If Convert.IsDBNull(dsShipTo.Tables(0).Rows(0)(ShipToSameHd)) Then
                _MasterRevInFo.bShipToSame = ChkShipSameBill.Checked
            Else
                _MasterRevInFo.bShipToSame = CBool(dsShipTo.Tables(0).Rows(0)(ShipToSameHd))
            End If
        Else
            _MasterRevInFo.bShipToSame = ChkShipSameBill.Checked
        End If


        ' A transaction that has not been loaded or saved (intLoadTxnNo = -1) is always recorded
        ' with draft status.
        If Me.intLoadTxnNo = -1 Then
            _MasterRevInFo.strStatus = DraftStatus
        Else
            _MasterRevInFo.strStatus = txtStatus.Text.Trim
        End If

        ' Keeps the date part of the picker and stamps it with the current time of day; the round
        ' trip through short date and time strings relies on Date.Parse reading the current
        ' culture's formats.
        _MasterRevInFo.dtTxnDate = Date.Parse(dtTxnDate.DateTime.ToShortDateString & " " & Now.ToShortTimeString)

        ' A blank revision box falls back to the draft number.
        If txtRevision.Text.Trim = String.Empty Then
            _MasterRevInFo.strRevisionNo = DraftNo
        Else
            _MasterRevInFo.strRevisionNo = txtRevision.Text.Trim
        End If

        ' Modifier and creator are both set to the current user on every build.
        _MasterRevInFo.strModUser = Common.clsExpCommFunc.gUser.UserID
        _MasterRevInFo.strCreator = Common.clsExpCommFunc.gUser.UserID

        _MasterRevInFo.dtModDate = Date.Parse(Today.ToShortDateString & " " & Now.ToShortTimeString)

        ' The requested delivery date is stored with no time part.
        _MasterRevInFo.dtRequestDeliveryDate = Date.Parse(dtpReqDelivery.DateTime.ToShortDateString)


        ' Cost center, shipping method, shipping term and tax scheme are parsed as integers only
        ' when their editor holds text; if it is blank, the record's existing value stays.
        If Not Common.GetString(glkCostCenter.EditValue) = String.Empty Then _MasterRevInFo.intCostCenter = Int32.Parse(Common.GetString(glkCostCenter.EditValue))

        If Not Common.GetString(glkShipMethod.EditValue) = String.Empty Then _MasterRevInFo.intShippingMethod = Int32.Parse(Common.GetString(glkShipMethod.EditValue))

        If Not Common.GetString(glkShipTerm.EditValue) = String.Empty Then _MasterRevInFo.intShippingTerm = Int32.Parse(Common.GetString(glkShipTerm.EditValue))

        If Not glkTaxScheme.EditValue Is Nothing Then
            If Not glkTaxScheme.EditValue.ToString.Trim = String.Empty Then _MasterRevInFo.intTaxScheme = Int32.Parse(glkTaxScheme.EditValue.ToString)
        End If
        _MasterRevInFo.strRemark = MemoRemark.Text
        If Not Me.txtNetAmount.Text.Trim = String.Empty Then _MasterRevInFo.dblNetAmount = Common.GetDouble(txtNetAmount.Text.Trim)

        _MasterRevInFo.strReserveCol1 = txtReserveCol1.Text.Trim
        _MasterRevInFo.strReserveCol2 = txtReserveCol2.Text.Trim
        _MasterRevInFo.strReserveCol3 = txtReserveCol3.Text.Trim
        _MasterRevInFo.strReserveCol4 = txtReserveCol4.Text.Trim
        _MasterRevInFo.strReserveCol5 = txtReserveCol5.Text.Trim
        _MasterRevInFo.strReserveCol6 = txtReserveCol6.Text.Trim
        _MasterRevInFo.strReserveCol7 = txtReserveCol7.Text.Trim
        _MasterRevInFo.strReserveCol8 = txtReserveCol8.Text.Trim

        ' Reserve dates 9 and 10 are set only when their editors hold a value, and each takes the
        ' current time of day.
        If Not Common.GetString(dtpReserveCol9.EditValue).Trim = String.Empty Then
            _MasterRevInFo.dtReserveCol9 = Date.Parse(dtpReserveCol9.DateTime.ToShortDateString & " " & Now.ToShortTimeString)
        End If
        If Not Common.GetString(dtpReserveCol10.EditValue).Trim = String.Empty Then
            _MasterRevInFo.dtReserveCol10 = Date.Parse(dtpReserveCol10.DateTime.ToShortDateString & " " & Now.ToShortTimeString)
        End If

        ' The four numeric reserve fields go from spin values through string conversion to
        ' GetDouble.
        _MasterRevInFo.dblReservecol11 = Common.GetDouble(spnReserveCol11.Value.ToString)
        _MasterRevInFo.dblReservecol12 = Common.GetDouble(spnReserveCol12.Value.ToString)
        _MasterRevInFo.dblReservecol13 = Common.GetDouble(spnReserveCol13.Value.ToString)
        _MasterRevInFo.dblReservecol14 = Common.GetDouble(spnReserveCol14.Value.ToString)
        _MasterRevInFo.strReserveCol15 = MemoReserveCol15.Text

        _MasterRevInFo.intCompanyID = gCompanyID

    End Sub

    ''' <summary>
    ''' Blanks every reserve-column editor, except reserve date 10, which is reset to today in
    ''' gDateFormat instead of being left empty.
    ''' </summary>
    Protected Sub ClearReserveColValue()

        txtReserveCol1.Text = ""
        txtReserveCol2.Text = ""
        txtReserveCol3.Text = ""
        txtReserveCol4.Text = ""
        txtReserveCol5.Text = ""
        txtReserveCol6.Text = ""
        txtReserveCol7.Text = ""
        txtReserveCol8.Text = ""

        dtpReserveCol9.Text = String.Empty
        dtpReserveCol10.Text = Format(Today, gDateFormat)

        spnReserveCol11.Text = ""
        spnReserveCol12.Text = ""
        spnReserveCol13.Text = ""
        spnReserveCol14.Text = ""

        MemoReserveCol15.Text = ""

    End Sub

    ''' <summary>
    ''' Resets the supplier-related header fields, PO number, revision and status, and sets the
    ''' transaction date back to today.
    ''' </summary>
    Protected Sub ClearSupplierInfo()

        ' Each lookup is set to Nothing and then to an empty string, so it ends up holding an
        ' empty string rather than Nothing.
        glkSupplier.EditValue = Nothing
        glkSupplier.EditValue = String.Empty

        cboAttentionTo.EditValue = Nothing
        cboAttentionTo.EditValue = String.Empty

        txtFaxNo.Text = String.Empty
        txtSuppTelNo.Text = String.Empty
        MemoAddress.Text = String.Empty

        glkPaymentTerm.EditValue = Nothing
        glkPaymentTerm.EditValue = String.Empty
        glkCurrency.EditValue = Nothing
        glkCurrency.EditValue = String.Empty
        ' After clearing, the currency is set back to the local currency.
        glkCurrency.EditValue = gLocalCurr
        ChkShipSameBill.Checked = False

        glkCostCenter.EditValue = Nothing
        glkCostCenter.EditValue = String.Empty

        txtPoNo.Text = String.Empty
        txtRevision.Text = String.Empty
        ShipToInfo = Nothing
        txtStatus.Text = String.Empty
        dtTxnDate.EditValue = Today

    End Sub

    ''' <summary>
    ''' Turns a pick in the item lookup into a new grid line.
    ''' </summary>
    Private Sub glkItem_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles glkItem.EditValueChanged
        If glkItem.EditValue Is Nothing Then
            Exit Sub
        Else
            If glkItem.EditValue.ToString.Trim = String.Empty Then Exit Sub
        End If

        ' UOMs are registered before the row is added, so the UOM data for the item exists when
        ' the new row needs it.
        If Not glkItem.EditValue Is Nothing Then Me.AddUOMIntoHashTbl(glkItem.EditValue.ToString)
        If Not glkItem.EditValue Is Nothing Then Me.AddRecordIntoGrid(glkItem.EditValue.ToString)
        ' Emptying the lookup raises this event again, but that pass exits at the Nothing check;
        ' it also lets the same item be picked again.
        glkItem.EditValue = Nothing
    End Sub

    ''' <summary>
    ''' Before a lookup popup opens, a server-mode source is reloaded so the list reflects current
    ''' database rows.
    ''' </summary>
    Private Sub GlkLookUpEdit_Popup(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If TypeOf (sender) Is GridLookUpEdit Then
            If TypeOf (TryCast(sender, GridLookUpEdit).Properties.DataSource) Is DevExpress.Xpo.XPServerCollectionSource Then
                TryCast(TryCast(sender, GridLookUpEdit).Properties.DataSource, DevExpress.Xpo.XPServerCollectionSource).Reload()
            End If

        End If

        ' A supplier and then a currency must be chosen first; if either is missing, an error is
        ' shown and focus moves to that editor.
        If glkSupplier.EditValue Is Nothing OrElse glkSupplier.EditValue.ToString.Trim = String.Empty Then
            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, ENTER_SUPPLIER_CODE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            glkSupplier.Focus()
            Exit Sub
        End If

        If glkCurrency.EditValue Is Nothing OrElse glkCurrency.EditValue.ToString.Trim = String.Empty Then
            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_ENTER_CURRENCY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            glkCurrency.Focus()
            Exit Sub
        End If

    End Sub


    ''' <summary>
    ''' Limits the UOM dropdown for one grid row to the units registered for that row's item code.
    ''' </summary>
    Protected Sub SetUOMFilterForSelectedRow(ByRef RepSender As RepositoryItemGridLookUpEdit, ByVal Rowhandle As Integer)
        Try
            If gv.RowCount > 0 AndAlso gv.IsValidRowHandle(Rowhandle) Then
                Dim strCode As String = String.Empty

                strCode = gv.GetRowCellValue(Rowhandle, "ItemCode").ToString.Trim
                ' Rows with no item code leave the dropdown's current filter as it was.
                If strCode.Trim.Equals(String.Empty) = False Then
                    ' Only the closing parenthesis is added here, so the text from GetStringFromHs
                    ' has to open the value list itself.
                    RepSender.View.ActiveFilterString = clsGrid.UOMColumnName & " in " & GetStringFromHs(strCode).Trim() & ")"

                End If
            End If

        Catch ex As IndexOutOfRangeException

        End Try

    End Sub

#End Region
End Class
