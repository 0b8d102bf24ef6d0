' Builds a sales packing revision record from the header controls of the packing-list form and
' manages editing of the item grid. ConstructValueForMasterRev copies customer, contact, payment,
' currency, ship-to, status, revision, date and reserve-column values into a passed record,
' substituting defaults for blank controls. Grid events pick a lookup editor per column, filter
' the unit-of-measure lookup by the row's item code and reject quantities that are not positive.
' EnableOrDisableIfSONOExists locks the customer header once an SO number exists or the search
' mode is not SO. ClearCustomerInfo resets the header and the shared LoadedOrderData, and choosing
' an item in glkItem adds its rows to the grid before the picker is cleared.
#Region "Imports"

Imports System.Data.SqlClient
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports System.ComponentModel
Imports DevExpress.XtraTab
Imports DevExpress.XtraLayout


#End Region
Partial Public Class XtraFrmPackList
    Inherits DevExpress.XtraEditors.XtraForm


#Region "PrivateDeclaration"

#End Region


#Region "Function"

    ''' <summary>
    ''' Fills the ByRef record in place, with fallbacks for blank controls: no customer gives empty
    ''' code and name, no payment term gives empty, no currency gives GB.DefaultCurrency, no
    ''' salesperson gives "N/A", and a blank revision gives "I00".
    ''' </summary>
    Protected Sub ConstructValueForMasterRev(ByRef _MasterRevInFo As clsNewSalesPack.SalesPackingRevRelTable)

        ' The code comes from the lookup's EditValue and the name from its displayed text, so the
        ' two are cleared together when no customer is chosen.
        If glkCustomer.EditValue IsNot Nothing AndAlso glkCustomer.EditValue.ToString.Trim <> String.Empty Then
            _MasterRevInFo.strCustCode = glkCustomer.EditValue.ToString
            _MasterRevInFo.strCustName = glkCustomer.Text
        Else
            _MasterRevInFo.strCustCode = String.Empty
            _MasterRevInFo.strCustName = String.Empty
        End If

        ' Always False here, whatever the form shows.
        _MasterRevInFo.bMultipleCust = False

        _MasterRevInFo.strContact = cboAttentionTo.Text.Trim
        _MasterRevInFo.strTelNo = txtCustTelNo.Text.Trim
        _MasterRevInFo.strFaxNo = txtFaxNo.Text.Trim
        _MasterRevInFo.strBillTo = MemoBillto.Text.Trim
        _MasterRevInFo.strCustPoNo = txtCustPo.Text.Trim
        _MasterRevInFo.PackBy = Common.GetString(glkPackBy.EditValue)
        _MasterRevInFo.Priority = Common.GetString(glkPriority.EditValue)


        ' Only Nothing is tested, so an empty-string EditValue still reaches the Else branch and
        ' yields an empty trimmed term.
        If glkPaymentTerm.EditValue Is Nothing Then

            _MasterRevInFo.strPayTerm = String.Empty
        Else

            _MasterRevInFo.strPayTerm = glkPaymentTerm.EditValue.ToString.Trim

        End If

        If glkCurrency.EditValue Is Nothing Then
            _MasterRevInFo.strCurrency = GB.DefaultCurrency
        Else
            _MasterRevInFo.strCurrency = glkCurrency.EditValue.ToString.Trim
        End If
        ' The first row of dsShipTo wins when one exists; otherwise the bill-to text is copied
        ' only if the same-as-bill checkbox is checked, else ship-to is empty.
        If Not dsShipTo Is Nothing AndAlso dsShipTo.Tables.Count > 0 AndAlso dsShipTo.Tables(0).Rows.Count > 0 Then
            _MasterRevInFo.strShipTo = dsShipTo.Tables(0).Rows(0).Item("ship_to").ToString()
        Else
            If ChkShipSameBill.CheckState = CheckState.Checked Then
                _MasterRevInFo.strShipTo = MemoBillto.Text
            Else
                _MasterRevInFo.strShipTo = String.Empty
            End If
        End If
        If glkSalesInCharge.EditValue Is Nothing Then
            _MasterRevInFo.strSalesRep = "N/A"
        Else
            _MasterRevInFo.strSalesRep = glkSalesInCharge.EditValue.ToString.Trim
        End If

        ' The same row check decides the flag: a non-null shipToBillToSame in that row overrides
        ' the checkbox, and DBNull or no row falls back to the checkbox.
        If Not dsShipTo Is Nothing AndAlso dsShipTo.Tables.Count > 0 AndAlso dsShipTo.Tables(0).Rows.Count > 0 Then
            If Convert.IsDBNull(dsShipTo.Tables(0).Rows(0).Item("shipToBillToSame")) = True Then
                _MasterRevInFo.bShipToSame = ChkShipSameBill.Checked
            Else
                _MasterRevInFo.bShipToSame = CBool(dsShipTo.Tables(0).Rows(0).Item("shipToBillToSame"))
            End If
        Else
            _MasterRevInFo.bShipToSame = ChkShipSameBill.Checked
        End If


        ' mode -1 marks a new record, which starts with status "N"; any other mode keeps the
        ' status text already shown.
        If mode = -1 Then
            _MasterRevInFo.strStatus = "N"
        Else
            _MasterRevInFo.strStatus = txtStatus.Text.Trim
        End If

        ' Takes the date from the picker and the time of day from the clock. The round trip
        ' through short date and short time strings uses the current culture's formats, so
        ' anything not in the short time pattern, such as seconds, is dropped.
        _MasterRevInFo.dtTxnDate = DateTime.Parse(dtTxnDate.DateTime.ToShortDateString + " " + Now.ToShortTimeString)
        If txtRevision.Text.Trim = "" Then
            _MasterRevInFo.strRevisionNo = "I00"
        Else
            _MasterRevInFo.strRevisionNo = txtRevision.Text.Trim
        End If
        ' Creator and modifier are both set to the current user, including when an existing record
        ' is being revised.
        _MasterRevInFo.strModUser = GB.userInfo.UserID
        _MasterRevInFo.strCreator = GB.userInfo.UserID
        _MasterRevInFo.dtModDate = DateTime.Parse(Today.ToShortDateString() + " " + Now.ToShortTimeString())
        _MasterRevInFo.strRemark = MemoRemark.Text

        '--Others
        _MasterRevInFo.strReserveCol1 = txtReserveCol1.Text.Trim
        _MasterRevInFo.strReserveCol2 = txtReserveCol2.Text.Trim
        _MasterRevInFo.strReserveCol3 = txtReserveCol3.Text.Trim
        _MasterRevInFo.strReserveCol4 = txtReserveCol4.Text.Trim
        _MasterRevInFo.strReserveCol5 = txtReserveCol5.Text.Trim
        _MasterRevInFo.strReserveCol6 = txtReserveCol6.Text.Trim
        _MasterRevInFo.strReserveCol7 = txtReserveCol7.Text.Trim
        _MasterRevInFo.strReserveCol8 = txtReserveCol8.Text.Trim
        ' The reserve date fields are set only when their pickers hold a value; otherwise the
        ' record keeps whatever it already had.
        If Common.GetString(dtpReserveCol9.EditValue).Trim <> String.Empty Then
            _MasterRevInFo.dtReserveCol9 = DateTime.Parse(dtpReserveCol9.DateTime.ToShortDateString() + " " + Now.ToShortTimeString())
        End If
        If Common.GetString(dtpReserveCol10.EditValue).Trim <> String.Empty Then
            _MasterRevInFo.dtReserveCol10 = DateTime.Parse(dtpReserveCol10.DateTime.ToShortDateString() + " " + Now.ToShortTimeString())
        End If
        ' Spin values go through a string into Common.GetDouble.
        _MasterRevInFo.dblReservecol11 = Common.GetDouble(spnReserveCol11.Value.ToString)
        _MasterRevInFo.dblReservecol12 = Common.GetDouble(spnReserveCol12.Value.ToString)

        _MasterRevInFo.dblReservecol13 = Common.GetDouble(spnReserveCol13.Value.ToString)
        _MasterRevInFo.dblReservecol14 = Common.GetDouble(spnReserveCol14.Value.ToString)

        _MasterRevInFo.strReserveCol15 = memoreserveCol15.Text

        _MasterRevInFo.intCompanyID = GB.intCompanyid

    End Sub

    ''' <summary>
    ''' Seeds SearchCriteria with the quick-search SO number and customer and opens the advanced
    ''' dialog. Unless the dialog is cancelled, the returned values are written back and the same
    ''' search as the search button runs, with the original sender and no event args.
    ''' </summary>
    Protected Sub ShowAdvancedSearch(ByVal Sender As Object)
        SearchCriteria.SoNo = Common.GetString(txtSearchSoNo.EditValue)
        SearchCriteria.CustomerCode = Common.GetString(glkSearchCustomer.EditValue)
        SearchCriteria = XtraFrmAdvancedSearchS.ShowAdvancdSearch(SearchCriteria)

        If Not SearchCriteria.Canceled Then
            txtSearchSoNo.Text = SearchCriteria.SoNo
            glkSearchCustomer.EditValue = SearchCriteria.CustomerCode
            cmdSearchSt_Click(Sender, Nothing)
        End If

    End Sub

