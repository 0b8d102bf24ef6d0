' Loads a saved goods return into the form and fills the search list of transactions the user
' picks from. GetTxnMasterRow takes the keys from a chosen list row, fetches the header, the
' detail tables and the attachments, and passes each result to its populate method.
' PopulateTxnMasterData copies the header into mDsMaster and the header controls.
' PopulateTxnDetailData copies the detail tables into m_dsGoodsReturnDetail and binds the two item
' grids. GetGoodsReceiveDetails builds search criteria from the filter controls and binds the
' result to gcTxnList, and FillStatusAccordingToSearch resets the status filter before running a
' refresh.
Imports DevExpress.XtraEditors

Partial Public Class XtraFrmGoodsReturn
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>Header of the open return, its address and the lists and lookups of the screen.</summary>
    Private mDsMaster As DataSet
    ''' <summary>
    ''' Holds the copy of the "GRDetail" search result that gcTxnList is bound to; its tables are
    ''' cleared and replaced on each search.
    ''' </summary>
    Private m_dsGoodsReturnDetailTemp As DataSet
    ''' <summary>
    ''' These three keys change only when GetTxnMasterRow finds a header row, so a failed lookup
    ''' leaves the previous transaction's keys in place.
    ''' </summary>
    Private mintRevTxnNo As Integer
    Private mstrTxnNo As String
    Private mstrRevisionNo As String
    ''' <summary>
    ''' Attachments of the loaded return; the attachment link control always gets a copy of this
    ''' table, not the table itself.
    ''' </summary>
    Private mDtAttachment As DataTable
    ''' <summary>
    ''' When set, its supplier name, users and date range are added to every search in
    ''' GetGoodsReceiveDetails.
    ''' </summary>
    Private mResultAdvancedSearchPurchase As clsResultAdvancedSearchPurchase
    ''' <summary>
    ''' Passed to GiveNumberToEachMasterRow before the detail grids are bound.
    ''' </summary>
    Private mintMasterRowNumber As Integer

#Region "Get Transaction"

    Protected Sub GetTxnMasterRow(ByVal SelectedRow As DataRow)
        Dim strGReturnNo As String = SelectedRow(DSGoodsReturn.gr_no.ColumnName).ToString()
        Dim intRevTxnNo As Integer = CInt(SelectedRow(DSGoodsReturn.rev_txn_no.ColumnName))
        Dim strPoNo As String = SelectedRow(DSGoodsReturn.PoNo.ColumnName).ToString()
        ' The same criteria object is reused for the header, detail and attachment calls, so all
        ' three read the same transaction and revision.
        Dim TxnCriteria As New clsNewGoodsReturn.GetTxnCriteria
        TxnCriteria.IntRevTxnNo = intRevTxnNo
        TxnCriteria.GReturnNo = strGReturnNo
        TxnCriteria.PoNo = strPoNo
        TxnCriteria.strType = GlobVar.GoodsReturn
        Dim obj As New clsNewGoodsReturn(GlobVar.StockCardStatic)

        Dim dsMaster As DataSet = obj.GetTransactionMaster(TxnCriteria)


        ' The header controls and keys are updated only when at least one header row comes back;
        ' an empty result leaves the form showing the previous header.
        If Not dsMaster Is Nothing AndAlso dsMaster.Tables.Count > 0 AndAlso dsMaster.Tables(0).Rows.Count > 0 Then
            PopulateTxnMasterData(dsMaster)
            mstrTxnNo = strGReturnNo
            mintRevTxnNo = intRevTxnNo
            ' Must run after PopulateTxnMasterData, because that is where txtRevision gets the
            ' loaded revision.
            mstrRevisionNo = txtRevision.Text.Trim
        End If


        ' Details are fetched even when no header was found.
        Dim dsDetail As DataSet = obj.GetTransactionDetail(TxnCriteria)

        ' bFound ends True only when both detail tables are empty. Example: 3 inventory rows and
        ' no non-inventory rows clear gcNonInventory, set bFound to False and still populate. With
        ' 0 and 0 rows both grids are cleared and populating is skipped. When dsDetail is Nothing,
        ' neither grid is touched.
        Dim bFound As Boolean
        If Not dsDetail Is Nothing AndAlso dsDetail.Tables.Count > 0 Then
            bFound = True
            If dsDetail.Tables(0).Rows.Count = 0 Then
                gc.DataSource = Nothing
            Else
                bFound = False
            End If
            If dsDetail.Tables.Count < 2 OrElse dsDetail.Tables(1).Rows.Count = 0 Then
                gcNonInventory.DataSource = Nothing
            Else
                bFound = False
            End If

            If bFound = False Then
                GiveNumberToEachMasterRow(dsDetail, mintMasterRowNumber)
                PopulateTxnDetailData(dsDetail)
            End If
        End If

        ' With attachment rows, mDtAttachment is replaced by a copy. With none, only
        ' TempAttachment is emptied, and mDtAttachment is not reassigned here.
        Dim dsAttachment As DataSet = obj.GetTransactionAttachment(TxnCriteria)
        If Not dsAttachment Is Nothing AndAlso dsAttachment.Tables.Count > 0 AndAlso _
                dsAttachment.Tables(0).Rows.Count > 0 Then
            mDtAttachment = dsAttachment.Tables(0).Copy
        Else
            TempAttachment.Rows.Clear()
        End If
        ' DataTable.Copy gives the control its own table, so edits made through the link control
        ' do not change mDtAttachment.
        PopulateAttachmentAndLink(HyperLinkEditAttachment, mDtAttachment.Copy)
        PopulateConvertToInfo()
        obj = Nothing
        ' Focus is set last, after all controls and grids have been filled.
        glkSupplier.Focus()

    End Sub

    Protected Sub PopulateTxnDetailData(ByVal dsDetail As DataSet)
        ' Clearing first means the "DetailNonInventory" check below always finds the table
        ' missing, so the non-inventory grid is rebuilt on each load.
        m_dsGoodsReturnDetail.Tables.Clear()
        m_dsGoodsReturnDetail.Tables.Add(dsDetail.Tables(0).Copy)
        ' The renamed table is looked up by this name when the view is created below.
        m_dsGoodsReturnDetail.Tables(0).TableName = "GoodsReceiveDetail"
        ' AcceptChanges marks every loaded row Unchanged, so later row states show only edits made
        ' on screen.
        m_dsGoodsReturnDetail.AcceptChanges()

        Dim dvDetail As DataView
        Dim dvManager As New DataViewManager(m_dsGoodsReturnDetail)
        dvDetail = dvManager.CreateDataView(m_dsGoodsReturnDetail.Tables("GoodsReceiveDetail"))
        gc.DataSource = Nothing
        gc.DataSource = dvDetail
        ' ForceInitialize creates the grid columns now, so AddFormatToGridColumn below has columns
        ' to format.
        gc.ForceInitialize()

        For Each row As DataRow In m_dsGoodsReturnDetail.Tables(0).Rows
            ' AcceptChanges has already removed deleted rows, so every row's uom is added here.
            If row.RowState <> DataRowState.Deleted Then
                AddUOMIntoHashTbl(row("uom").ToString)
            End If

        Next
        AddFormatToGridColumn()


        If m_dsGoodsReturnDetail.Tables.Contains("DetailNonInventory") = False Then
            ' The non-inventory table is taken by name, not by position as in GetTxnMasterRow.
            m_dsGoodsReturnDetail.Tables.Add(dsDetail.Tables("DetailNonInventory").Copy)
            m_dsGoodsReturnDetail.Tables("DetailNonInventory").AcceptChanges()
            Dim dvDetailNonInventory As DataView
            dvDetailNonInventory = dvManager.CreateDataView(m_dsGoodsReturnDetail.Tables("DetailNonInventory"))
            gcNonInventory.DataSource = Nothing
            gcNonInventory.DataSource = dvDetailNonInventory
            gcNonInventory.ForceInitialize()
            AddFormatToGridColumnNonInventory()
        End If


    End Sub



#Region "populate Header"
    Protected Sub PopulateTxnMasterData(ByVal dsMaster As DataSet)

        ' mDsMaster keeps its own copy of the header table, independent of the DataSet returned by
        ' the data layer.
        mDsMaster.Tables.Clear()
        mDsMaster.Tables.Add(dsMaster.Tables(0).Copy)

        If mDsMaster.Tables.Count > 0 AndAlso mDsMaster.Tables(0).Rows.Count > 0 Then
            Dim row As DataRow = mDsMaster.Tables(0).Rows(0)
            ' ToString on a DBNull value gives an empty string, so null columns fall into the Else
            ' branches and clear their controls.
            If row(DSGoodsReturn.PoNo.ColumnName).ToString <> String.Empty Then
                txtPoNo.Text = row(DSGoodsReturn.PoNo.ColumnName).ToString
            Else
                txtPoNo.Text = String.Empty
            End If

            ' When the header has no goods_receive_no column, txtTxnNo keeps whatever it showed
            ' before.
            If mDsMaster.Tables(0).Columns.Contains(DSGoodsReturn.goods_receive_no.ColumnName) = True Then
                If row(DSGoodsReturn.goods_receive_no.ColumnName).ToString <> String.Empty Then
                    txtTxnNo.Text = row(DSGoodsReturn.goods_receive_no.ColumnName).ToString
                Else
                    txtTxnNo.Text = String.Empty
                End If
            End If

            If row(DSGoodsReturn.SupplierCode.ColumnName).ToString <> String.Empty Then
                glkSupplier.EditValue = row(DSGoodsReturn.SupplierCode.ColumnName).ToString.Trim
            Else
                ' The lookup ends with an empty string as its value, not Nothing.
                glkSupplier.EditValue = Nothing
                glkSupplier.EditValue = String.Empty
            End If


            If row(DSGoodsReturn.attention.ColumnName).ToString.Trim <> String.Empty Then
                cboAttentionTo.EditValue = (row(DSGoodsReturn.attention.ColumnName).ToString.Trim)
            Else
                cboAttentionTo.EditValue = String.Empty
            End If

            If row(DSGoodsReturn.fax.ColumnName).ToString.Trim <> String.Empty Then
                txtFaxNo.Text = row(DSGoodsReturn.fax.ColumnName).ToString.Trim
            Else
                txtFaxNo.Text = String.Empty
            End If

            If row(DSGoodsReturn.tel_no.ColumnName).ToString.Trim <> String.Empty Then
                txtSuppTelNo.Text = row(DSGoodsReturn.tel_no.ColumnName).ToString.Trim
            Else
                txtSuppTelNo.Text = String.Empty
            End If

            If row(DSGoodsReturn.delivery_address.ColumnName).ToString.Trim <> String.Empty Then
                MemoAddress.Text = row(DSGoodsReturn.delivery_address.ColumnName).ToString.Trim
            Else
                MemoAddress.Text = String.Empty
            End If

            If row(DSGoodsReturn.cost_center_code.ColumnName).ToString.Trim <> String.Empty Then
                glkCostCenter.EditValue = (row(DSGoodsReturn.cost_center_code.ColumnName).ToString.Trim)
            Else
                glkCostCenter.EditValue = Nothing
                glkCostCenter.EditValue = String.Empty
            End If

            ' The date editor is changed only for a parseable date; an empty or invalid value
            ' leaves the editor showing its previous date.
            If row(DSGoodsReturn.txn_date.ColumnName).ToString.Trim <> String.Empty AndAlso IsDate(row(DSGoodsReturn.txn_date.ColumnName)) Then
                dtTxnDate.EditValue = DateTime.Parse(row(DSGoodsReturn.txn_date.ColumnName).ToString)
            End If

            If row(DSGoodsReturn.status.ColumnName).ToString.Trim <> String.Empty Then
                txtStatus.Text = row(DSGoodsReturn.status.ColumnName).ToString.Trim
            Else
                txtStatus.Text = String.Empty
            End If

            If row(DSGoodsReturn.revision.ColumnName).ToString.Trim <> String.Empty Then
                txtRevision.Text = row(DSGoodsReturn.revision.ColumnName).ToString.Trim
            Else
                txtRevision.Text = String.Empty
            End If

            If row(DSGoodsReturn.ShipToSameBillAdd.ColumnName).ToString.Trim <> String.Empty Then
                ' CBool reads the stored flag, so True or a nonzero number checks the box.
                ChkShipSameBill.Checked = CBool(row(DSGoodsReturn.ShipToSameBillAdd.ColumnName))
            Else
                ChkShipSameBill.Checked = False
            End If

            txtReserveCol1.Text = row(DSGoodsReturn.reserve_col1.ColumnName).ToString
            txtReserveCol2.Text = row(DSGoodsReturn.reserve_col2.ColumnName).ToString
            txtReserveCol3.Text = row(DSGoodsReturn.reserve_col3.ColumnName).ToString
            txtReserveCol4.Text = row(DSGoodsReturn.reserve_col4.ColumnName).ToString
            txtReserveCol5.Text = row(DSGoodsReturn.reserve_col5.ColumnName).ToString
            txtReserveCol6.Text = row(DSGoodsReturn.reserve_col6.ColumnName).ToString
            txtReserveCol7.Text = row(DSGoodsReturn.reserve_col7.ColumnName).ToString
            txtReserveCol8.Text = row(DSGoodsReturn.reserve_col8.ColumnName).ToString
            If row(DSGoodsReturn.ReserveCol9.ColumnName).ToString.Trim <> String.Empty AndAlso IsDate(row(DSGoodsReturn.ReserveCol9.ColumnName)) Then
                dtpReserveCol9.EditValue = DateTime.Parse(row(DSGoodsReturn.ReserveCol9.ColumnName).ToString)
            End If

            If row(DSGoodsReturn.ReserveCol10.ColumnName).ToString.Trim <> String.Empty AndAlso IsDate(row(DSGoodsReturn.ReserveCol10.ColumnName)) Then
                dtpReserveCol10.EditValue = DateTime.Parse(row(DSGoodsReturn.ReserveCol10.ColumnName).ToString)
            End If

            ' The spin editors follow the same rule as the dates. For example, "12.5" sets 12.5,
            ' while text that IsNumeric rejects leaves the old value.
            If row(DSGoodsReturn.ReserveCol11.ColumnName).ToString.Trim <> String.Empty AndAlso IsNumeric(row(DSGoodsReturn.ReserveCol11.ColumnName).ToString) Then
                spnReserveCol11.EditValue = Double.Parse(row(DSGoodsReturn.ReserveCol11.ColumnName).ToString)
            End If
            If row(DSGoodsReturn.ReserveCol12.ColumnName).ToString.Trim <> String.Empty AndAlso IsNumeric(row(DSGoodsReturn.ReserveCol12.ColumnName).ToString) Then
                spnReserveCol12.EditValue = Double.Parse(row(DSGoodsReturn.ReserveCol12.ColumnName).ToString)
            End If

            If row(DSGoodsReturn.ReserveCol13.ColumnName).ToString.Trim <> String.Empty AndAlso IsNumeric(row(DSGoodsReturn.ReserveCol13.ColumnName).ToString) Then
                spnReserveCol13.EditValue = Double.Parse(row(DSGoodsReturn.ReserveCol13.ColumnName).ToString)
            End If

            If row(DSGoodsReturn.ReserveCol14.ColumnName).ToString.Trim <> String.Empty AndAlso IsNumeric(row(DSGoodsReturn.ReserveCol14.ColumnName).ToString) Then
                spnReserveCol14.EditValue = Double.Parse(row(DSGoodsReturn.ReserveCol14.ColumnName).ToString)
            End If
            If row(DSGoodsReturn.ReserveCol15.ColumnName).ToString.Trim <> String.Empty Then
                MemoReserveCol15.EditValue = row(DSGoodsReturn.ReserveCol15.ColumnName).ToString.Trim
            Else
                MemoReserveCol15.EditValue = String.Empty
            End If

            If row(DSGoodsReturn.remark.ColumnName).ToString.Trim <> String.Empty Then
                MemoRemark.Text = row(DSGoodsReturn.remark.ColumnName).ToString.Trim
            Else
                MemoRemark.Text = String.Empty
            End If

            ' The return amount is set without a check and goes through GetDouble.
            txtReturnAmount.EditValue = GetDouble(row(DSGoodsReturn.ReturnAmount.ColumnName))
            row = Nothing
            ' Runs last, so the enabled state of the controls follows the status just loaded into
            ' txtStatus.
            EnableControl(txtStatus.Text)
        End If

    End Sub
#End Region

#Region "Populate GoodsReceive Detail"
    Protected Sub GetGoodsReceiveDetails(ByVal Sender As Object)
        Dim SearchCriteria As New clsNewGoodsReceiving.SearchGoodsReceivingCriteria
        ' Blank filter controls are sent as empty strings in the criteria.
        If glkGReturnNo.EditValue Is Nothing = False AndAlso glkGReturnNo.EditValue.ToString.Trim <> String.Empty Then
            SearchCriteria.strGReturnNo = glkGReturnNo.EditValue.ToString
        Else
            SearchCriteria.strGReturnNo = String.Empty
        End If

        ' Get the Purchase Order No of the search criteria
        If txtSearchGrnNo.Text.Trim <> String.Empty Then
            ' The text of txtSearchGrnNo is sent as strPONO.
            SearchCriteria.strPONO = txtSearchGrnNo.Text.Trim
        Else
            SearchCriteria.strPONO = String.Empty
        End If

        ' Get the search criteria of the Supplier
        If glkSearchSupplier.EditValue Is Nothing = False AndAlso glkSearchSupplier.EditValue.ToString.Trim <> String.Empty Then
            SearchCriteria.strSupplier = glkSearchSupplier.EditValue.ToString
        Else
            SearchCriteria.strSupplier = String.Empty
        End If


        ' Get the search criteria of the Status
        If cboStatus.EditValue Is Nothing = False AndAlso cboStatus.EditValue.ToString.Trim <> String.Empty Then
            SearchCriteria.strStatus = cboStatus.EditValue.ToString
        Else
            SearchCriteria.strStatus = String.Empty
        End If

        If mResultAdvancedSearchPurchase IsNot Nothing Then
            SearchCriteria.SupplierName = GetString(mResultAdvancedSearchPurchase.SupplierName)
            SearchCriteria.CreatorUser = GetString(mResultAdvancedSearchPurchase.CreatorUser)
            SearchCriteria.ModUser = GetString(mResultAdvancedSearchPurchase.ModifiedUser)
            SearchCriteria.TxnDateFrom = mResultAdvancedSearchPurchase.TxnFromDate
            SearchCriteria.TxnDateTo = mResultAdvancedSearchPurchase.TxnToDate
        End If

        Dim obj As New clsNewGoodsReceiving(GlobVar.StockCardStatic)
        ' Results are limited to the current company.
        Dim GRDetails As DataSet = obj.GetGoodsReceivingDetailByGoodsReturn(GlobVar.CurrentCoyID, SearchCriteria)

        If Not GRDetails Is Nothing Then
            ' Nothing is rebound unless the result contains a table named "GRDetail"; otherwise
            ' the grid keeps its previous rows.
            If GRDetails.Tables.Contains("GRDetail") Then

                m_dsGoodsReturnDetailTemp.Tables.Clear()
                m_dsGoodsReturnDetailTemp.Tables.Add(GRDetails.Tables("GRDetail").Copy)
                Dim dvDetail As DataView
                Dim dvManager As New DataViewManager(m_dsGoodsReturnDetailTemp)
                dvDetail = dvManager.CreateDataView(m_dsGoodsReturnDetailTemp.Tables("GRDetail"))
                gcTxnList.DataSource = Nothing
                gcTxnList.DataSource = dvDetail
                ' The saved user layout is applied before the caption and the column settings
                ' below, so those settings override it.
                SetUserLayoutGrid(GridViewTxnList, "GridLayout03", GlobVar.User.UserID, GlobVar.CurrentCoyID)
                GridViewTxnList.Columns("gr_no").Caption = "Goods Return No"
                ' The "no records" message appears only when a SimpleButton started the search, so
                ' refreshes started in code stay silent on an empty result.
                If TypeOf (Sender) Is SimpleButton AndAlso GridViewTxnList.RowCount = 0 Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Resources.msg_0012, _
                                                   My.Resources.Resources.Msg_Title_INFO, _
                                                 MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If

        End If
        obj = Nothing

        ' These settings run even when no new data was bound. Sorting txn_date descending puts the
        ' newest transactions first.
        GridViewTxnList.Columns("status").Visible = False
        GridViewTxnList.Columns("Status_Desc").OptionsColumn.ShowInCustomizationForm = False
        GridViewTxnList.Columns("txn_date").SortIndex = 0
        GridViewTxnList.Columns("txn_date").SortOrder = DevExpress.Data.ColumnSortOrder.Descending

    End Sub
#End Region


    ''' <summary>
    ''' This method will fill the Status according to the Search Type
    ''' </summary>
    Protected Sub FillStatusAccordingToSearch(ByVal SearchType As String)
        ' Any other search type leaves the status list as it was.
        Select Case SearchType
            Case strNewTxn
                cboStatus.Properties.Items.Clear()
                cboStatus.Properties.Items.Add(DSGoodsReturn.str_Confirmed)
                ' For a new transaction the only choice is Confirmed, so the search is fixed to
                ' confirmed returns.
                cboStatus.SelectedIndex = 0
            Case strEditTxn
                cboStatus.Properties.Items.Clear()
                ' The blank first item is selected by default, and GetGoodsReceiveDetails sends a
                ' blank status as an empty string.
                cboStatus.Properties.Items.Add(String.Empty)
                cboStatus.Properties.Items.Add(DSGoodsReturn.str_Completed)
                cboStatus.Properties.Items.Add(DSGoodsReturn.str_Confirmed)
                cboStatus.Properties.Items.Add(DSGoodsReturn.str_Cancelled)
                cboStatus.SelectedIndex = 0
        End Select

        ' The refresh runs for every search type, with the form as the sender.
        btnRefreshNOrder_Click(Me, Nothing)

    End Sub

#End Region

End Class
