' Validates and maintains a picking-list form, with state shared through the customer dataset, the
' transaction dataset, the conversion info and the list of user-defined field columns. VerifyInput
' checks that the picking is still open, then checks the header lookups, then checks grid rows,
' and stops at the first failure with -1. Clicking a transaction-list row either loads a picking
' or converts a sales order, depending on the search mode. The revision button reloads a chosen
' valid revision and sets the control state by whether that revision is the latest.
' UpdateQtyStatus totals posted quantity per sales order, rejects over-retrieval, and writes a
' status into each order's grid row.
#Region "Imports"

Imports eStockCard.CommonClass

Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraEditors
#End Region

Partial Public Class XtraFrmNewPickingList
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Declarations"
    ''' <summary>
    ''' Only the first row of the first table is read or written here, by the ship-to checkbox
    ''' handler.
    ''' </summary>
    Private dsCust As DataSet
    ''' <summary>
    ''' The schema of the first table is used by GetRevision to build the detached row that requests
    ''' a revision reload.
    ''' </summary>
    Private ds As DataSet
    ''' <summary>
    ''' Filled from the form by PopulateConvertToInfo.
    ''' </summary>
    Private mConvertToInfo As New SalesModuleConvertToInfo
    ''' <summary>
    ''' Grid column names whose cells must be non-blank on each row that VerifyInput checks.
    ''' </summary>
    Private mListOfUDF As ArrayList

#End Region

