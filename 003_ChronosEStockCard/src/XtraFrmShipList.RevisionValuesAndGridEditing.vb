' Builds shipping-revision records from this form and handles the grid editors and header fields
' that feed them. ConstructValueForMasterRev copies the header controls into a master structure,
' and ContructValueForRevDetail copies one grid row into a detail structure. Both read form state:
' intRevTxnNo, intCompanyID, strCurrency and the first row of dtShipInFo. Two lookups accept
' typed-in values by adding rows to their bound DataTables. ClearCustomerInfo turns typing on for
' those lookups. EnableOrDisableIfSONOExistsEnabele locks the header once an SO number exists.
#Region "Imports"

Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid
Imports Chronos.EStockCard.Common


#End Region

Partial Public Class XtraFrmShipList
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Reserver Field Setup"

    ''' <summary>
    ''' Fills the caller's detail structure from the grid row with handle RowNumber. ByRef means the
    ''' filled fields reach the caller even if the type is a value type. Most text cells go through
    ''' ToString, so a row whose cell returns Nothing raises an exception.
    ''' </summary>
    Protected Sub ContructValueForRevDetail(ByRef _detailRow As clsNewSalesShip.SalesShipRevRelDetailTable, ByVal RowNumber As Integer, ByVal CurrRatio As Double)
        ' The index cell must hold integer text, because CInt raises an exception on an empty or
        ' non-numeric string.
        _detailRow.intIdx = CInt(gv.GetRowCellValue(RowNumber, EncodedStrings.Decode(3296372)).ToString)
        _detailRow.intRevTxnNo = intRevTxnNo
        ' An empty date cell leaves dtShippedDate at its existing value. Date.Parse reads the text
        ' with the current culture.
        If gv.GetRowCellValue(RowNumber, EncodedStrings.Decode(3296382)).ToString <> String.Empty Then
            _detailRow.dtShippedDate = Date.Parse(gv.GetRowCellValue(RowNumber, EncodedStrings.Decode(3296410)).ToString)
        End If
        _detailRow.strPackageNo = gv.GetRowCellValue(RowNumber, EncodedStrings.Decode(3296438)).ToString
        _detailRow.strShipMethod = gv.GetRowCellValue(RowNumber, EncodedStrings.Decode(3296462)).ToString
        _detailRow.strTrackingNo = gv.GetRowCellValue(RowNumber, EncodedStrings.Decode(3296488)).ToString

        _detailRow.strDriverName = gv.GetRowCellValue(RowNumber, EncodedStrings.Decode(3296514)).ToString
        _detailRow.strDriverID = gv.GetRowCellValue(RowNumber, EncodedStrings.Decode(3296540)).ToString
        _detailRow.strRefNo = gv.GetRowCellValue(RowNumber, EncodedStrings.Decode(3296562)).ToString
        _detailRow.strTruckName = gv.GetRowCellValue(RowNumber, EncodedStrings.Decode(3296578)).ToString
        ' Common.GetString tolerates a null cell here. A blank cell gives False, and otherwise
        ' CBool needs text such as "True" or "False".
        If Common.GetString(gv.GetRowCellValue(RowNumber, EncodedStrings.Decode(3296598))) <> String.Empty Then
            _detailRow.bShip = CBool(gv.GetRowCellValue(RowNumber, EncodedStrings.Decode(3296618)).ToString)
        Else
            _detailRow.bShip = False
        End If
        ' The numeric reserve fields are assigned only when their cell text is non-empty, so blank
        ' cells keep the structure's prior values.
        If gv.GetRowCellValue(RowNumber, EncodedStrings.Decode(3296638)).ToString <> String.Empty Then
            _detailRow.dblReserveCol1 = Common.GetDouble(gv.GetRowCellValue(RowNumber, EncodedStrings.Decode(3296666)).ToString)
        End If
        If gv.GetRowCellValue(RowNumber, EncodedStrings.Decode(3296694)).ToString <> String.Empty Then
            _detailRow.dblReserveCol2 = Common.GetDouble(gv.GetRowCellValue(RowNumber, EncodedStrings.Decode(3296722)).ToString)
        End If
        _detailRow.strReserveCol3 = gv.GetRowCellValue(RowNumber, EncodedStrings.Decode(3296750)).ToString
        _detailRow.strReserveCol4 = gv.GetRowCellValue(RowNumber, EncodedStrings.Decode(3296778)).ToString
        _detailRow.strReserveCol5 = gv.GetRowCellValue(RowNumber, EncodedStrings.Decode(3296806)).ToString
        ' Unlike the cells above, MoreDesc goes through Common.GetString rather than ToString.
        _detailRow.MoreDesc = Common.GetString(gv.GetRowCellValue(RowNumber, EncodedStrings.Decode(3296834)))
        _detailRow.intCompanyID = intCompanyID
    End Sub

    ''' <summary>
    ''' Copies the header controls into the master revision structure, trimming most text. Lookups
    ''' that are Nothing fall back to form defaults or to empty strings.
    ''' </summary>
    Protected Sub ConstructValueForMasterRev(ByRef _MasterRevInFo As clsNewSalesShip.SalesShipRevRelTable)
        ' A lookup value that is blank or only whitespace clears both code and name. Otherwise the
        ' code comes from EditValue and the name from the displayed text.
        If glkCustomer.EditValue IsNot Nothing AndAlso glkCustomer.EditValue.ToString().Trim() <> String.Empty Then
            _MasterRevInFo.strCustCode = glkCustomer.EditValue.ToString()
            _MasterRevInFo.strCustName = glkCustomer.Text
        Else
            _MasterRevInFo.strCustCode = String.Empty : _MasterRevInFo.strCustName = String.Empty
        End If
        _MasterRevInFo.bMultipleCust = False
        _MasterRevInFo.strContact = cboAttentionTo.Text.Trim()
        _MasterRevInFo.strTelNo = txtCustTelNo.Text.Trim()
        _MasterRevInFo.strFaxNo = txtFaxNo.Text.Trim()
        _MasterRevInFo.strBillTo = MemoBillto.Text.Trim()
        _MasterRevInFo.strCustPoNo = txtCustPo.Text.Trim()
        _MasterRevInFo.Ship_By = Common.GetString(glkShipBy.EditValue)
        If glkPaymentTerm.EditValue Is Nothing Then
            _MasterRevInFo.strPayTerm = String.Empty
        Else
            _MasterRevInFo.strPayTerm = glkPaymentTerm.EditValue.ToString().Trim()
        End If

        ' An empty currency lookup falls back to the form's strCurrency, so a currency is still
        ' written.
        If glkCurrency.EditValue Is Nothing Then
            _MasterRevInFo.strCurrency = strCurrency
        Else
            _MasterRevInFo.strCurrency = glkCurrency.EditValue.ToString().Trim()
        End If

        ' Ship-to is chosen in order: first the first row of dtShipInFo's first table, then a copy
        ' of the bill-to text when the same-as-billing box is checked, otherwise empty.
        If dtShipInFo IsNot Nothing AndAlso dtShipInFo.Tables.Count > 0 AndAlso dtShipInFo.Tables(0).Rows.Count > 0 Then
            _MasterRevInFo.strShipTo = dtShipInFo.Tables(0).Rows(0)(EncodedStrings.Decode(3296854)).ToString
        Else
            If ChkShipSameBill.CheckState = CheckState.Checked Then
                _MasterRevInFo.strShipTo = MemoBillto.Text
            Else
                _MasterRevInFo.strShipTo = String.Empty
            End If
        End If

        ' A null sales-rep lookup gets a fixed decoded value instead of an empty string.
        If glkSalesInCharge.EditValue Is Nothing Then
            _MasterRevInFo.strSalesRep = EncodedStrings.Decode(3296872)
        Else
            _MasterRevInFo.strSalesRep = glkSalesInCharge.EditValue.ToString.Trim
        End If
        ' The ship-to-same flag prefers the loaded ship info, and uses the checkbox when that info
        ' is absent or its value is DBNull.
        If dtShipInFo IsNot Nothing AndAlso dtShipInFo.Tables.Count > 0 AndAlso dtShipInFo.Tables(0).Rows.Count > 0 Then
            If Convert.IsDBNull(dtShipInFo.Tables(0).Rows(0)(EncodedStrings.Decode(3296880))) = False Then
                _MasterRevInFo.bShipToSame = CBool(dtShipInFo.Tables(0).Rows(0)(EncodedStrings.Decode(3296904)))
            Else
                _MasterRevInFo.bShipToSame = ChkShipSameBill.Checked
            End If
        Else
            _MasterRevInFo.bShipToSame = ChkShipSameBill.Checked
        End If
        If glkPriority.EditValue IsNot Nothing AndAlso glkPriority.EditValue.ToString().Trim() <> String.Empty Then
            _MasterRevInFo.Priority = glkPriority.EditValue.ToString().Trim()
        Else
            _MasterRevInFo.Priority = String.Empty
        End If
        ' When intRevTxnNo is -1 a fixed decoded status is written. Any other value keeps the
        ' status text already shown.
        If intRevTxnNo = -1 Then
            _MasterRevInFo.strStatus = EncodedStrings.Decode(3296928)
        Else
            _MasterRevInFo.strStatus = txtStatus.Text.Trim
        End If
        ' Joins the picker's short date, a decoded separator and the current short time, then
        ' parses the result back. The time of day is therefore now, the result depends on the
        ' culture, and seconds are usually dropped.
        _MasterRevInFo.dtTxnDate = Date.Parse(dtTxnDate.DateTime.ToShortDateString & EncodedStrings.Decode(3296944) & Now.ToShortTimeString)
        If txtRevision.Text.Trim = String.Empty Then
            _MasterRevInFo.strRevisionNo = EncodedStrings.Decode(3296950)
        Else
            _MasterRevInFo.strRevisionNo = txtRevision.Text.Trim
        End If

        ' Both modifier and creator are set to the current user on every build of the master
        ' record.
        _MasterRevInFo.strModUser = CurrentUser.UserID
        _MasterRevInFo.strCreator = CurrentUser.UserID
        _MasterRevInFo.dtModDate = Date.Parse(Today.ToShortDateString & EncodedStrings.Decode(3296960) & Now.ToShortTimeString)
        _MasterRevInFo.strRemark = MemoRemark.Text
        _MasterRevInFo.strReserveCol1 = txtReserveCol1.Text.Trim
        _MasterRevInFo.strReserveCol2 = txtReserveCol2.Text.Trim
        _MasterRevInFo.strReserveCol3 = txtReserveCol3.Text.Trim
        _MasterRevInFo.strReserveCol4 = txtReserveCol4.Text.Trim
        _MasterRevInFo.strReserveCol5 = txtReserveCol5.Text.Trim
        _MasterRevInFo.strReserveCol6 = txtReserveCol6.Text.Trim
        _MasterRevInFo.strReserveCol7 = txtReserveCol7.Text.Trim
        _MasterRevInFo.strReserveCol8 = txtReserveCol8.Text.Trim
        ' The reserve date fields are set only when their pickers hold a value. Each takes the
        ' current time in the same way as the transaction date.
        If Common.GetString(dtpReserveCol9.EditValue).Trim <> String.Empty Then
            _MasterRevInFo.dtReserveCol9 = Date.Parse(dtpReserveCol9.DateTime.ToShortDateString & EncodedStrings.Decode(3296966) & Now.ToShortTimeString)
        End If
        If Common.GetString(dtpReserveCol10.EditValue).Trim <> String.Empty Then
            _MasterRevInFo.dtReserveCol10 = Date.Parse(dtpReserveCol10.DateTime.ToShortDateString & EncodedStrings.Decode(3296972) & Now.ToShortTimeString)
        End If
        ' Spin values are turned into text and then parsed by Common.GetDouble.
        _MasterRevInFo.dblReservecol11 = Common.GetDouble(spnReserveCol11.Value.ToString)
        _MasterRevInFo.dblReservecol12 = Common.GetDouble(spnReserveCol12.Value.ToString)
        _MasterRevInFo.dblReservecol13 = Common.GetDouble(spnReserveCol13.Value.ToString)
        _MasterRevInFo.dblReservecol14 = Common.GetDouble(spnReserveCol14.Value.ToString)
        _MasterRevInFo.strReserveCol15 = memoreserveCol15.Text
        _MasterRevInFo.intCompanyID = intCompanyID
    End Sub
#End Region

#Region "Searching Function"
    ''' <summary>
    ''' Seeds the saved search criteria with the quick-search SO number and customer, then opens the
    ''' advanced search dialog, which returns the updated criteria. Unless the dialog was canceled,
    ''' the results are written back to the quick-search controls and the normal search runs with
    ''' the original sender and no event args.
    ''' </summary>
    Protected Sub ShowAdvancedSearch(ByVal Sender As Object)

        m_SearchCriteria.SoNo = Common.GetString(txtSearchSoNo.EditValue)
        m_SearchCriteria.CustomerCode = Common.GetString(glkSearchCustomer.EditValue)

        m_SearchCriteria = XtraFrmAdvancedSearchS.ShowAdvancdSearch(m_SearchCriteria)
        If Not m_SearchCriteria.Canceled Then
            txtSearchSoNo.Text = m_SearchCriteria.SoNo
            glkSearchCustomer.EditValue = m_SearchCriteria.CustomerCode
            cmdSearch_Click(Sender, Nothing)
        End If
    End Sub
#End Region
    'to enable Salesman to add new member by entering new entry in combobox 
    Private Sub glkSalesInCharge_ProcessNewValue(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ProcessNewValueEventArgs)
        ' Accepts text typed into the sales-rep lookup by adding it as a new row to the bound
        ' DataTable. Only one column is filled, so the other columns keep their defaults. TryCast
        ' gives Nothing when the source is not a DataTable, and NewRow would then fail. Setting
        ' Handled marks the new value as accepted.
        Dim _newdr As DataRow = TryCast(glkSalesInCharge.Properties.DataSource, DataTable).NewRow

        _newdr(EncodedStrings.Decode(3296978)) = e.DisplayValue.ToString
        TryCast(glkSalesInCharge.Properties.DataSource, DataTable).Rows.Add(_newdr)
        glkSalesInCharge.Properties.View.RefreshData()
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Same add-on-type behaviour as the sales-rep lookup, applied to the ship-by lookup's bound
    ''' DataTable.
    ''' </summary>
    Private Sub glkShipBy_ProcessNewValue(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ProcessNewValueEventArgs)
        Dim _newdr As DataRow = TryCast(glkShipBy.Properties.DataSource, DataTable).NewRow
        _newdr(EncodedStrings.Decode(3297010)) = e.DisplayValue.ToString
        TryCast(glkShipBy.Properties.DataSource, DataTable).Rows.Add(_newdr)
        glkShipBy.Properties.View.RefreshData()
        e.Handled = True
    End Sub
    
    ''' <summary>
    ''' Chooses a cell editor for each cell. Negative row handles are skipped, and columns not
    ''' listed keep their own editors. The delete and more-description editors are also tied to a
    ''' valid row handle.
    ''' </summary>
    Private Sub gv_CustomRowCellEdit(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.CustomRowCellEditEventArgs) Handles gv.CustomRowCellEdit
        If e.RowHandle >= 0 AndAlso Not e.Column Is Nothing Then
            Select Case CType(e.Column.FieldName, String)
                Case EncodedStrings.Decode(3297026)
                    e.RepositoryItem = RepShipMethod
                Case EncodedStrings.Decode(3297052)
                    e.RepositoryItem = RepTruckNo
                Case EncodedStrings.Decode(3297072)
                    e.RepositoryItem = RepDriverName
                Case EncodedStrings.Decode(3297098)
                    If gv.IsValidRowHandle(e.RowHandle) Then
                        e.RepositoryItem = RepcmdDelete
                    End If
                Case EncodedStrings.Decode(3297108)
                    If gv.IsValidRowHandle(e.RowHandle) Then
                        e.RepositoryItem = RepMoreDesc
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Runs only when the focused cell is in the column matched by the decoded key. A non-empty
    ''' value from another cell of the row is added to the UOM hash table first, and then RepUOM is
    ''' filtered for that row, so the filter sees the updated table.
    ''' </summary>
    Private Sub gv_ShowingEditor(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles gv.ShowingEditor
        ' Grid Cell's Editor
        If gv.IsValidRowHandle(gv.FocusedRowHandle) Then
            If Not gv.FocusedColumn Is Nothing AndAlso gv.FocusedColumn Is gv.Columns(EncodedStrings.Decode(3297128)) Then
                If gv.GetRowCellValue(gv.FocusedRowHandle, EncodedStrings.Decode(3297138)).ToString().Trim <> String.Empty Then
                    AddUOMIntoHashTbl(gv.GetRowCellValue(gv.FocusedRowHandle, EncodedStrings.Decode(3297160)).ToString().Trim)
                End If
                SetUOMFilterForSelectedRow(RepUOM, gv.FocusedRowHandle)
            End If
        End If
    End Sub


    Private Sub gv_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gv.CellValueChanged
    End Sub

    Private Sub gv_ValidatingEditor(sender As System.Object, e As DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs) Handles gv.ValidatingEditor
    End Sub

#Region "Clear Value"
    ''' <summary>
    ''' Blanks the header reserve controls. The exception is dtpReserveCol10, which resets to
    ''' today's date in strDateFormat rather than to empty.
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
        dtpReserveCol10.Text = Format(Today, strDateFormat)
        spnReserveCol11.Text = ""
        spnReserveCol12.Text = ""
        spnReserveCol13.Text = ""
        spnReserveCol14.Text = ""
        memoreserveCol15.Text = ""
    End Sub