#End Region



#Region "Event"

    ''' <summary>
    ''' Accepts text typed into the salesperson lookup that is not in its list. It appends a row,
    ''' with only SalesmanName set, to the lookup's DataTable, then refreshes the popup and marks
    ''' the value handled. It has no Handles clause: ClearCustomerInfo attaches it, and the
    ''' DataSource must be a DataTable.
    ''' </summary>
    Private Sub glkSalesInCharge_ProcessNewValue(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ProcessNewValueEventArgs)

        Dim dr As DataRow = (TryCast(glkSalesInCharge.Properties.DataSource, DataTable)).NewRow
        dr("SalesmanName") = e.DisplayValue.ToString
        Call (TryCast(glkSalesInCharge.Properties.DataSource, DataTable)).Rows.Add(dr)
        glkSalesInCharge.Properties.View.RefreshData()
        e.Handled = True


    End Sub
    ''' <summary>
    ''' Same pattern as the salesperson handler, storing the typed text in PersonPack of the pack-by
    ''' lookup's table.
    ''' </summary>
    Private Sub glkPackBy_ProcessNewValue(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ProcessNewValueEventArgs)
        Dim dr As DataRow = (TryCast(glkPackBy.Properties.DataSource, DataTable)).NewRow
        dr("PersonPack") = e.DisplayValue.ToString
        Call (TryCast(glkPackBy.Properties.DataSource, DataTable)).Rows.Add(dr)
        glkPackBy.Properties.View.RefreshData()
        e.Handled = True


    End Sub

    ''' <summary>
    ''' Negative handles, such as the new-item row and group rows, keep their default editor. For
    ''' data rows, itemcode gets ItemLookup, Kpk_uom gets UOMLookup and prod_desc gets RepMoreDesc,
    ''' and other columns are left unchanged.
    ''' </summary>
    Private Sub gv_CustomRowCellEdit(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.CustomRowCellEditEventArgs) Handles gv.CustomRowCellEdit
        If e.RowHandle < 0 Then Exit Sub
        If e.Column Is Nothing Then Exit Sub

        Dim fieldname As String = e.Column.FieldName
        Select Case fieldname
            Case "itemcode"
                e.RepositoryItem = gc.RepositoryItems("ItemLookup")
            Case "Kpk_uom"
                If gv.IsValidRowHandle(e.RowHandle) Then
                    e.RepositoryItem = gc.RepositoryItems("UOMLookup")
                End If

            Case "prod_desc"
                If Not gv.IsValidRowHandle(e.RowHandle) Then Exit Sub
                e.RepositoryItem = RepMoreDesc
        End Select

    End Sub


    ''' <summary>
    ''' Before an editor opens on prod_name, the row's item UOMs are registered and RepUOM is
    ''' narrowed to that item.
    ''' </summary>
    Private Sub gv_ShowingEditor(ByVal sender As Object, ByVal e As CancelEventArgs) Handles gv.ShowingEditor
        If gv.IsValidRowHandle(gv.FocusedRowHandle) = False Then
            Exit Sub
        End If
        If gv.FocusedColumn Is Nothing Then
            Exit Sub
        End If

        If gv.FocusedColumn Is gv.Columns("prod_name") Then
            If gv.GetRowCellValue(gv.FocusedRowHandle, "itemcode").ToString.Trim <> String.Empty Then
                AddUOMIntoHashTbl(gv.GetRowCellValue(gv.FocusedRowHandle, "itemcode").ToString.Trim)
            End If

            SetUOMFilterForSelectedRow(RepUOM, gv.FocusedRowHandle)
        End If


    End Sub

    ''' <summary>
    ''' After Item_Qty or Kpk_Qty changes, blank or non-numeric values are ignored. A zero or
    ''' negative number shows an error and the cell is reset to DBNull, so entering 0 clears the
    ''' cell while 2.5 is kept.
    ''' </summary>
    Private Sub gv_CellValueChanged(ByVal sender As Object, ByVal e As CellValueChangedEventArgs) Handles gv.CellValueChanged

        If e.Column.FieldName <> "Item_Qty" AndAlso e.Column.FieldName <> "Kpk_Qty" Then
            Exit Sub
        End If
        If Not IsNumeric(e.Value) Then
            Exit Sub
        End If
        If e.Value.ToString.Trim = String.Empty Then
            Exit Sub
        End If
        If Common.GetDouble(e.Value) <= 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_MUST_POSITIVE_NUMERIC, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            gv.GetDataRow(e.RowHandle)(e.Column.FieldName) = DBNull.Value
            gv.RefreshRow(e.RowHandle)
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Blocks only negative Item_Qty before the value is committed. Zero passes here and is cleared
    ''' afterwards by gv_CellValueChanged, and Kpk_Qty is not checked at this stage.
    ''' </summary>
    Private Sub gv_ValidatingEditor(ByVal sender As Object, ByVal e As BaseContainerValidateEditorEventArgs) Handles gv.ValidatingEditor
        If gv.FocusedColumn Is Nothing Then Exit Sub
        If gv.FocusedColumn.FieldName <> "Item_Qty" Then Exit Sub
        If e.Value Is Nothing Then Exit Sub
        If e.Value.ToString.Trim = String.Empty Then Exit Sub
        If Not IsNumeric(e.Value) Then
            Exit Sub
        End If
        If Common.GetDouble(e.Value) < 0 Then
            e.ErrorText = My.Resources.Msg_COM_MUST_POSITIVE_NUMERIC
            e.Valid = False
        End If
    End Sub

