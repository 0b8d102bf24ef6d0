' Manages the detail lines of the sales delivery order form: it resets the header fields, binds
' the detail DataSet to the grid through a new DataView, and adds or removes lines. When an item
' is picked in glkServices, the grid row with that item code is focused if one exists. Otherwise
' detail rows for the item are fetched, numbered and imported into m_dsSalesDeliveryOrderDetail,
' which is the table the grid shows. The item's UOM pairs are then cached in m_dsHashItemUOM. The
' delete button removes every row sharing the focused line's item-number id, and the clear button
' runs the form's full reset sequence.
Imports Chronos.EStockCard.Common

Partial Public Class XtraFrmSalesDeliveryOrder
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Variables Declarations"

    ''' <summary>
    ''' Set to Nothing by ClearCustomerInfo, so a cleared form drops whatever UOM pricing data it
    ''' held.
    ''' </summary>
    Private m_dsUOMPricingLevel As DataSet
    ''' <summary>
    ''' UOM cache read by AddUOMIntoHashTbl. It must already hold the tables named by _DtItemUOM and
    ''' _DtItemWithUOMPricingLevelSelected, because Tables(name) returns Nothing for a missing table
    ''' and the Select or Rows.Find call would then throw.
    ''' </summary>
    Private m_dsHashItemUOM As DataSet
    ''' <summary>
    ''' Passed as the running count to GiveNumberToEachMasterRow whenever rows fetched for a new
    ''' item are numbered.
    ''' </summary>
    Private m_intTotalRecordCount As Integer

#End Region

#Region "Members Methods"

    ''' <summary>
    ''' Each lookup is set to Nothing and then to String.Empty, so it ends with an empty string
    ''' rather than null. The customer EditValueChanged handler exits on an empty value, so clearing
    ''' does not load a customer.
    ''' </summary>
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
        ' The ProcessNewValue handler is detached while the text style is reset to Standard and
        ' attached again right after. The lookup therefore keeps handling typed entries once the
        ' form is reused.
        RemoveHandler glkSalesInCharge.ProcessNewValue, AddressOf glkSalesInCharge_ProcessNewValue
        glkSalesInCharge.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        AddHandler glkSalesInCharge.ProcessNewValue, AddressOf glkSalesInCharge_ProcessNewValue
        glkCurrency.EditValue = Nothing
        glkCurrency.EditValue = String.Empty
        ' Currency is cleared like the other lookups and then set to the base currency, so a
        ' cleared form starts in base currency and not blank.
        glkCurrency.EditValue = gtypDeclaredVariable.BaseCurrency
        ChkShipSameBill.Checked = False
        txtTxnNo.Text = String.Empty
        txtTxnNo.Text = String.Empty
        txtSoNo.Text = String.Empty
        txtRevision.Text = String.Empty
        m_dsUOMPricingLevel = Nothing
        txtStatus.Text = String.Empty
        ' The transaction date goes back to today instead of being left empty.
        dtTxnDate.EditValue = Today
    End Sub