#End Region

    ''' <summary>
    ''' Locks the customer header fields when an SO number is present or when the search-by value
    ''' differs from the decoded key. Only when neither applies does NoLock decide. NoLock can
    ''' therefore disable the fields but never re-enable them; for example, a filled txtSoNo with
    ''' NoLock True still disables them.
    ''' </summary>
    Protected Sub EnableOrDisableIfSONOExistsEnabele(ByVal NoLock As Boolean)
        Dim _enabled As Boolean = True
        If txtSoNo.Text.Trim() <> String.Empty Then
            _enabled = False
        End If
        If cmbSearchBy.EditValue IsNot Nothing AndAlso cmbSearchBy.EditValue.ToString <> EncodedStrings.Decode(3297182) Then
            _enabled = False
        End If
        If _enabled Then
            _enabled = NoLock
        End If
        glkCustomer.Enabled = _enabled : cmdCustomerFilter.Enabled = _enabled : cboAttentionTo.Enabled = _enabled
        txtCustTelNo.Enabled = _enabled
        txtFaxNo.Enabled = _enabled
        MemoBillto.Enabled = _enabled
        txtCustPo.Enabled = _enabled
        glkPaymentTerm.Enabled = _enabled
        glkSalesInCharge.Enabled = _enabled
        ChkShipSameBill.Enabled = _enabled
        cmdNewRecord.Enabled = _enabled
        glkCurrency.Enabled = _enabled
        cmdCustomerFilter.Enabled = _enabled
    End Sub

