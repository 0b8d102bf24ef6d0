' Fills a sales-return master revision record from the form's header controls and controls how the
' return detail grid's cells are edited. ConstructValueForMasterRev reads the header editors, the
' sales order header dataset dtsSOHeader, m_RevisionIndex and m_ScreenMode into the caller's
' record. ShowAdvancedSearch passes the search criteria through the advanced search dialog in oADS
' and reruns the search. The grid handlers pick an editor for each cell, open or cancel editors
' depending on whether the row has an item code or a description, and clear non-positive
' quantities; the two QueryNewValue handlers add typed-in values to their lookup tables.
#Region "Imports"

Imports System.Data.SqlClient
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports Chronos.EStockCard.clsNewSalesReturn.clsConstantNewSalesReturn

#End Region

Partial Public Class XtraFrmSalesReturn
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Method"

    ''' <summary>
    ''' Writes into the caller's record and stores ratio unchanged as cratio. Fields set only under
    ''' a condition (dtReserveCol9, dtReserveCol10, OperationTaskCode/Desc, SalesOrderOrCashSales,
    ''' sono) keep whatever the record already held when that condition fails.
    ''' </summary>
    Protected Sub ConstructValueForMasterRev(ByRef _MasterRevInFo As clsNewSalesReturn.SalesReturnRevRelTable _
                                    , ByVal ratio As Double)

        ' The empty test uses the trimmed text, but the stored code is the untrimmed EditValue; a
        ' blank or whitespace selection stores empty code and name.
        If Not glkCustomer.EditValue Is Nothing AndAlso Not glkCustomer.EditValue.ToString.Trim = String.Empty Then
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
        _MasterRevInFo.strBillTo = MemoBillTo.Text.Trim

        _MasterRevInFo.strCustPoNo = txtCustPo.Text.Trim

        ' A missing payment term becomes empty, while a missing currency falls back to
        ' PublicVariable.Currency rather than empty.
        If glkPaymentTerm.EditValue Is Nothing Then
            _MasterRevInFo.strPayTerm = String.Empty
        Else
            _MasterRevInFo.strPayTerm = glkPaymentTerm.EditValue.ToString.Trim
        End If

        If glkCurrency.EditValue Is Nothing Then
            _MasterRevInFo.strCurrency = PublicVariable.Currency
        Else
            _MasterRevInFo.strCurrency = glkCurrency.EditValue.ToString.Trim
        End If

        _MasterRevInFo.cratio = ratio

        ' Ship-to comes from the first row of the first table of dtsSOHeader whenever that row
        ' exists, whatever the checkbox says. Only without such a row does a checked
        ' ChkShipSameBill copy the untrimmed bill-to memo; otherwise it is empty.
        If dtsSOHeader IsNot Nothing Then
            If dtsSOHeader.Tables.Count > 0 AndAlso dtsSOHeader.Tables(0).Rows.Count > 0 Then
                _MasterRevInFo.strShipTo = dtsSOHeader.Tables(0).Rows(0)(SalesOrderHeader_SHIPTO).ToString
            Else
                If ChkShipSameBill.CheckState = CheckState.Checked Then
                    _MasterRevInFo.strShipTo = MemoBillTo.Text
                Else
                    _MasterRevInFo.strShipTo = String.Empty
                End If
            End If
        Else
            If ChkShipSameBill.CheckState = CheckState.Checked Then
                _MasterRevInFo.strShipTo = MemoBillTo.Text
            Else
                _MasterRevInFo.strShipTo = String.Empty
            End If
        End If

        ' With no sales rep chosen, the literal "None" is stored, not an empty string.
        If glkSalesInCharge.EditValue Is Nothing Then
            _MasterRevInFo.strSalesRep = "None"
        Else
            _MasterRevInFo.strSalesRep = glkSalesInCharge.EditValue.ToString.Trim
        End If

        ' Same source order as ship-to: the loaded header's SHIPTOSAME value wins, and the
        ' checkbox is used when the header value is DBNull or no header row is loaded.
        If dtsSOHeader IsNot Nothing Then
            If dtsSOHeader.Tables.Count > 0 AndAlso dtsSOHeader.Tables(0).Rows.Count > 0 Then
                If Convert.IsDBNull(dtsSOHeader.Tables(0).Rows(0)(SalesOrderHeader_SHIPTOSAME)) = True Then
                    _MasterRevInFo.bShipToSame = ChkShipSameBill.Checked
                Else
                    _MasterRevInFo.bShipToSame = CBool(dtsSOHeader.Tables(0).Rows(0)(SalesOrderHeader_SHIPTOSAME))
                End If
            Else
                _MasterRevInFo.bShipToSame = ChkShipSameBill.Checked
            End If
        Else
            _MasterRevInFo.bShipToSame = ChkShipSameBill.Checked
        End If

        ' m_RevisionIndex of -1 marks a record with no revision yet, so its status is forced to
        ' "Start" instead of the status box text.
        If m_RevisionIndex = -1 Then
            _MasterRevInFo.strStatus = "Start"
        Else
            _MasterRevInFo.strStatus = txtStatus.Text.Trim
        End If

        ' Combines the picked date with the current clock time by formatting both as short strings
        ' and parsing them back, so precision follows the culture's short time format. For
        ' example, a picked date with the clock at 14:35 gives that date at 14:35.
        _MasterRevInFo.dtTxnDate = DateTime.Parse(dtTxnDate.DateTime.ToShortDateString & " " & Now.ToShortTimeString)

        ' A blank revision box means the first revision, "1".
        If txtrevision.Text.Trim = String.Empty Then
            _MasterRevInFo.strRevisionNo = "1"
        Else
            _MasterRevInFo.strRevisionNo = txtrevision.Text.Trim
        End If

        ' The current user is written as both modifier and creator on every call.
        _MasterRevInFo.strModUser = PublicVariable.User.UserID
        _MasterRevInFo.strCreator = PublicVariable.User.UserID
        ' The modification date is today plus the current time, built the same way as the
        ' transaction date.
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


        ' The reserve dates are assigned only when their pickers hold a value, combining the
        ' picked date with the current time.
        If Not Common.GetString(dtpReserveCol9.EditValue).Trim = String.Empty Then
            _MasterRevInFo.dtReserveCol9 = DateTime.Parse(dtpReserveCol9.DateTime.ToShortDateString & " " & Now.ToShortTimeString)
        End If

        If Not Common.GetString(dtpReserveCol10.EditValue).Trim = String.Empty Then
            _MasterRevInFo.dtReserveCol10 = DateTime.Parse(dtpReserveCol10.DateTime.ToShortDateString & " " & Now.ToShortTimeString)
        End If

        ' Spinner values are converted to text and then through Common.GetDouble.
        _MasterRevInFo.dblReservecol11 = Common.GetDouble(spnReserveCol11.Value.ToString)
        _MasterRevInFo.dblReservecol12 = Common.GetDouble(spnReserveCol12.Value.ToString)
        _MasterRevInFo.dblReservecol13 = Common.GetDouble(spnReserveCol13.Value.ToString)
        _MasterRevInFo.dblReservecol14 = Common.GetDouble(spnReserveCol14.Value.ToString)

        _MasterRevInFo.strReserveCol15 = MemoReserveCol15.Text

        _MasterRevInFo.intCompanyID = PublicVariable.CompanyID
        ' The operation task code and its display text are copied only when a task is selected.
        If Not Common.GetString(glkOperationTask.EditValue).Trim = String.Empty Then
            _MasterRevInFo.OperationTaskCode = glkOperationTask.EditValue.ToString
            _MasterRevInFo.OperationTaskDesc = glkOperationTask.Text.ToString
        End If

        _MasterRevInFo.ReturnAmount = Common.GetDouble(txtReturnAmount.EditValue)

        ' Repost is true only in Edit mode. There the source type is "S" when search-by is "Sales
        ' Order" and "C" for any other value, with txtSoNo stored as sono in both cases.
        _MasterRevInFo.Repost = False
        Select Case m_ScreenMode

            Case ScreenMode.Edit
                _MasterRevInFo.Repost = True
                If Common.GetString(cmbSearchBy.EditValue) = "Sales Order" Then
                    _MasterRevInFo.SalesOrderOrCashSales = "S"
                    _MasterRevInFo.sono = txtSoNo.Text.Trim
                Else
                    _MasterRevInFo.SalesOrderOrCashSales = "C"
                    _MasterRevInFo.sono = txtSoNo.Text.Trim
                End If

        End Select

    End Sub


    ''' <summary>
    ''' Seeds oADS with the current search fields, replaces oADS with the dialog's result, and when
    ''' that result is not canceled writes it back and calls btnSearchSO_Click with Nothing as its
    ''' event arguments.
    ''' </summary>
    Protected Sub ShowAdvancedSearch(ByVal Sender As Object)
        oADS.SoNo = Common.GetString(txtSearchSoNo.EditValue)
        oADS.CustomerCode = Common.GetString(glkSearchCustomer.EditValue)
        oADS = XtraFrmAdvancedSearchS.ShowAdvancdSearch(oADS)
        If oADS.Canceled = False Then
            Me.txtSearchSoNo.Text = oADS.SoNo
            Me.glkSearchCustomer.EditValue = oADS.CustomerCode
            btnSearchSO_Click(Sender, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Adds the typed text as a new row in the lookup's DataTable with only the sales rep column
    ''' filled, then refreshes the popup view. Setting Handled accepts the value. Entering the same
    ''' text again adds another row.
    ''' </summary>
    Private Sub glkSalesInCharge_QueryNewValue(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ProcessNewValueEventArgs)
        Dim _row As DataRow = TryCast(glkSalesInCharge.Properties.DataSource, DataTable).NewRow
        _row(SalesTeam1_SALESREP) = e.DisplayValue.ToString
        TryCast(glkSalesInCharge.Properties.DataSource, DataTable).Rows.Add(_row)
        glkSalesInCharge.Properties.View.RefreshData()
        e.Handled = True

    End Sub

    ''' <summary>
    ''' Same pattern as the sales rep lookup, adding the typed reason to the reason lookup's
    ''' DataTable.
    ''' </summary>
    Private Sub RepReason_QueryNewValue(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ProcessNewValueEventArgs)
        Dim _row As DataRow = TryCast(RepReason.DataSource, DataTable).NewRow
        _row(SalesReturnReason_Reason) = e.DisplayValue.ToString
        TryCast(RepReason.DataSource, DataTable).Rows.Add(_row)
        RepReason.View.RefreshData()
        e.Handled = True
    End Sub

#Region "Check Valid"
    ''' <summary>
    ''' Chooses the editor shown in each data-row cell. Negative handles such as group rows are
    ''' skipped, and a column that gets no assignment keeps its default editor.
    ''' </summary>
    Private Sub gv_CustomRowCellEdit(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.CustomRowCellEditEventArgs) Handles gv.CustomRowCellEdit
        If e.RowHandle >= 0 AndAlso Not e.Column Is Nothing Then

            Select Case e.Column.FieldName
                ' RepUOM is offered only when the row has no item code; rows that have an item
                ' code show RepEmptyText.
                Case SalesReturnDetail_UOM

                    If gv.IsValidRowHandle(e.RowHandle) Then
                        If gv.GetRowCellValue(e.RowHandle, SAP_ITR1_ITEMCODE).ToString.Trim = String.Empty Then
                            e.RepositoryItem = RepUOM
                        Else
                            e.RepositoryItem = RepEmptyText
                        End If
                    End If

                ' The goods-return column shows the delete button editor on every valid row.
                Case SalesReturnDetail_GoodsReturn
                    If gv.IsValidRowHandle(e.RowHandle) Then
                        e.RepositoryItem = RepcmdDelete
                    End If

                ' Reason, carton number and customer PO get real editors only when the row's
                ' description is empty; otherwise the text-only editor is used.
                Case SalesReturnDetail_ReturnReason
                    If gv.IsValidRowHandle(e.RowHandle) Then
                        If gv.GetRowCellValue(e.RowHandle, SAP_ITR1_DESC).ToString.Trim = String.Empty Then
                            e.RepositoryItem = RepReason
                        Else
                            e.RepositoryItem = RepEmptyText
                        End If
                    End If

                Case SalesReturnDetail_CartonNo, SalesReturnDetail_CustomerPO
                    If gv.IsValidRowHandle(e.RowHandle) Then
                        If gv.GetRowCellValue(e.RowHandle, SAP_ITR1_DESC).ToString.Trim = String.Empty Then
                            e.RepositoryItem = RepTextEdit
                        Else
                            e.RepositoryItem = RepEmptyText
                        End If
                    End If

                ' The source location picker appears only when the row already has a location
                ' code.
                Case SalesReturnDetail_LocCode
                    If gv.IsValidRowHandle(e.RowHandle) Then
                        If gv.GetRowCellValue(e.RowHandle, SAP_ITR1_LOCCODE).ToString.Trim <> String.Empty Then
                            e.RepositoryItem = RepSelectLoc
                        Else
                            e.RepositoryItem = RepEmptyText
                        End If
                    End If

                ' The target location editor is looked up by name in the grid's repository
                ' collection and applies only when the row has no location code.
                Case SalesReturnDetail_LocCodeTo
                    If gv.IsValidRowHandle(e.RowHandle) Then
                        If gv.GetRowCellValue(e.RowHandle, SAP_ITR1_LOCCODE).ToString.Trim = String.Empty Then
                            e.RepositoryItem = CType(gc.RepositoryItems, DevExpress.XtraEditors.Repository.RepositoryItems).Item(_const_rilocTwo)
                        End If
                    End If

                Case SalesReturnDetail_PackingDesc
                    If gv.IsValidRowHandle(e.RowHandle) Then
                        If gv.GetRowCellValue(e.RowHandle, SAP_ITR1_DESC).ToString.Trim = String.Empty Then
                            e.RepositoryItem = CType(gc.RepositoryItems, DevExpress.XtraEditors.Repository.RepositoryItems).Item(_const_riMoreDesc)
                        End If
                    End If

                Case SalesReturnDetail_MoreDesc
                    If gv.IsValidRowHandle(e.RowHandle) Then
                        If gv.GetRowCellValue(e.RowHandle, SAP_ITR1_DESC).ToString.Trim = String.Empty Then
                            e.RepositoryItem = RepMoreDesc
                        End If
                    End If

                ' For every other column, a row that has an item code shows RepEmptyText.
                Case Else
                    If gv.IsValidRowHandle(e.RowHandle) Then

                        If (Common.GetString(gv.GetRowCellValue(e.RowHandle, SAP_ITR1_ITEMCODE))).ToString.Trim <> String.Empty Then
                            e.RepositoryItem = RepEmptyText
                        End If
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Decides whether the focused cell may open its editor. The ElseIf order matters: a column in
    ''' mlstIgnoreColumn is handled by that branch before the Attachment test.
    ''' </summary>
    Private Sub gv_ShowingEditor(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles gv.ShowingEditor
        If gv.IsValidRowHandle(gv.FocusedRowHandle) AndAlso Not gv.FocusedColumn Is Nothing Then
            If gv.FocusedColumn Is gv.Columns(SalesReturnDetail_UOM) Then
                ' Before the UOM list opens, the item's units are added to the hashtable and
                ' RepUOM is filtered for this row; rows without an item code cannot edit UOM.
                If gv.GetRowCellValue(gv.FocusedRowHandle, SAP_ITR1_ITEMCODE).ToString.Trim <> String.Empty Then
                    Me.AddUOMIntoHashTbl(gv.GetRowCellValue(gv.FocusedRowHandle, SAP_ITR1_ITEMCODE).ToString.Trim)
                    SetUOMFilterForSelectedRow(Me.RepUOM, gv.FocusedRowHandle)
                Else
                    e.Cancel = True
                End If

            ElseIf gv.FocusedColumn Is gv.Columns(SalesReturnDetail_ItemCode) Then
                ' The item code can only be entered while empty; once set, it is locked.
                If gv.GetRowCellValue(gv.FocusedRowHandle, SAP_ITR1_ITEMCODE).ToString.Trim <> String.Empty Then
                    e.Cancel = True
                Else
                    e.Cancel = False
                End If

            ElseIf gv.FocusedColumn Is gv.Columns(SalesReturnDetail_Description) Then
                ' The description is editable only when it already has text.
                If gv.GetRowCellValue(gv.FocusedRowHandle, SAP_ITR1_DESC).ToString.Trim = String.Empty Then
                    e.Cancel = True
                Else
                    e.Cancel = False
                End If

            ElseIf mlstIgnoreColumn.Count > 0 AndAlso mlstIgnoreColumn.Contains(gv.FocusedColumn.FieldName) Then
                ' Columns in mlstIgnoreColumn open only for rows that have an item code.
                If gv.GetRowCellValue(gv.FocusedRowHandle, SAP_ITR1_ITEMCODE).ToString.Trim = String.Empty Then
                    e.Cancel = True
                Else
                    e.Cancel = False
                End If

            ElseIf gv.FocusedColumn Is gv.Columns(SalesReturnDetail_Attachment) Then
                ' Attachments can be edited on any valid row.
                e.Cancel = False
            Else
                ' Other columns are blocked while the item code is empty; when it is present,
                ' e.Cancel is left untouched.
                If gv.GetRowCellValue(gv.FocusedRowHandle, SAP_ITR1_ITEMCODE).ToString.Trim = String.Empty Then
                    e.Cancel = True
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Checks the five quantity and value columns after each change; for example, 0 or -2 is
    ''' rejected and cleared, while 3 is kept.
    ''' </summary>
    Private Sub gv_CellValueChanged(ByVal sender As Object, ByVal e As CellValueChangedEventArgs) Handles gv.CellValueChanged
        ' Non-numeric or blank input skips the check, so only numbers at or below zero trigger the
        ' error.
        If (e.Column.FieldName = SalesReturnDetail_ReturnQty Or e.Column.FieldName = SalesReturnDetail_CreditQty _
            Or e.Column.FieldName = SalesReturnDetail_ReturnValue Or e.Column.FieldName = SalesReturnDetail_ScrappedQty _
            Or e.Column.FieldName = SalesReturnDetail_ApprovedQty) _
            AndAlso IsNumeric(e.Value) _
            AndAlso e.Value.ToString.Trim <> String.Empty _
            AndAlso Common.GetDouble(e.Value) <= 0 Then
            ' After the message, the edited cell is set to DBNull and the row is redrawn so the
            ' cleared value shows.
            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_MUST_POSITIVE_NUMERIC, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Writes through the bound DataRow from GetDataRow, so the clear depends on the grid
            ' being bound to DataRow-backed data.
            gv.GetDataRow(e.RowHandle)(e.Column.FieldName) = DBNull.Value
            gv.RefreshRow(e.RowHandle)
        End If

    End Sub

#End Region

#End Region ' End of Method


End Class