#Region "Validation"
    ''' <summary>
    ''' Returns 0 when every check passes and -1 at the first failure, after showing a message and
    ''' focusing the offending control or row.
    ''' </summary>
    Protected Function VerifyInput() As Integer
        Dim intNoError As Integer = 0

        ' This check runs before any field check, so a picking that is no longer open is switched
        ' to the completed control state and none of its input is examined.
        If clsNewSalesPicking.IsPickingStillOpen(AppGlobals.Current.ClientConnection, mintRevisionNo) = False Then
            Dim ans As DialogResult = XtraMessageBox.Show(LookAndFeel, GetStringResource(GetStringResource.MessageID.MSG0252), My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            EnableControl(TXN_STATUS_COMPLETED)
            Return -1
        End If

        'Customer
        If CType(glkCustomer, GridLookUpEdit).Text.Trim = String.Empty Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_ENTER_CUSTOMER, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            glkCustomer.Focus()
            Return -1
        End If

        'Payment Term
        If CType(glkPaymentTerm, LookUpEdit).EditValue Is Nothing OrElse CType(glkPaymentTerm, LookUpEdit).EditValue.ToString.Trim = String.Empty Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_SO_ENTER_PAYMENT_TERM, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            glkPaymentTerm.Focus()
            Return -1
        End If

        'Item
        If gv.RowCount = 0 Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.msg_ENTER_ITEM_CODE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            glkItem.Focus()
            Return -1
        End If

        ' Only rows whose ColumnItem cell is empty go through the nested checks; a row with a
        ' non-empty ColumnItem value is skipped entirely. The checks run in order: item code,
        ' required quantity, unit, then each user-defined field. Each check that passes clears the
        ' column error an earlier run may have set.
        Dim intRow As Integer 'Row Count
        For intRow = 0 To gv.RowCount - 1
            If gv.GetRowCellValue(intRow, ColumnItem).ToString = String.Empty Then
                If gv.GetRowCellValue(intRow, ColumnItemCode).ToString = String.Empty Then
                    XtraMessageBox.Show(LookAndFeel, My.Resources.msg_ENTER_ITEM_CODE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    gv.FocusedRowHandle = intRow
                    gv.SelectRow(intRow)
                    gv.SetColumnError(gv.Columns(ColumnItemCode), My.Resources.msg_ENTER_ITEM_CODE, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical)
                    gv.Focus()
                    Return -1
                Else
                    gv.SetColumnError(gv.Columns(ColumnItemCode), Nothing)

                    If gv.GetRowCellValue(intRow, ColumnReqQty).ToString = String.Empty Then
                        XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_ENTER_REQUIRED_QTY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        gv.FocusedRowHandle = intRow
                        gv.SelectRow(intRow)
                        gv.SetColumnError(gv.Columns(ColumnReqQty), My.Resources.Msg_ENTER_REQUIRED_QTY, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical)
                        gv.Focus()
                        Return -1
                    Else
                        gv.SetColumnError(gv.Columns(ColumnReqQty), Nothing)
                        If gv.GetRowCellValue(intRow, "Unit").ToString = String.Empty Then
                            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_UOM_NOT_FOUND, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            gv.FocusedRowHandle = intRow
                            gv.SelectRow(intRow)
                            gv.SetColumnError(gv.Columns("Unit"), My.Resources.Msg_UOM_NOT_FOUND, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical)
                            gv.Focus()
                            Return -1
                        Else
                            gv.SetColumnError(gv.Columns("Unit"), Nothing)

                            For Each str_UDF As String In mListOfUDF
                                ' User-defined field names with no matching grid column are
                                ' ignored rather than treated as errors.
                                If gv.Columns(str_UDF) IsNot Nothing Then
                                    If Common.GetString(gv.GetRowCellValue(intRow, str_UDF)).Trim = String.Empty Then
                                        XtraMessageBox.Show(LookAndFeel, GetStringResource(GetStringResource.MessageID.MSG0329), My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        gv.FocusedRowHandle = intRow
                                        gv.SelectRow(intRow)
                                        gv.SetColumnError(gv.Columns(str_UDF), GetStringResource(GetStringResource.MessageID.MSG0331), DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical)
                                        gv.Focus()
                                        Return -1
                                    Else
                                        gv.SetColumnError(gv.Columns(str_UDF), Nothing)
                                    End If
                                End If
                            Next


                        End If
                    End If
                End If
            End If
        Next

p1:
        ' intNoError is never changed, so reaching here always returns 0.
        Return intNoError
    End Function
#End Region

    Private Sub gcTxnList_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gcTxnList.MouseDown
        Dim hit As GridHitInfo = GridViewTxnList.CalcHitInfo(e.X, e.Y)
        ' Negative row handles are not data rows, so clicks on headers or empty space do nothing.
        ' A search mode other than the two cases below also does nothing.
        If hit.RowHandle >= 0 Then
            Dim row As DataRow = Nothing
            row = GridViewTxnList.GetDataRow(hit.RowHandle)
            If row IsNot Nothing Then
                Dim strSearchby As String = cmbSearchBy.EditValue.ToString
                Select Case strSearchby
                    Case SEARCH_BY_PICKING
                        GetTxnMasterRow(row)
                    Case SEARCH_BY_SO
                        GetConvertSalesOrderTxnToPicking(row)
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checked copies the bill-to memo into the customer row and sets the same-address flag.
    ''' Unchecked clears the flag. The indeterminate state changes nothing. Both branches require
    ''' the customer dataset to have at least one row.
    ''' </summary>
    Private Sub ChkShipSameBill_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkShipSameBill.CheckStateChanged
        If ChkShipSameBill.CheckState = CheckState.Checked Then
            If Not dsCust Is Nothing AndAlso dsCust.Tables.Count > 0 AndAlso dsCust.Tables(0).Rows.Count > 0 Then

                Dim dr_ As DataRow
                dr_ = dsCust.Tables(0).Rows(0)

                dr_(SalesTxnType.Column_BillTo) = MemoBillto.Text
                dr_(SalesTxnType.Column_IsShipToSameAsBillTo) = True

            End If
        ElseIf ChkShipSameBill.CheckState = CheckState.Unchecked Then
            If Not dsCust Is Nothing AndAlso dsCust.Tables.Count > 0 AndAlso dsCust.Tables(0).Rows.Count > 0 Then

                Dim dr_ As DataRow
                dr_ = dsCust.Tables(0).Rows(0)
                If dsCust.Tables(0).Columns.Contains(SalesTxnType.Column_ShipTo) Then
                    ' ShipTo is cleared only when the stored BillTo still equals the memo. For
                    ' example, checking with memo "A St" stores "A St". Unchecking while the memo
                    ' still reads "A St" blanks ShipTo, but editing the memo to "B St" first keeps
                    ' ShipTo.
                    If Common.GetString(dr_(SalesTxnType.Column_BillTo)).Equals(MemoBillto.Text) Then
                        dr_(SalesTxnType.Column_ShipTo) = String.Empty
                    End If
                End If

                dr_(SalesTxnType.Column_IsShipToSameAsBillTo) = False

            End If
        End If
    End Sub

    Private Sub txtRevision_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtRevision.ButtonClick
        ' The revision transaction number starts at -1 and the viewer returns the selected
        ' revision, which goes straight to GetRevision.
        Dim _InfoIn As New CheckRevisionInfo
        _InfoIn.intCompanyID = AppGlobals.Current.CompanyID
        _InfoIn.intRevTxnNo = -1
        _InfoIn.strTxnNo = mstrTxnNo
        _InfoIn.strRevisionNo = txtRevision.Text.Trim
        _InfoIn.strType = SalesTxnType.Name

        Dim _InfoOut As CheckRevisionInfo = XtraFrmViewRevision.ViewRevision(_InfoIn)
        GetRevision(_InfoOut)
    End Sub

    Protected Sub GetRevision(ByVal _RevisionInfo As CheckRevisionInfo)
        ' The comparison is trimmed and case-insensitive, so choosing the revision already shown
        ' does nothing.
        If _RevisionInfo.strRevisionNo.ToUpper.Trim.Equals(mstrRevisionNo.ToUpper.Trim) = True Then
            Exit Sub
        Else
            Dim oSalesComm As New SalesComm(AppGlobals.Current.ClientConnection)
            If oSalesComm.IsValidRevision(_RevisionInfo) = False Then
                _RevisionInfo = Nothing
                oSalesComm = Nothing
                Exit Sub
            Else
                Dim dr As DataRow
                ' NewRow only borrows the table schema; the row is never added to the table and
                ' serves only as the key (transaction number and revision number) passed to
                ' GetTxnMasterRow.
                dr = ds.Tables(0).NewRow()
                dr(Pick_Column_TxnNo) = mstrTxnNo
                dr(Pick_Column_RevisionNo) = _RevisionInfo.intRevTxnNo
                GetTxnMasterRow(dr)
                dr = Nothing

                ' This runs after the reload, so the latest revision takes whatever status text is
                ' shown at that point, and older revisions are forced into the old-revision state.
                If oSalesComm.IsLatestRevision(_RevisionInfo) = True Then
                    EnableControl(txtStatus.Text)
                Else
                    EnableControl(TXN_STATUS_OLD_REVISION)
                End If

                _RevisionInfo = Nothing
                oSalesComm = Nothing
            End If
        End If
    End Sub

    Private Sub cmdConfirm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConfirm.Click
        ConfirmTxn()
    End Sub

#Region "Covert To PopulateConvertToInfo"
    ''' <summary>
    ''' Captures the source of a conversion from the current form: SO number, transaction number,
    ''' current revision and the Picking type. The target type is left blank.
    ''' </summary>
    Protected Sub PopulateConvertToInfo()
        mConvertToInfo.StrSONO = txtSoNo.Text.Trim
        mConvertToInfo.FromTxnNo = txtTxnNo.Text.Trim
        mConvertToInfo.FromRevNo = mintRevisionNo
        mConvertToInfo.FromType = Picking.Name
        mConvertToInfo.ToType = ""

    End Sub
#End Region

#Region "Stock UpdateQtyStatus"

    ''' <summary>
    ''' Returns 0 on success or on an empty grid, which leaves every status untouched. Returns -1
    ''' when a sales order would be over-retrieved, and statuses already written for earlier orders
    ''' stay in place.
    ''' </summary>
    Protected Function UpdateQtyStatus() As Integer
        Dim intError As Integer = 0
        Dim dtStoreMaterial As DataTable
        If gv.RowCount = 0 Then
            GoTo p1
        End If
        ' Snapshot of each grid row that carries an SO number, keeping its grid index so the
        ' status can be written back to that row.
        dtStoreMaterial = New DataTable
        dtStoreMaterial.Columns.Add("SORowIndex")
        dtStoreMaterial.Columns.Add("SONo")
        dtStoreMaterial.Columns.Add("SOQty")
        dtStoreMaterial.Columns.Add("SOUnit")
        dtStoreMaterial.Columns.Add(TxnDetailInfo.DBColumnName.SOUnitFactor)
        Dim intRow As Integer = 0
        For intRow = 0 To gv.RowCount - 1
            If gv.GetRowCellValue(intRow, ColumnSONo).ToString <> String.Empty Then
                Dim r As DataRow = dtStoreMaterial.NewRow
                r("SORowIndex") = intRow
                r("SONo") = gv.GetRowCellValue(intRow, ColumnSONo).ToString
                r("SOQty") = gv.GetRowCellValue(intRow, ColumnSOQty).ToString
                r("SOUnit") = gv.GetRowCellValue(intRow, ColumnSOUnit).ToString
                If gv.GetRowCellValue(intRow, ColumnSOQty).ToString <> String.Empty Then
                    ' Despite the column name, this stores the row's SO quantity as a number, or 0
                    ' when blank, and is what the total is compared against below.
                    r(TxnDetailInfo.DBColumnName.SOUnitFactor) = CDbl(gv.GetRowCellValue(intRow, ColumnSOQty))
                Else
                    r(TxnDetailInfo.DBColumnName.SOUnitFactor) = 0
                End If

                dtStoreMaterial.Rows.Add(r)
            End If
        Next

        '[1].Check Sales Order Over Retrieve
        Dim dblCalQty As Double = 0
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim SOUnit As String
        Dim SONo As String
        For i = 0 To dtStoreMaterial.Rows.Count - 1
            dblCalQty = 0
            Dim intSOUnitFactorIndex As Integer = -1
            ' Sums PostQty / UnitFactor over every grid row with the same trimmed SO number and a
            ' unit, using 1 when the factor is 0. For example, 24 at factor 12 plus 3 at factor 0
            ' gives 2 + 3 = 5. Rows sharing an SO each recompute this same total.
            For j = 0 To gv.RowCount - 1
                If gv.GetRowCellValue(j, ColumnSONo).ToString <> String.Empty And _
                    gv.GetRowCellValue(j, ColumnSONo).ToString.Trim = dtStoreMaterial.Rows(i)("SONo").ToString.Trim Then
                    If gv.GetRowCellValue(j, "Unit").ToString <> String.Empty Then
                        If Common.GetDouble(gv.GetRowCellValue(j, UnitFactor)) <> 0 Then
                            dblCalQty = dblCalQty + (CDbl(gv.GetRowCellValue(j, ColumnPostQty)) / CDbl(gv.GetRowCellValue(j, UnitFactor)))
                        Else
                            dblCalQty = dblCalQty + (CDbl(gv.GetRowCellValue(j, ColumnPostQty)) / 1)
                        End If
                    End If
                ElseIf gv.GetRowCellValue(j, ColumnSONo).ToString = String.Empty And _
                    gv.GetRowCellValue(j, ItemCode).ToString.Trim = dtStoreMaterial.Rows(i)("SONo").ToString.Trim Then
                    intSOUnitFactorIndex = j
                End If
            Next


            If Common.GetString(dtStoreMaterial.Rows(i)("SONo")).Trim <> String.Empty Then
                SONo = Common.GetString(dtStoreMaterial.Rows(i)("SONo")).Trim
                SOUnit = Common.GetString(dtStoreMaterial.Rows(i)("SOUnit")).Trim

                ' The server decides over-retrieval from the SO number, the computed total and the
                ' SO unit; one failure aborts the remaining rows.
                If clsNewSalesPicking.IsSalesOrderOverRetrieve(AppGlobals.Current.ClientConnection, AppGlobals.Current.CompanyID, SONo, dblCalQty, SOUnit) = True Then
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_PICK_SO_QTY_OVER_P1 & SONo & My.Resources.Msg_PICK_SO_QTY_OVER_P2 & SOUnit & My.Resources.Msg_PICK_SO_QTY_OVER_P4, My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return -1
                End If
            End If

            ' Both sides are rounded to the input decimal places before comparing. For example,
            ' with an SO quantity of 10, a total of 10 gives completed, 5 gives partial, 12 gives
            ' pending, and 0 gives a blank status. With an SO quantity of 0 and a total of 0, the
            ' first test matches, so the status is completed rather than blank.
            If Math.Round(CDbl(dtStoreMaterial.Rows(i)(TxnDetailInfo.DBColumnName.SOUnitFactor)), AppGlobals.Current.InputQtyDecimalPoint) = Math.Round(dblCalQty, AppGlobals.Current.InputQtyDecimalPoint) Then
                CType(gv, GridView).SetRowCellValue(CInt(dtStoreMaterial.Rows(i)("SORowIndex")), ColumnSOStatus, TXN_ST_COMPLETED)
            ElseIf Math.Round(CDbl(dtStoreMaterial.Rows(i)(TxnDetailInfo.DBColumnName.SOUnitFactor)), AppGlobals.Current.InputQtyDecimalPoint) > Math.Round(dblCalQty, AppGlobals.Current.InputQtyDecimalPoint) And dblCalQty <> 0 Then
                CType(gv, GridView).SetRowCellValue(CInt(dtStoreMaterial.Rows(i)("SORowIndex")), ColumnSOStatus, TXN_ST_PARTIAL_COMPLETED)
            ElseIf Math.Round(CDbl(dtStoreMaterial.Rows(i)(TxnDetailInfo.DBColumnName.SOUnitFactor)), AppGlobals.Current.InputQtyDecimalPoint) < Math.Round(dblCalQty, AppGlobals.Current.InputQtyDecimalPoint) Then
                CType(gv, GridView).SetRowCellValue(CInt(dtStoreMaterial.Rows(i)("SORowIndex")), ColumnSOStatus, TXN_ST_PENDING)
            ElseIf dblCalQty = 0 Then
                CType(gv, GridView).SetRowCellValue(CInt(dtStoreMaterial.Rows(i)("SORowIndex")), ColumnSOStatus, "")
            End If

        Next

        dtStoreMaterial = Nothing
p1:
        Return intError
    End Function

#End Region

End Class