#End Region


#Region "Sub"

    ''' <summary>
    ''' Unlike column 9, reserve column 10 is reset to today's date formatted with GB.df, so a later
    ''' ConstructValueForMasterRev still fills dtReserveCol10.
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
        dtpReserveCol10.Text = Format(Today, GB.df)
        spnReserveCol11.Text = ""
        spnReserveCol12.Text = ""
        spnReserveCol13.Text = ""
        spnReserveCol14.Text = ""
        memoreserveCol15.Text = ""


    End Sub
    ''' <summary>
    ''' Header fields are enabled only when there is no SO number, the search mode is SO or unset,
    ''' and NoLock is True. For example, an empty SO number with mode "SO" and NoLock False disables
    ''' them all.
    ''' </summary>
    Protected Sub EnableOrDisableIfSONOExists(ByVal NoLock As Boolean)
        Dim blnCustomer As Boolean = True
        If txtSoNo.Text.Trim <> String.Empty Then
            blnCustomer = False
        End If
        If Not cmbSearchBy.EditValue Is Nothing AndAlso cmbSearchBy.EditValue.ToString() <> "SO" Then
            blnCustomer = False

        End If
        ' NoLock can only turn enabling off, never back on once an SO number or another search
        ' mode has disabled it.
        If blnCustomer = True Then

            blnCustomer = NoLock
        End If
        glkCustomer.Enabled = blnCustomer
        cmdCustomerFilter.Enabled = blnCustomer
        cboAttentionTo.Enabled = blnCustomer
        txtCustTelNo.Enabled = blnCustomer
        txtFaxNo.Enabled = blnCustomer
        MemoBillto.Enabled = blnCustomer
        txtCustPo.Enabled = blnCustomer

        glkPaymentTerm.Enabled = blnCustomer
        glkSalesInCharge.Enabled = blnCustomer
        ChkShipSameBill.Enabled = blnCustomer
        glkPriority.Enabled = blnCustomer
        glkPackBy.Enabled = blnCustomer

        '--disable add item button
        glkItem.Enabled = blnCustomer

        cmdMultipleItem.Enabled = blnCustomer
        glkCurrency.Enabled = blnCustomer
        cmdCustomerFilter.Enabled = blnCustomer

    End Sub

    Protected Sub ClearCustomerInfo()
        glkCustomer.EditValue = Nothing
        glkCustomer.EditValue = String.Empty
        cboAttentionTo.EditValue = Nothing
        cboAttentionTo.EditValue = String.Empty
        txtFaxNo.Text = String.Empty
        txtCustTelNo.Text = String.Empty
        MemoBillto.Text = String.Empty
        txtCustPo.Text = String.Empty
        glkPaymentTerm.EditValue = Nothing
        glkPaymentTerm.EditValue = String.Empty
        glkSalesInCharge.EditValue = Nothing
        glkSalesInCharge.EditValue = String.Empty
        glkPackBy.EditValue = Nothing
        glkPackBy.EditValue = String.Empty
        glkPriority.EditValue = Nothing
        glkPriority.EditValue = String.Empty
        ' Removing before adding keeps the handler count unchanged across repeated calls. The
        ' Standard style lets users type values the list lacks, which raises ProcessNewValue.
        RemoveHandler glkSalesInCharge.ProcessNewValue, AddressOf glkSalesInCharge_ProcessNewValue
        glkSalesInCharge.Properties.TextEditStyle = TextEditStyles.Standard
        AddHandler glkSalesInCharge.ProcessNewValue, AddressOf glkSalesInCharge_ProcessNewValue
        RemoveHandler glkPackBy.ProcessNewValue, AddressOf glkPackBy_ProcessNewValue
        glkPackBy.Properties.TextEditStyle = TextEditStyles.Standard
        AddHandler glkPackBy.ProcessNewValue, AddressOf glkPackBy_ProcessNewValue
        ' The currency ends on GB.DefaultCurrency, not blank.
        glkCurrency.EditValue = Nothing
        glkCurrency.EditValue = String.Empty
        glkCurrency.EditValue = GB.DefaultCurrency
        ChkShipSameBill.Checked = False
        txtTxnNo.Text = String.Empty
        txtTxnNo.Text = String.Empty
        txtSoNo.Text = String.Empty
        txtRevision.Text = String.Empty
        ' Drops the order data that was loaded earlier, so nothing from the previous order carries
        ' over.
        LoadedOrderData = Nothing
        txtStatus.Text = String.Empty
        dtTxnDate.EditValue = Today
    End Sub