#Region "Clear Value"
    ''' <summary>
    ''' Resets the customer header to an empty state. Each lookup is set to Nothing before
    ''' String.Empty.
    ''' </summary>
    Protected Sub ClearCustomerInfo()
        glkCustomer.EditValue = Nothing : glkCustomer.EditValue = String.Empty : cboAttentionTo.EditValue = Nothing
        cboAttentionTo.EditValue = String.Empty
        txtFaxNo.Text = String.Empty
        txtCustTelNo.Text = String.Empty
        MemoBillto.Text = String.Empty
        txtCustPo.Text = String.Empty
        glkPaymentTerm.EditValue = Nothing : glkPaymentTerm.EditValue = String.Empty
        glkSalesInCharge.EditValue = Nothing : glkSalesInCharge.EditValue = String.Empty
        glkPriority.EditValue = Nothing : glkPriority.EditValue = String.Empty

        ' The handler is detached while TextEditStyle is set to Standard, which allows typing into
        ' the lookup, and is then re-attached. This leaves one subscription when there was at most
        ' one before.
        RemoveHandler glkSalesInCharge.ProcessNewValue, AddressOf glkSalesInCharge_ProcessNewValue
        CType(glkSalesInCharge.Properties, DevExpress.XtraEditors.Repository.RepositoryItemLookUpEditBase).TextEditStyle = TextEditStyles.Standard
        AddHandler glkSalesInCharge.ProcessNewValue, AddressOf glkSalesInCharge_ProcessNewValue

        glkShipBy.EditValue = Nothing : glkShipBy.EditValue = String.Empty
        RemoveHandler glkShipBy.ProcessNewValue, AddressOf glkShipBy_ProcessNewValue
        CType(glkShipBy.Properties, DevExpress.XtraEditors.Repository.RepositoryItemLookUpEditBase).TextEditStyle = TextEditStyles.Standard
        AddHandler glkShipBy.ProcessNewValue, AddressOf glkShipBy_ProcessNewValue


        ' The currency lookup is cleared and then set back to the form's default strCurrency.
        glkCurrency.EditValue = Nothing : glkCurrency.EditValue = String.Empty : glkCurrency.EditValue = strCurrency
        ChkShipSameBill.Checked = False
        txtTxnNo.Text = String.Empty
        txtTxnNo.Text = String.Empty
        txtSoNo.Text = String.Empty
        txtRevision.Text = String.Empty
        strCreator = Nothing
        txtStatus.Text = String.Empty
        dtTxnDate.EditValue = Today
    End Sub
#End Region
    ''' <summary>
    ''' Adds a new line to the grid. This button is disabled by EnableOrDisableIfSONOExistsEnabele
    ''' whenever the header is locked.
    ''' </summary>
    Private Sub cmdNewRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNewRecord.Click
        AddRecordIntoGrid()
    End Sub
End Class
