' Moves data between the sales delivery order form and its revision records, and controls grid
' editing and header locking. The two Construct methods read the grid and header controls into
' revision detail and master objects passed by reference. Both depend on form state such as
' intRevNo and intCompanyID being set first. The grid event handlers decide which cells get
' editors and which cells may open, and they validate quantities against the linked sales order.
' The other routines show the advanced search, reset the reserve fields and lock the
' customer-related header fields once a sales order number is present.
#Region "Imports"

Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports System.Drawing.Printing
Imports System.Web
Imports eStockCardCustomReport

#End Region

Partial Public Class XtraFrmSalesDeliveryOrder
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Function/Sub"

    ''' <summary>
    ''' Fills one revision detail record from the grid row at RowNumber. Several fields are set only
    ''' when the cell is non-empty: both dates and the first two reserve columns. For an empty cell,
    ''' the record keeps whatever value it already held. intRevNo is read from form state, so it
    ''' must hold the current revision before this is called.
    ''' </summary>
    Protected Sub ContructValueForRevDetail(ByRef _detailRow As clsNewSalesDeliveryOrder.SalesDeliveryOrderRevRelDetailTable, ByVal RowNumber As Integer, ByVal CurrRatio As Double)


        _detailRow.intIdx = gv.GetRowCellValue(RowNumber, GCOL_INDEX).ToString
        _detailRow.RevTxnNo = intRevNo
        _detailRow.ItemCode = GetString(gv.GetRowCellValue(RowNumber, GCOL_ITEM_CODE))
        _detailRow.ItemDesc = GetString(gv.GetRowCellValue(RowNumber, GCOL_ITEM_DESC))
        _detailRow.Qty = GetDouble(gv.GetRowCellValue(RowNumber, GCOL_QTY))
        _detailRow.UOM = GetString(gv.GetRowCellValue(RowNumber, GCOL_UOM))
        _detailRow.SerialNo = GetString(gv.GetRowCellValue(RowNumber, GCOL_SERIAL_NUMBER))
        _detailRow.BatchNo = GetString(gv.GetRowCellValue(RowNumber, GCOL_BATCH_NUMBER))
        _detailRow.LotNo = GetString(gv.GetRowCellValue(RowNumber, GCOL_LOT_NUMBER))
        _detailRow.Packing = GetString(gv.GetRowCellValue(RowNumber, GCOL_PACKING))

        ' An empty date cell leaves the field untouched. A non-empty one goes through
        ' DateTime.Parse under the current culture, so text in another date format throws.
        If GetString(gv.GetRowCellValue(RowNumber, GCOL_EXPIRY_DATE)) <> String.Empty Then
            _detailRow.ExpiryDate = DateTime.Parse(GetString(gv.GetRowCellValue(RowNumber, GCOL_EXPIRY_DATE)))
        End If

        If GetString(gv.GetRowCellValue(RowNumber, GCOL_PRODUCE_DATE)) <> String.Empty Then
            _detailRow.ProduceDate = DateTime.Parse(GetString(gv.GetRowCellValue(RowNumber, GCOL_PRODUCE_DATE)))
        End If

        ' Reserve columns 1 and 2 are numeric and parsed with Double.Parse. Columns 3 to 5 below
        ' are copied as plain text.
        If gv.GetRowCellValue(RowNumber, GROL_C1).ToString <> String.Empty Then
            _detailRow.ReserveCol1 = Double.Parse(gv.GetRowCellValue(RowNumber, GROL_C1).ToString)
        End If
        If gv.GetRowCellValue(RowNumber, GROL_C2).ToString <> String.Empty Then
            _detailRow.ReserveCol2 = Double.Parse(gv.GetRowCellValue(RowNumber, GROL_C2).ToString)
        End If

        _detailRow.ReserveCol3 = gv.GetRowCellValue(RowNumber, GROL_C3).ToString
        _detailRow.ReserveCol4 = gv.GetRowCellValue(RowNumber, GROL_C4).ToString
        _detailRow.ReserveCol5 = gv.GetRowCellValue(RowNumber, GROL_C5).ToString

        _detailRow.MoreDesc = GetString(gv.GetRowCellValue(RowNumber, GCOL_MORE_DESC))
        _detailRow.CompanyID = intCompanyID

    End Sub

    ''' <summary>
    ''' Builds the revision master record from the header controls. This is the header counterpart
    ''' of ContructValueForRevDetail and reads the same intRevNo and intCompanyID form state.
    ''' </summary>
    Protected Sub ConstructValueForMasterRev(ByRef _MasterRevInFo As clsNewSalesDeliveryOrder.SalesDeliveryOrderRevRelTable)

        ' A blank or missing customer selection sets both code and name to empty, so the pair
        ' always agrees.
        If Not glkCustomer.EditValue Is Nothing AndAlso glkCustomer.EditValue.ToString.Trim <> String.Empty Then
            _MasterRevInFo.strCustCode = glkCustomer.EditValue.ToString
            _MasterRevInFo.strCustName = glkCustomer.Text
        Else
            _MasterRevInFo.strCustCode = String.Empty
            _MasterRevInFo.strCustName = String.Empty
        End If

        _MasterRevInFo.bMultipleCust = False
        _MasterRevInFo.strContact = cboAttentionTo.Text.Trim
        _MasterRevInFo.strTelNo = txtCustTelNo.Text.Trim
        _MasterRevInFo.strFaxNo = txtFaxNo.Text.Trim
        _MasterRevInFo.strBillTo = MemoBillto.Text.Trim
        _MasterRevInFo.strCustPoNo = txtCustPo.Text.Trim


        If glkPaymentTerm.EditValue Is Nothing Then
            _MasterRevInFo.strPayTerm = String.Empty
        Else
            _MasterRevInFo.strPayTerm = glkPaymentTerm.EditValue.ToString.Trim
        End If

        ' With no currency selected, the record falls back to strBaseCurrency rather than an empty
        ' string.
        If glkCurrency.EditValue Is Nothing Then
            _MasterRevInFo.strCurrency = strBaseCurrency
        Else
            _MasterRevInFo.strCurrency = glkCurrency.EditValue.ToString.Trim
        End If

        ' Ship-to follows a fixed precedence. The address in the first row of dtDefaultShipTo
        ' wins. Otherwise the bill-to text is used when the same-as-bill box is checked, or an
        ' empty string when it is not.
        If Not dtDefaultShipTo Is Nothing AndAlso dtDefaultShipTo.Tables.Count > 0 AndAlso dtDefaultShipTo.Tables(0).Rows.Count > 0 Then
            _MasterRevInFo.strShipTo = dtDefaultShipTo.Tables(0).Rows(0)("fld_Address").ToString
        Else
            If ChkShipSameBill.CheckState = CheckState.Checked Then
                _MasterRevInFo.strShipTo = MemoBillto.Text
            Else
                _MasterRevInFo.strShipTo = String.Empty
            End If
        End If

        ' A dash is stored as the sales rep when nothing is selected.
        If glkSalesInCharge.EditValue Is Nothing Then
            _MasterRevInFo.strSalesRep = "-"
        Else
            _MasterRevInFo.strSalesRep = glkSalesInCharge.EditValue.ToString.Trim
        End If

        ' The same default ship-to row decides bShipToSame. When its flag is DBNull, or there is
        ' no row, the checkbox state is used instead.
        If Not dtDefaultShipTo Is Nothing AndAlso dtDefaultShipTo.Tables.Count > 0 AndAlso dtDefaultShipTo.Tables(0).Rows.Count > 0 Then
            If Convert.IsDBNull(dtDefaultShipTo.Tables(0).Rows(0)("fld_ShipToSame")) Then
                _MasterRevInFo.bShipToSame = ChkShipSameBill.Checked
            Else
                _MasterRevInFo.bShipToSame = CBool(dtDefaultShipTo.Tables(0).Rows(0)("fld_ShipToSame"))
            End If
        Else
            _MasterRevInFo.bShipToSame = ChkShipSameBill.Checked
        End If

        ' When intRevNo is -1 the status is forced to "Confirm". Otherwise the status shown in the
        ' text box is kept.
        If intRevNo = -1 Then
            _MasterRevInFo.strStatus = "Confirm"
        Else
            _MasterRevInFo.strStatus = txtStatus.Text.Trim
        End If

        ' Keeps only the date part of the picker and attaches the current clock time. For example,
        ' a picker value at 09:00 saved when the clock reads 14:30 is stored at 14:30. Going
        ' through short strings also drops the seconds.
        _MasterRevInFo.dtTxnDate = DateTime.Parse(dtTxnDate.DateTime.ToShortDateString & " " & Now.ToShortTimeString)
        ' A blank revision box is stored as "0".
        If txtRevision.Text.Trim = String.Empty Then
            _MasterRevInFo.strRevisionNo = "0"
        Else
            _MasterRevInFo.strRevisionNo = txtRevision.Text.Trim
        End If

        _MasterRevInFo.DeliveryDate = dtDeliveryDate.DateTime
        ' The current session user is written as both modifier and creator.
        _MasterRevInFo.strModUser = UserSession.UserID
        _MasterRevInFo.strCreator = UserSession.UserID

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

        ' Reserve dates 9 and 10 are set only when their picker holds a value, and they get the
        ' same current-time treatment as the transaction date.
        If GetString(dtpReserveCol9.EditValue).Trim <> String.Empty Then
            _MasterRevInFo.dtReserveCol9 = DateTime.Parse(dtpReserveCol9.DateTime.ToShortDateString & " " & Now.ToShortTimeString)
        End If

        If GetString(dtpReserveCol10.EditValue).Trim <> String.Empty Then
            _MasterRevInFo.dtReserveCol10 = DateTime.Parse(dtpReserveCol10.DateTime.ToShortDateString & " " & Now.ToShortTimeString)
        End If

        ' Spin values go through ToString and Double.Parse, so they are read with the current
        ' culture's number format.
        _MasterRevInFo.dblReservecol11 = Double.Parse(spnReserveCol11.Value.ToString)
        _MasterRevInFo.dblReservecol12 = Double.Parse(spnReserveCol12.Value.ToString)

        _MasterRevInFo.dblReservecol13 = Double.Parse(spnReserveCol13.Value.ToString)
        _MasterRevInFo.dblReservecol14 = Double.Parse(spnReserveCol14.Value.ToString)

        _MasterRevInFo.strReserveCol15 = memoreserveCol15.Text

        _MasterRevInFo.intCompanyID = intCompanyID

    End Sub

    ''' <summary>
    ''' Seeds the shared __AdvancedSearchOption with the current SO number and customer, then opens
    ''' the dialog. If the dialog is not canceled, the chosen values are written back to the search
    ''' controls and the search runs. Other options in that field persist between calls because the
    ''' field is reused.
    ''' </summary>
    Protected Sub ShowAdvancedSearch(ByVal Sender As Object)

        __AdvancedSearchOption.SoNo = GetString(txtSearchSONo.EditValue)
        __AdvancedSearchOption.CustomerCode = GetString(glkSearchCustomer.EditValue)

        __AdvancedSearchOption = XtraFrmAdvancedSearchS.ShowAdvancdSearch(__AdvancedSearchOption)

        If Not __AdvancedSearchOption.Canceled Then

            txtSearchSONo.Text = __AdvancedSearchOption.SoNo
            glkSearchCustomer.EditValue = __AdvancedSearchOption.CustomerCode
            btnSearch_Click(Sender, Nothing)

        End If


    End Sub

  