#End Region

    ''' <summary>
    ''' Adds the chosen item's rows through a stock_id condition escaped with GB.MakeStringSQLReady
    ''' and registers its UOMs. Clearing the picker lets the same item be picked again, and the
    ''' change event that the clearing raises exits at the guard.
    ''' </summary>
    Private Sub glkItem_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles glkItem.EditValueChanged
        If Not glkItem.EditValue Is Nothing AndAlso glkItem.EditValue.ToString.Trim <> String.Empty Then
            AddRecordIntoGridByItem("(i.stock_id='" + GB.MakeStringSQLReady(glkItem.EditValue.ToString) + "')")
            AddUOMIntoHashTbl(glkItem.EditValue.ToString)
            glkItem.EditValue = Nothing
            glkItem.EditValue = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Filters the lookup's popup view to the row's item code. A blank code leaves the earlier
    ''' filter in place, and an IndexOutOfRangeException also ends the method without changing the
    ''' filter.
    ''' </summary>
    Protected Sub SetUOMFilterForSelectedRow(ByRef RepSender As RepositoryItemGridLookUpEdit, ByVal Rowhandle As Integer)
        Try
            If gv.RowCount > 0 AndAlso gv.IsValidRowHandle(Rowhandle) Then
                Dim strItemCode As String = String.Empty
                strItemCode = gv.GetRowCellValue(Rowhandle, "itemcode").ToString.Trim
                If Not strItemCode.Trim.Equals(String.Empty) Then
                    RepSender.View.ActiveFilterString = "[itemcode] = '" + GB.MakeStringSQLReady(strItemCode).Trim + "'"
                End If
            End If
        Catch ex As IndexOutOfRangeException
        End Try
    End Sub

End Class