#Region "Grid Oriented Methods"

    ''' <summary>
    ''' Limits the UOM dropdown's view to rows for the grid row's item. For item code A100 the
    ''' filter is the item-code field name, then " =  ", then 'A100' in single quotes. An empty item
    ''' code, an empty grid or an invalid handle leaves the previous filter in place, and an
    ''' IndexOutOfRangeException is swallowed with the filter unchanged.
    ''' </summary>
    Protected Sub SetUOMFilterForSelectedRow(ByRef RepSender As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit, Rowhandle As Integer)
        Try
            If gv.RowCount > 0 AndAlso gv.IsValidRowHandle(Rowhandle) Then
                Dim strItemName As String = String.Empty
                strItemName = gv.GetRowCellValue(Rowhandle, _ObjectFieldName._FIELD_ITEM_CODE) _
                                            .ToString().Trim()
                If Not strItemName.Trim.Equals(String.Empty) Then

                    RepSender.View.ActiveFilterString = _ObjectFieldName._FIELD_ITEM_CODE & " = " & " '" & _
                                                        ReplaceSingleQuote(strItemName).Trim() & "'"

                End If
            End If
        Catch ex As IndexOutOfRangeException
        End Try
    End Sub

    ''' <summary>
    ''' A fresh DataView over table 0 of the detail DataSet is bound on every call. Each caption or
    ''' format block runs only when the grid has that column, so a schema without one of them is
    ''' still formatted.
    ''' </summary>
    Protected Sub AddFormatToGridColumn()

        Dim dv As DataView
        Dim dvm As DataViewManager = New DataViewManager(m_dsSalesDeliveryOrderDetail)
        dv = dvm.CreateDataView(m_dsSalesDeliveryOrderDetail.Tables(0))

        gc.DataSource = dv
        Dim i As Integer
        If gv.Columns.Count > 0 Then

            If Not gv.Columns.ColumnByName(_ObjectFieldName._FIELD_ITEM_INDEX) Is Nothing Then
                gv.Columns(_ObjectFieldName._FIELD_ITEM_INDEX).OptionsColumn.ShowCaption = False
            End If

            If Not gv.Columns.ColumnByName(_ObjectFieldName._FIELD_ITEM_CODE) Is Nothing Then
                gv.Columns(_ObjectFieldName._FIELD_ITEM_CODE).Caption = _ObjectFieldName._FIELD_PRODUCT_CODE_ITEM_NO_FIELD
                gv.Columns(_ObjectFieldName._FIELD_ITEM_CODE).AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
            End If

            If Not gv.Columns.ColumnByName(_ObjectFieldName._FIELD_ITEM_NAME) Is Nothing Then
                gv.Columns(_ObjectFieldName._FIELD_ITEM_NAME).Caption = _ObjectFieldName._FIELD_DESCRIPTION_FIELD
                gv.Columns(_ObjectFieldName._FIELD_ITEM_NAME).AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
            End If

            ' This check goes by field name, unlike the others, which go by column name. The UOM
            ' column gets a fixed width of 75 pixels so it is not resized with the grid.
            If Not gv.Columns.ColumnByFieldName(_ObjectFieldName._FIELD_UOM_CODE) Is Nothing Then
                gv.Columns(_ObjectFieldName._FIELD_UOM_CODE).OptionsColumn.FixedWidth = True
                gv.Columns(_ObjectFieldName._FIELD_UOM_CODE).Width = 75
            End If

            If Not gv.Columns.ColumnByName(_ObjectFieldName._FIELD_CUST_REF) Is Nothing Then
                gv.Columns(_ObjectFieldName._FIELD_CUST_REF).Caption = _ObjectFieldName._FIELD_CUST_REF_FIELD
                gv.Columns(_ObjectFieldName._FIELD_CUST_REF).AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
                ' ReadOnly stops the value from being changed, even though the loop below leaves
                ' AllowEdit on for this column.
                gv.Columns(_ObjectFieldName._FIELD_CUST_REF).OptionsColumn.ReadOnly = True
            End If


            If Not gv.Columns.ColumnByName(_ObjectFieldName._FIELD_PRICE_EXCL_TAX) Is Nothing Then
                gv.Columns(_ObjectFieldName._FIELD_PRICE_EXCL_TAX).Caption = _ObjectFieldName._FIELD_UNIT_SELLING_PRICE_EXCL_GST_FIELD
                gv.Columns(_ObjectFieldName._FIELD_PRICE_EXCL_TAX).AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
                gv.Columns(_ObjectFieldName._FIELD_PRICE_EXCL_TAX).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                gv.Columns(_ObjectFieldName._FIELD_PRICE_EXCL_TAX).DisplayFormat.FormatString = _DecFormatString
            End If

            If Not gv.Columns.ColumnByName(_ObjectFieldName._FIELD_BASE_QTY) Is Nothing Then
                gv.Columns(_ObjectFieldName._FIELD_BASE_QTY).Caption = _ObjectFieldName._FIELD_BASE_QUANTITY_CTN_FIELD
                gv.Columns(_ObjectFieldName._FIELD_BASE_QTY).AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap

            End If


            If Not gv.Columns.ColumnByName(_ObjectFieldName._FIELD_QTY) Is Nothing Then
                gv.Columns(_ObjectFieldName._FIELD_QTY).Caption = _ObjectFieldName._FIELD_BALANCE_QTY_FIELD
                gv.Columns(_ObjectFieldName._FIELD_QTY).AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap

            End If


            If Not gv.Columns.ColumnByName(_ObjectFieldName._FIELD_ADJUST_QTY) Is Nothing Then
                gv.Columns(_ObjectFieldName._FIELD_ADJUST_QTY).Caption = _ObjectFieldName._FIELD_ORDER_QTY_FIELD
                gv.Columns(_ObjectFieldName._FIELD_ADJUST_QTY).AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap

            End If
            If Not gv.Columns.ColumnByName(_ObjectFieldName._FIELD_SO_ADJUST_QTY) Is Nothing Then
                gv.Columns(_ObjectFieldName._FIELD_SO_ADJUST_QTY).Caption = _ObjectFieldName._FIELD_SO_ADJUST_QTY_FIELD
                gv.Columns(_ObjectFieldName._FIELD_SO_ADJUST_QTY).AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap

            End If
            If Not gv.Columns.ColumnByName(_ObjectFieldName._FIELD_ITEM_REMARKS) Is Nothing Then
                gv.Columns(_ObjectFieldName._FIELD_ITEM_REMARKS).Caption = _ObjectFieldName._FIELD_ITEM_REMARKS_FIELD
                gv.Columns(_ObjectFieldName._FIELD_ITEM_REMARKS).AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
            End If
            If Not gv.Columns.ColumnByName(_ObjectFieldName._FIELD_DELIVERY_QTY) Is Nothing Then
                gv.Columns(_ObjectFieldName._FIELD_DELIVERY_QTY).Caption = _ObjectFieldName._FIELD_DELIVERY_QTY_FIELD
                gv.Columns(_ObjectFieldName._FIELD_DELIVERY_QTY).AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
            End If

            ' Every column is first made editable, and then every column whose field is not in the
            ' list below is locked. The columns left editable are item index, item name, UOM,
            ' customer reference, delivered qty, price qty, comment, delivery qty and item amount.
            For i = 0 To gv.Columns.Count - 1
                gv.Columns(i).OptionsColumn.AllowEdit = True
                If gv.Columns(i).FieldName <> _ObjectFieldName._FIELD_ITEM_INDEX And _
                    gv.Columns(i).FieldName <> _ObjectFieldName._FIELD_ITEM_NAME And _
                    gv.Columns(i).FieldName <> _ObjectFieldName._FIELD_UOM_CODE And _
                    gv.Columns(i).FieldName <> _ObjectFieldName._FIELD_CUST_REF And _
                    gv.Columns(i).FieldName <> _ObjectFieldName._FIELD_DELIVERED_QTY And _
                    gv.Columns(i).FieldName <> _ObjectFieldName._FIELD_PRICE_QTY And _
                    gv.Columns(i).FieldName <> _ObjectFieldName._FIELD_COMMENT And _
                    gv.Columns(i).FieldName <> _ObjectFieldName._FIELD_DELIVERY_QTY And _
                    gv.Columns(i).FieldName <> _ObjectFieldName._FIELD_ITEM_AMOUNT Then
                    gv.Columns(i).OptionsColumn.AllowEdit = False
                End If

            Next

        End If
        ' The shared grid standard is applied after the column setup, and also when the view has
        ' no columns.
        Common.DoGridStandard(gv)
    End Sub

    ''' <summary>
    ''' Prevents duplicate lines per item code. LocateByValue searches from row 0 of the item-code
    ''' column and returns an invalid handle when nothing matches. A match only moves focus to that
    ''' row, and no row is added.
    ''' </summary>
    Protected Sub AddRecordIntoGridByItem(ByVal ValueToMap As String)

        Dim intFoundRow As Integer = -1
        intFoundRow = gv.LocateByValue(0, gv.Columns(_ObjectFieldName._FIELD_ITEM_CODE), ValueToMap)

        If gv.IsValidRowHandle(intFoundRow) Then
            gv.FocusedRowHandle = intFoundRow
            gv.FocusedColumn = gv.Columns(_ObjectFieldName._FIELD_ITEM_CODE)
        Else
            Dim objSalesDeliveryOrder As clsNewSalesDeliveryOrder = _
            New clsNewSalesDeliveryOrder(gtypDeclaredVariable.MyDBAccess)

            Dim strVendor As String = String.Empty
            If Not glkCustomer.EditValue Is Nothing AndAlso _
            Not glkCustomer.EditValue.ToString().Trim.Equals(String.Empty) Then
                strVendor = glkCustomer.EditValue.ToString()
            End If

            ' The filter is built as the item-code field name, then = and the quoted item code,
            ' the same shape as the UOM filter. Nothing is added when the result is Nothing, has
            ' no tables or has no rows.
            Dim dsSalesDeliveryOrderDetails As DataSet = objSalesDeliveryOrder.GetSalesDeliveryOrderDetailsByItemCode(gtypDeclaredVariable.WS, _
            _ObjectFieldName._FIELD_ITEM_CODE & " = '" & ReplaceSingleQuote(ValueToMap) & "'")

            If Not dsSalesDeliveryOrderDetails Is Nothing AndAlso dsSalesDeliveryOrderDetails.Tables.Count > 0 AndAlso _
             dsSalesDeliveryOrderDetails.Tables(0).Rows.Count > 0 Then

                ' Numbering runs before the import, so the rows copied into the detail table
                ' already carry their line numbers.
                GiveNumberToEachMasterRow(dsSalesDeliveryOrderDetails, _
                                     m_intTotalRecordCount)
                PopulateRowIntoSalesDeliveryOrderDetail(dsSalesDeliveryOrderDetails)

            End If

            objSalesDeliveryOrder = Nothing
        End If

    End Sub

    ''' <summary>
    ''' ImportRow copies each row's values and row state into table 0 of the detail DataSet. Rows
    ''' already marked Deleted are skipped, and a null or empty DataSet adds nothing.
    ''' </summary>
    Protected Sub PopulateRowIntoSalesDeliveryOrderDetail(ByVal ds As DataSet)
        If ds IsNot Nothing AndAlso ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
            For Each row As DataRow In ds.Tables(0).Rows
                If Not row.RowState = DataRowState.Deleted Then
                    m_dsSalesDeliveryOrderDetail.Tables(0).ImportRow(row)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Only handles of 0 or more are data rows. A negative handle, such as a group row or the
    ''' new-item row, deletes nothing.
    ''' </summary>
    Protected Sub RemoveRecordFromListByRowHandle()
        Dim intFocasedRowHandle As Integer = -1

        intFocasedRowHandle = gv.FocusedRowHandle

        If intFocasedRowHandle >= 0 Then
            ' Parses the focused row's item-number id. The id is used because several rows can
            ' share it, and all of them are removed together.
            Dim intItemLineNo As Integer = Integer.Parse(gv.GetRowCellValue(intFocasedRowHandle, _
            _ObjectFieldName._FIELD_DATATABLE_ITEM_NO_ID).ToString())

            If m_dsSalesDeliveryOrderDetail IsNot Nothing AndAlso m_dsSalesDeliveryOrderDetail.Tables.Count > 0 AndAlso _
           m_dsSalesDeliveryOrderDetail.Tables(0).Rows.Count > 0 Then

                ' For an id of 3, the filter is the id field name followed by " = 3". Rows still
                ' in Added state are removed outright when deleted, while other rows are only
                ' marked Deleted.
                Dim drFound() As DataRow = m_dsSalesDeliveryOrderDetail.Tables(0).Select(_ObjectFieldName._FIELD_DATATABLE_ITEM_NO_ID & " = " & intItemLineNo & "")
                If drFound IsNot Nothing AndAlso drFound.Length > 0 Then
                    For Each drFinal As DataRow In drFound
                        If drFinal.RowState <> DataRowState.Deleted Then
                            drFinal.Delete()
                        End If
                    Next
                End If
            Else
                ' Used only when the detail table has no rows, so the grid's own data row for the
                ' handle is deleted directly.
                gv.GetDataRow(intFocasedRowHandle).Delete()
            End If

        End If
    End Sub

    ''' <summary>
    ''' The item is looked up in the _DtItemUOM table first. Only when it has no row there are its
    ''' UOMs fetched from the database with LookupItemUOM.
    ''' </summary>
    Protected Sub AddUOMIntoHashTbl(ByVal ItemCode As String)
        Dim drHashItemUOM As DataRow()
        drHashItemUOM = m_dsHashItemUOM.Tables(_DtItemUOM).Select(_ObjectFieldName._FIELD_ITEM_CODE & " = '" & ReplaceSingleQuote(ItemCode).Trim() & "'")
        If drHashItemUOM.Length = 0 Then
            Dim dsItemUOM As DataSet = Nothing
            dsItemUOM = Common.LookupItemUOM(gtypDeclaredVariable.MyDBAccess,
                                             gtypDeclaredVariable.WS,
                                             ItemCode,
                                             False,
                                             Nothing)
            If Not dsItemUOM Is Nothing AndAlso dsItemUOM.Tables.Count > 0 Then
                For Each row As DataRow In dsItemUOM.Tables(0).Rows
                    If Not row.RowState = DataRowState.Deleted Then
                        Dim drFind As DataRow = Nothing
                        ' Rows.Find with two values requires the target table's primary key to be
                        ' item code and then UOM code, in that order. A pair that is already
                        ' present is not added again.
                        drFind = m_dsHashItemUOM.Tables(_DtItemWithUOMPricingLevelSelected).Rows.Find(New String() _
                                                            {row(_ObjectFieldName._FIELD_ITEM_CODE).ToString(),
                                                            row(_ObjectFieldName._FIELD_UOM_CODE).ToString()})
                        If drFind Is Nothing Then
                            Dim drNew As DataRow = Nothing
                            drNew = m_dsHashItemUOM.Tables(_DtItemWithUOMPricingLevelSelected).NewRow()
                            drNew(_ObjectFieldName._FIELD_ITEM_CODE) = row(_ObjectFieldName._FIELD_ITEM_CODE).ToString()
                            drNew(_ObjectFieldName._FIELD_UOM_CODE) = row(_ObjectFieldName._FIELD_UOM_CODE).ToString()
                            m_dsHashItemUOM.Tables(_DtItemWithUOMPricingLevelSelected).Rows.Add(drNew)
                        End If
                    End If
                Next
            End If
            dsItemUOM = Nothing

        End If
    End Sub