#End Region

#Region "Event"

    ''' <summary>
    ''' Adds the text the user typed into the sales-in-charge lookup as a new row of its DataTable,
    ''' filling only fld_Description. Setting Handled tells the editor the new value has been dealt
    ''' with.
    ''' </summary>
    Private Sub ProcessNewValue_SalesInCharge(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ProcessNewValueEventArgs)
        Dim row As DataRow = TryCast(glkSalesInCharge.Properties.DataSource, DataTable).NewRow
        row("fld_Description") = e.DisplayValue.ToString
        TryCast(glkSalesInCharge.Properties.DataSource, DataTable).Rows.Add(row)
        glkSalesInCharge.Properties.View.RefreshData()
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Chooses a per-cell editor for data rows only, since negative handles are group or special
    ''' rows. The remove column gets the delete button and the more-description column gets
    ''' RepMoreDesc. Setting RepositoryItem to Nothing leaves a cell on its column's own editor.
    ''' </summary>
    Private Sub gv_CustomRowCellEdit(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.CustomRowCellEditEventArgs) Handles gv.CustomRowCellEdit
        If e.RowHandle >= 0 AndAlso Not e.Column Is Nothing Then
            Select Case e.Column.FieldName
                Case GCOL_ITEM_DESC
                    If gv.IsValidRowHandle(e.RowHandle) AndAlso GetString(gv.GetRowCellValue(e.RowHandle, GCOL_ITEM_CODE)) = String.Empty Then
                        e.RepositoryItem = Nothing
                    Else
                        e.RepositoryItem = Nothing
                    End If

                Case GCOL_REMOVE_BUTTON
                    If gv.IsValidRowHandle(e.RowHandle) Then
                        e.RepositoryItem = RepcmdDelete
                    End If

                Case GCOL_MORE_DESC
                    If gv.IsValidRowHandle(e.RowHandle) Then
                        e.RepositoryItem = RepMoreDesc
                    End If

            End Select

        End If
    End Sub

    ''' <summary>
    ''' Decides whether the focused cell may open an editor. Only the two UOM columns are
    ''' restricted.
    ''' </summary>
    Private Sub gv_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles gv.ShowingEditor
        If gv.IsValidRowHandle(gv.FocusedRowHandle) AndAlso Not gv.FocusedColumn Is Nothing Then
            If gv.FocusedColumn Is gv.Columns(GCOL_UOM_OTHER) Then
                ' The alternative UOM column stays locked once both item code and UOM are filled.
                ' Otherwise the current UOM is registered and RepUOM is filtered for this row
                ' before the editor opens.
                If gv.GetRowCellValue(gv.FocusedRowHandle, GCOL_ITEM_CODE).ToString.Trim <> String.Empty AndAlso gv.GetRowCellValue(gv.FocusedRowHandle, GCOL_UOM).ToString.Trim <> String.Empty Then
                    e.Cancel = True
                Else
                    AddUOMIntoHashTbl(gv.GetRowCellValue(gv.FocusedRowHandle, GCOL_UOM).ToString.Trim)
                    SetUOMFilterForSelectedRow(RepUOM, gv.FocusedRowHandle)
                    e.Cancel = False
                End If
            ElseIf gv.FocusedColumn Is gv.Columns(GCOL_UOM) Then
                ' The main UOM column is editable only while the row has no item code.
                If gv.GetRowCellValue(gv.FocusedRowHandle, GCOL_ITEM_CODE).ToString.Trim <> String.Empty Then
                    e.Cancel = True
                Else
                    e.Cancel = False
                End If
            End If
        End If
    End Sub

    Private Sub gv_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gv.CellValueChanged
        If e.Column.FieldName = GCOL_UOM_RATIO Then
            If e.Column.FieldName = GCOL_QTY Then
                If IsNumeric(e.Value) Then
                    If e.Value.ToString.Trim <> String.Empty AndAlso CDbl(e.Value) <= 0 Then
                        XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_MUST_POSITIVE_NUMERIC, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ' The quantity is cleared to DBNull and the row is refreshed so the grid
                        ' shows the blank immediately.
                        gv.GetDataRow(e.RowHandle)(GCOL_QTY) = DBNull.Value
                        gv.RefreshRow(e.RowHandle)
                        Exit Sub
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Checks a quantity as it is typed. An invalid result keeps the editor open and shows
    ''' ErrorText.
    ''' </summary>
    Private Sub gv_ValidatingEditor(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs) Handles gv.ValidatingEditor
        If Not gv.FocusedColumn Is Nothing Then
            If gv.FocusedColumn.FieldName = GCOL_QTY AndAlso Not e.Value Is Nothing AndAlso e.Value.ToString.Trim <> String.Empty AndAlso IsNumeric(e.Value) Then
                ' Negative quantities are rejected. Zero passes both tests, so it is accepted
                ' without the over-delivery check.
                If CDbl(e.Value) < 0 Then
                    e.ErrorText = My.Resources.Msg_COM_MUST_POSITIVE_NUMERIC
                    e.Valid = False
                End If
                If CDbl(e.Value) > 0 Then
                    If txtSoNo.Text.Trim <> String.Empty Then
                        ' The over-delivery check runs only when the order has a sales order
                        ' number. A latest revision of -1 from the lookup skips the check.
                        Dim intCurrentSORevision As Integer = clsNewSalesOrder.GetLatestRevisioNo(dbconn, txtSoNo.Text, intCompanyID)

                        If intCurrentSORevision <> -1 Then
                            ' The check is made against this row's original document number and
                            ' item code at the sales order's latest revision. A False result
                            ' blocks the entered quantity.
                            If Not clsNewSalesOrder.IsSalesOrderOverDelivered(dbconn, intCompanyID, CDbl(e.Value), gv.GetRowCellValue(gv.FocusedRowHandle, GCOL_ORI_DOCNO).ToString, gv.GetRowCellValue(gv.FocusedRowHandle, GCOL_ITEM_CODE).ToString, intCurrentSORevision.ToString) Then
                                e.ErrorText = "Unable to deliver more than Sales Order Original Qty/Revision"
                                e.Valid = False
                            End If
                        End If
                    End If
                End If
            End If
        End If

    End Sub
