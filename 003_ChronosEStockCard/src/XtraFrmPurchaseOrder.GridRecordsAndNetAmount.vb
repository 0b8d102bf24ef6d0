' Keeps the purchase-order detail grid and its net amount in step with the lines the user adds or
' removes, and caches unit-of-measure rows per item. AddFormatToGridColumn binds the grid to a
' view of m_dsPurchaseOrderDetail and sets captions, formats and editability. AddRecordIntoGrid
' and the two remove methods then change that table through the grid. Each of them ends by calling
' CalculateNetAmount, which reads the grid's total summary, adds tax from the selected tax scheme
' and writes txtNetAmount. AddUOMIntoHashTbl and AddUOMToHash fill the UOM lookup table held in
' m_dsLookupItemUOM.
Partial Public Class XtraFrmPurchaseOrder
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' UOM lookup cache built once per form instance; tbl_ItemUOM inside it is read and filled by
    ''' AddUOMIntoHashTbl and AddUOMToHash.
    ''' </summary>
    Dim m_dsLookupItemUOM As DataSet = NewItemUOMList()
    ''' <summary>
    ''' Passed to GiveNumberToEachMasterRow each time records are added.
    ''' </summary>
    Dim m_counter As Integer

    Protected Sub AddFormatToGridColumn()
        'Purchase Order
        m_dsPurchaseOrderDetail.AcceptChanges()

        Dim m_dvPurchaseOrderDetail As DataView
        ' The grid is bound to a DataView over table 0 rather than to the table itself, so deleted
        ' rows drop out of what the grid shows.
        Dim m_dvmPurchaseOrderDetail As DataViewManager = New DataViewManager(m_dsPurchaseOrderDetail)
        m_dvPurchaseOrderDetail = m_dvmPurchaseOrderDetail.CreateDataView(m_dsPurchaseOrderDetail.Tables(0))
        gc.DataSource = m_dvPurchaseOrderDetail
        If gv.Columns.Count > 0 Then
            ' ColumnByFieldName returns Nothing for an absent field, so each block checks it
            ' before using the string indexer, which would not tolerate a missing column.
            If Not gv.Columns.ColumnByFieldName("po_Id") Is Nothing Then gv.Columns("po_Id").OptionsColumn.ShowCaption = False


            If Not gv.Columns.ColumnByFieldName("CreatedBy") Is Nothing Then
                gv.Columns("CreatedBy").Caption = "User_Name"
                gv.Columns("CreatedBy").AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
            End If


            If Not gv.Columns.ColumnByFieldName("DeliveryLoc") Is Nothing Then
                gv.Columns("DeliveryLoc").OptionsColumn.FixedWidth = True
                gv.Columns("DeliveryLoc").Width = 75
            End If

            If Not gv.Columns.ColumnByFieldName("itemCode") Is Nothing Then
                gv.Columns("itemCode").Caption = "ItemCode"
                gv.Columns("itemCode").AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
            End If

            If Not gv.Columns.ColumnByFieldName("ItemDescription") Is Nothing Then
                gv.Columns("ItemDescription").Caption = "Item_Description"
                gv.Columns("ItemDescription").AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
            End If

            If Not gv.Columns.ColumnByFieldName("po_R_UnitPrice") Is Nothing Then
                gv.Columns("po_R_UnitPrice").Caption = "UnitPrice"
                gv.Columns("po_R_UnitPrice").AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
                gv.Columns("po_R_UnitPrice").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                gv.Columns("po_R_UnitPrice").DisplayFormat.FormatString = strAmtFmt
            End If

            If Not gv.Columns.ColumnByFieldName("ConvFactor") Is Nothing Then
                gv.Columns("ConvFactor").Caption = "UOMPurchase"
                gv.Columns("ConvFactor").AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
                gv.Columns("ConvFactor").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                gv.Columns("ConvFactor").DisplayFormat.FormatString = strAmtFmt
            End If

            If Not gv.Columns.ColumnByFieldName("UOM") Is Nothing Then
                gv.Columns("UOM").Caption = "Pur_UOM"
                gv.Columns("UOM").AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
            End If

            If Not gv.Columns.ColumnByFieldName("PQRQty") Is Nothing Then
                gv.Columns("PQRQty").Caption = "PurchaseQty"
                gv.Columns("PQRQty").AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
                gv.Columns("PQRQty").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                gv.Columns("PQRQty").DisplayFormat.FormatString = strQtyFmt
            End If

            If Not gv.Columns.ColumnByFieldName("itemUOM") Is Nothing Then
                gv.Columns("itemUOM").Caption = "BaseUOM"
                gv.Columns("itemUOM").AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
                gv.Columns("itemUOM").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                gv.Columns("itemUOM").DisplayFormat.FormatString = strQtyFmt
                ' This column's total summary is what CalculateNetAmount reads as the pre-tax
                ' total, shown here with the quantity format.
                gv.Columns("itemUOM").SummaryItem.DisplayFormat = "{0:" + strQtyFmt + "}"
            End If

            If Not gv.Columns.ColumnByFieldName("po_R_timestamp") Is Nothing Then
                gv.Columns("po_R_timestamp").Caption = "Last_Modified"
                gv.Columns("po_R_timestamp").AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
                gv.Columns("po_R_timestamp").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                gv.Columns("po_R_timestamp").DisplayFormat.FormatString = strQtyFmt
                gv.Columns("po_R_timestamp").SummaryItem.DisplayFormat = "{0:" + strQtyFmt + "}"
            End If

            If Not gv.Columns.ColumnByFieldName("Remark") Is Nothing Then
                gv.Columns("Remark").Caption = "Remark"
                gv.Columns("Remark").AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
                gv.Columns("Remark").Visible = False
            End If

            If Not gv.Columns.ColumnByFieldName("UseBatch") Is Nothing Then
                gv.Columns("UseBatch").Caption = "UseBatch"
                gv.Columns("UseBatch").AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
                gv.Columns("UseBatch").Visible = False
            End If

            If Not gv.Columns.ColumnByFieldName("UseSerial") Is Nothing Then
                gv.Columns("UseSerial").Caption = "UseSerial"
                gv.Columns("UseSerial").AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
                gv.Columns("UseSerial").Visible = False
            End If

            ' Every column is first made editable and then locked unless its field name is in the
            ' list below.
            For i As Integer = 0 To gv.Columns.Count - 1
                gv.Columns(i).OptionsColumn.AllowEdit = True
                ' FieldName comparisons are exact and case-sensitive, so a column stays editable
                ' only if its name matches one of these strings character for character.
                If (Not gv.Columns(i).FieldName = "po_R_itemCode") And (Not gv.Columns(i).FieldName = "po_id") And (Not gv.Columns(i).FieldName = "po_R_itemDesc") And (Not gv.Columns(i).FieldName = "po_R_UnitPrice") _
                    And (Not gv.Columns(i).FieldName = "po_R_quant") And (Not gv.Columns(i).FieldName = "po_R_ConvFactor") And (Not gv.Columns(i).FieldName = "po_R_compcode") _
                    And (Not gv.Columns(i).FieldName = "po_R_deptcode") And (Not gv.Columns(i).FieldName = "po_R_userid") And (Not gv.Columns(i).FieldName = "po_R_UOM") Then
                    gv.Columns(i).OptionsColumn.AllowEdit = False
                End If
            Next
        End If

        ' Runs after the per-column settings, and also when the grid has no columns.
        Common.DoGridStandard(gv)
    End Sub

    Protected Sub AddRecordIntoGrid(ByVal ValueToMap As String)
        Dim oPO As clsNewPurchaseOrder = New clsNewPurchaseOrder(gSQLString)
        ' Fetches item rows for this item code and the selected supplier, so a supplier must be
        ' chosen first because EditValue.ToString is called on it.
        Dim ds As DataSet = oPO.GetPOItemInfobyItemCodeBySupplierCode(gCompCode, ValueToMap, glkSupplier.EditValue.ToString, Nothing)
        If Not ds Is Nothing Then
            If ds.Tables.Count > 0 Then
                If ds.Tables(0).Rows.Count > 0 Then
                    ' Numbering is applied to the fetched rows before they are compared against or
                    ' copied into the grid.
                    GiveNumberToEachMasterRow(ds, m_counter)

                    Dim dr, drNew As DataRow
                    Dim Row As Integer

                    dr = Nothing
                    For Each dr In ds.Tables(0).Rows
                        ''Added on 22 Nov 2011, if record's UOM is changed, then mask off the original record
                        Row = -1
                        ' LocateByValue scans from row handle 0 for the item code and returns an
                        ' invalid handle when nothing matches, which the IsValidRowHandle test
                        ' below relies on.
                        Row = gv.LocateByValue(0, gv.Columns("ItemCode"), dr("ItemCode").ToString)

                        'Need to convert price to selling currency before putting into detail list
                        If Not glkCurrency.EditValue Is Nothing Then
                            ' The price is converted on the fetched row itself, so any imported
                            ' copy already carries the converted price. Without a selected
                            ' currency the price stays as fetched.
                            SalesComm.ConvertPriceToSellingCurrency(gSQLString, glkCurrency.EditValue.ToString, dr, gFuncSetting, gCompCode)
                        End If
                        ''End Added on 22 Nov 2011, if record's UOM is changed, then mask off the original record


                        If Not gv.IsValidRowHandle(Row) Then
                            ' ImportRow copies the row's values into the detail table, and the
                            ' bound DataView shows the copy at once.
                            m_dsPurchaseOrderDetail.Tables(0).ImportRow(dr)
                        Else
                            ' An existing line for the same item is kept as is. The new line is
                            ' imported only when its UOM differs from that line's UOM, compared
                            ' trimmed and case-insensitively, so re-adding an item with the same
                            ' unit adds nothing.
                            If Not gv.GetRowCellValue(Row, Comm.DBCol_Common_UOM).ToString.Trim.ToUpper.Equals(Common.GetString(dr(Comm.DBCol_Common_UOM)).ToUpper.Trim) Then
                                m_dsPurchaseOrderDetail.Tables(0).ImportRow(dr)
                            End If
                        End If
                        dr = Nothing
                    Next
                End If
            End If
        End If

        oPO = Nothing
        ' Runs even when nothing was imported, so the net amount is refreshed on every add
        ' attempt.
        CalculateNetAmount()
    End Sub

    Protected Sub RemoveRecordFromList(ByVal ValueToRemove As String)
        Dim Row As Integer = -1
        ' Only the first row whose gcItem value matches is removed, and repeated calls remove
        ' further duplicates one at a time.
        Row = gv.LocateByValue(0, gcItem, ValueToRemove)

        ' Negative handles mean no match or a group row, and both are skipped without
        ' recalculating.
        If Row >= 0 Then
            ' Delete marks the row deleted in m_dsPurchaseOrderDetail, so it leaves the DataView
            ' and drops out of the summary.
            gv.GetDataRow(Row).Delete()
            CalculateNetAmount()
        End If
    End Sub

    Protected Sub RemoveRecordFromListByRowHandle()
        Dim Row As Integer = -1
        ' With no focused data row the handle is negative and nothing happens.
        Row = gv.FocusedRowHandle

        If Row >= 0 Then
            gv.GetDataRow(Row).Delete()
            CalculateNetAmount()
        End If
    End Sub

    Protected Sub CalculateNetAmount()
        ' The summary is refreshed explicitly so the value read next reflects rows that were just
        ' imported or deleted.
        If gv.RowCount > 0 Then gv.UpdateTotalSummary()

        Dim dblTotal As Double = 0.0
        Dim dblTax As Double = 0.0
        Dim dblOtherFees As Double = 0.0

        ' With no rows the total stays 0, and the net amount becomes "0".
        If gv.RowCount > 0 Then dblTotal = Common.GetDouble(gv.Columns("itemUOM").SummaryItem.SummaryValue)

        If Not glkTaxScheme.EditValue Is Nothing Then
            If Not glkTaxScheme.EditValue.ToString.Trim = String.Empty Then
                ' GetIndexByKeyValue returns -1 when the key is not among the lookup's rows, and
                ' that case adds no tax.
                Dim intIndex As Integer = glkTaxScheme.Properties.GetIndexByKeyValue(glkTaxScheme.EditValue.ToString)

                If Not intIndex = -1 Then
                    ' Tax is added only when txtNetAmount already holds text, so it depends on
                    ' that box having been filled before.
                    If Not txtNetAmount.Text.Trim = String.Empty Then
                        ' Tax is the rate as a percentage of the total, rounded to gCostRounding
                        ' places. For example, a total of 200 at rate 6 gives 6 * 200 / 100 = 12,
                        ' so the net amount is 212.
                        dblTax = Math.Round((((Common.GetDouble(glkTaxScheme.Properties.View.GetRowCellValue(intIndex, "Rate")) * dblTotal) / 100)), gCostRounding)
                    End If
                End If
            End If
        End If

        dblTotal = dblTotal + dblTax + dblOtherFees

        ' Double.ToString writes the unformatted value in the current culture.
        txtNetAmount.Text = dblTotal.ToString
    End Sub

    Private Sub AddUOMToHash(ByVal Uomcode As String, ByVal Uomdesc As String)
        Dim dr2 As DataRow = Nothing
        ' Find returns a reference if a match is found, returns Nothing if no match
        Dim Params(1) As String
        Params(0) = Uomcode
        Params(1) = Uomdesc
        ' Rows.Find with two values searches the table's primary key, so tbl_ItemUOM must have a
        ' two-column key ordered uomcode then uomdesc, or Find throws.
        dr2 = m_dsLookupItemUOM.Tables("tbl_ItemUOM").Rows.Find(Params)

        ' An existing code and description pair is left alone, so repeated calls never add
        ' duplicates.
        If dr2 Is Nothing Then
            ' Value not found - create row
            Dim drNew As DataRow = Nothing
            drNew = m_dsLookupItemUOM.Tables("tbl_ItemUOM").NewRow
            drNew("uomcode") = Uomcode
            drNew("uomdesc") = Uomdesc
            m_dsLookupItemUOM.Tables("tbl_ItemUOM").Rows.Add(drNew)
        End If
    End Sub

    Protected Sub AddUOMIntoHashTbl(ByVal ItemCode As String)
        ' SafeSqlLiteral escapes the item code before it is placed in the Select filter. Any
        ' existing row for the item skips the database lookup.
        Dim drs() As DataRow = m_dsLookupItemUOM.Tables("tbl_ItemUOM").Select("itemcode='" + SafeSqlLiteral(ItemCode).Trim() + "'")
        If drs.Length = 0 Then
            Dim ds As DataSet = Nothing
            ' Only the first table of the result is read.
            ds = Common.LookupItemUOM(gSQLString, gCompCode, ItemCode, False, Nothing)
            If Not ds Is Nothing Then
                If ds.Tables.Count > 0 Then
                    Dim drLookup As DataRow = Nothing
                    For Each drLookup In ds.Tables(0).Rows
                        ' Reading fields of a deleted row would throw, so such rows are skipped.
                        If Not (drLookup.RowState = DataRowState.Deleted) Then
                            AddUOMToHash(drLookup("uomcode").ToString, drLookup("uomdesc").ToString)
                        End If
                    Next
                End If
            End If

            ds = Nothing
        End If
    End Sub

End Class