#End Region

#End Region

#Region "Events"

    ''' <summary>
    ''' Clearing the lookup at the end raises this event again, but the empty-value check stops it
    ''' from adding a second time. The grid row is added before the UOMs are cached.
    ''' </summary>
    Private Sub glkServices_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles glkServices.EditValueChanged

        If Not Me.glkServices.EditValue Is Nothing AndAlso _
        Not Me.glkServices.EditValue.ToString().Trim.Equals(String.Empty) Then
            AddRecordIntoGridByItem(Me.glkServices.EditValue.ToString())
            AddUOMIntoHashTbl(Me.glkServices.EditValue.ToString())
            Me.glkServices.EditValue = Nothing
            Me.glkServices.EditValue = String.Empty

        End If

    End Sub

    ''' <summary>
    ''' The repository delete button acts on the focused row, not on the row whose button was
    ''' clicked.
    ''' </summary>
    Private Sub RepcmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RepcmdDelete.Click

        RemoveRecordFromListByRowHandle()

    End Sub

    ''' <summary>
    ''' Defaults are applied only after the customer info, reserve columns, grid detail, transaction
    ''' and lookups have all been cleared, so the clears do not wipe them. The search panel and
    ''' dynamic text are reset last.
    ''' </summary>
    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        ClearCustomerInfo()
        ClearReserveColValue()

        ClearGridDetail()

        ClearTxn()

        ResetGridLookup()

        InitDefaultValue()

        ClearSearchPanel()

        EnableControl(String.Empty) '6 Jul 2011. Client report "It behaviour, when tick NA, save and view, cannot override the earlier record old sales order no."

        EnableOrDisableIfSONOExistsEnabele(True)

        ClearDynamicText()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click

        Me.Close()

    End Sub

    Private Sub glkCustomer_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles glkCustomer.EditValueChanged

        ' Null and empty values are ignored, which covers the values ClearCustomerInfo sets while
        ' the form is reset.
        If glkCustomer.EditValue Is Nothing Then
            Exit Sub
        End If

        If glkCustomer.EditValue.ToString().Trim.Equals(String.Empty) Then
            Exit Sub
        End If


        ' The lookup's "-Create New-" row starts inline customer creation. EditValue is read again
        ' afterwards, so the details load for whatever AddNewCustomerOnFly leaves selected.
        If glkCustomer.EditValue.ToString().Equals(Common.gEntity) Then
            Call AddNewCustomerOnFly()
        End If

        ' The customer details load from whatever EditValue holds at this point.
        Call GetSelectedCustomerInfo(glkCustomer.EditValue.ToString())

    End Sub

#End Region

End Class