#End Region

#Region "Other Func"

    ''' <summary>
    ''' Resets every header reserve field. Reserve date 10 is set to today in the user's short date
    ''' format rather than blanked, so ConstructValueForMasterRev will store it (with the current
    ''' time) unless the user clears it.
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
        dtpReserveCol10.Text = Format(Today, UserSession.ShortDateFormat)

        spnReserveCol11.Text = ""
        spnReserveCol12.Text = ""

        spnReserveCol13.Text = ""
        spnReserveCol14.Text = ""

        memoreserveCol15.Text = ""
    End Sub

    ''' <summary>
    ''' Fields stay enabled only when the SO number is blank and NoLock is True. For example, any SO
    ''' number disables them regardless of NoLock, and a blank SO number with NoLock False also
    ''' disables them.
    ''' </summary>
    Protected Sub EnableOrDisableIfSONOExistsEnabele(ByVal NoLock As Boolean)

        Dim isEnable As Boolean = True
        If txtSoNo.Text.Trim <> String.Empty Then
            isEnable = False
        End If

        If isEnable Then
            isEnable = NoLock
        End If

        glkCustomer.Enabled = isEnable
        cmdCustomerFilter.Enabled = isEnable
        cboAttentionTo.Enabled = isEnable
        txtCustTelNo.Enabled = isEnable
        txtFaxNo.Enabled = isEnable
        MemoBillto.Enabled = isEnable
        txtCustPo.Enabled = isEnable
        glkPaymentTerm.Enabled = isEnable
        glkSalesInCharge.Enabled = isEnable
        ChkShipSameBill.Enabled = isEnable
        glkCurrency.Enabled = isEnable

        cmdCustomerFilter.Enabled = isEnable


    End Sub


#End Region


End Class
