' Sets up the goods-receiving detail grid and adds looked-up item rows to the detail data behind
' it. AddFormatToGridColumn binds gc to a view over the first table of m_dsGoodsReceivingDetail
' and applies captions, header wrapping and number formats to the field names it knows. It then
' reads the label set from Common.ReplaceGridColumnNameWithLookupSettingLabel, refills
' arrItemCodeColumns and arrFreeOfChargeColumns, and makes every column read-only unless it is in
' a fixed list or named after an item code. The two AddRecord methods follow one path: look up the
' item by location and code, number the rows from nextLineNo, copy them into the detail with the
' inventory or non-inventory routine, then switch tab.
Imports DevExpress.XtraEditors.Controls
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils


Partial Public Class XtraFrmGoodsReceiving
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Class Level Variable (Trigger By Event)"

#End Region

#Region "Function"

    ''' <summary>
    ''' Safe to call more than once: each call rebinds the grid and reapplies every setting, but the
    ''' label dataset is fetched only on the first call. Each column block checks ColumnByFieldName
    ''' first, so a field that is missing from the dataset is skipped rather than dereferenced.
    ''' </summary>
    Protected Sub AddFormatToGridColumn()
        Dim dvMain As DataView
        ' The grid is bound to a DataView over Tables(0), created through a DataViewManager on the
        ' detail dataset, instead of to the table itself.
        With New DataViewManager(m_dsGoodsReceivingDetail)
            dvMain = .CreateDataView(m_dsGoodsReceivingDetail.Tables(0))
        End With

        gc.DataSource = dvMain

        Dim i As Integer
        Dim drDetailRow As DataRow

        ' Captions, labels and edit rules are applied only when the view already has columns, but
        ' DoGridStandard at the end runs in every case.
        If gv.Columns.Count > 0 Then

            If Not gv.Columns.ColumnByFieldName("DetailID") Is Nothing Then
                gv.Columns("DetailID").Caption = "Goods Receiving Detail ID"
                gv.Columns("DetailID").Visible = False
                ' The edit loop further down sets ShowInCustomizationForm back to True for every
                ' column, and that includes this one.
                gv.Columns("DetailID").OptionsColumn.ShowInCustomizationForm = False
            End If

            If Not gv.Columns.ColumnByFieldName("ItemCode") Is Nothing Then
                gv.Columns("ItemCode").OptionsColumn.ShowCaption = False
            End If

            If Not gv.Columns.ColumnByFieldName("Description") Is Nothing Then
                gv.Columns("Description").Caption = "Description"
                gv.Columns("Description").AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap

            End If

            If Not gv.Columns.ColumnByFieldName("Direction") Is Nothing Then
                gv.Columns("Direction").Caption = "Direct To"
                gv.Columns("Direction").AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
            End If

            If Not gv.Columns.ColumnByFieldName("IsServiceType") Is Nothing Then

                gv.Columns("IsServiceType").OptionsColumn.FixedWidth = True
                ' FixedWidth keeps the 75-pixel width when the view auto-sizes its columns.
                gv.Columns("IsServiceType").Width = 75

            End If

            If Not gv.Columns.ColumnByFieldName("Remark") Is Nothing Then
                gv.Columns("Remark").Caption = "Remark"
                gv.Columns("Remark").AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
            End If

            If Not gv.Columns.ColumnByFieldName("Unit") Is Nothing Then
                gv.Columns("Unit").Caption = "Unit"
                gv.Columns("Unit").AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
            End If

            If Not gv.Columns.ColumnByFieldName("CustomerRefNo") Is Nothing Then
                gv.Columns("CustomerRefNo").Caption = "Ref. No."
                gv.Columns("CustomerRefNo").AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
            End If

            If Not gv.Columns.ColumnByFieldName("UOMConversion") Is Nothing Then
                gv.Columns("UOMConversion").Caption = "UOM Conv."
                gv.Columns("UOMConversion").AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
            End If

            If Not gv.Columns.ColumnByFieldName("QuantityReceived") Is Nothing Then
                gv.Columns("QuantityReceived").Caption = "Qty. Received"
                gv.Columns("QuantityReceived").AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
                gv.Columns("QuantityReceived").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                ' Both quantity columns and Amount use the FormatPatternFromQty pattern, while
                ' UnitPrice gets only the numeric format type and no format string.
                gv.Columns("QuantityReceived").DisplayFormat.FormatString = FormatPatternFromQty
            End If

            If Not gv.Columns.ColumnByFieldName("QuantityReceivedByBaseUOM") Is Nothing Then
                gv.Columns("QuantityReceivedByBaseUOM").Caption = "Qty. Rcvd. By Base UOM"
                gv.Columns("QuantityReceivedByBaseUOM").AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
                gv.Columns("QuantityReceivedByBaseUOM").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                gv.Columns("QuantityReceivedByBaseUOM").DisplayFormat.FormatString = FormatPatternFromQty
            End If

            If Not gv.Columns.ColumnByFieldName("UnitPrice") Is Nothing Then
                gv.Columns("UnitPrice").Caption = "Unit Price"
                gv.Columns("UnitPrice").AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
                gv.Columns("UnitPrice").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            End If

            If Not gv.Columns.ColumnByFieldName("Amount") Is Nothing Then
                gv.Columns("Amount").Caption = "Amount"
                gv.Columns("Amount").AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
                gv.Columns("Amount").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                gv.Columns("Amount").DisplayFormat.FormatString = FormatPatternFromQty
            End If

            If Not gv.Columns.ColumnByFieldName("IsFreeOfCharge") Is Nothing Then
                ' The free-of-charge column has no caption and a fixed 35-pixel width the user
                ' cannot drag, and its editor button is drawn on every row, not only on the
                ' focused cell.
                gv.Columns("IsFreeOfCharge").Caption = ""
                gv.Columns("IsFreeOfCharge").AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
                gv.Columns("IsFreeOfCharge").Width = 35
                gv.Columns("IsFreeOfCharge").OptionsColumn.AllowSize = False
                gv.Columns("IsFreeOfCharge").ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowAlways
            End If

            If Not gv.Columns.ColumnByFieldName("PurchaseAnalysisID") Is Nothing Then
                gv.Columns("PurchaseAnalysisID").Caption = "Purchase Analysis ID"
                gv.Columns("PurchaseAnalysisID").AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
            End If

            If Not gv.Columns.ColumnByFieldName("ConsignmentFlag") Is Nothing Then
                gv.Columns("ConsignmentFlag").Caption = "Consignment Flag"
                gv.Columns("ConsignmentFlag").AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
            End If

            If Not gv.Columns.ColumnByFieldName("DefaultSupplierItemCode") Is Nothing Then
                gv.Columns("DefaultSupplierItemCode").Caption = "Supplier Item Code"
                gv.Columns("DefaultSupplierItemCode").AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
            End If

            If Not gv.Columns.ColumnByFieldName("SupplierItemReference") Is Nothing Then
                gv.Columns("SupplierItemReference").Caption = "Supplier Item Reference"
                gv.Columns("SupplierItemReference").AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
            End If

            If Not gv.Columns.ColumnByFieldName("DefaultSupplierItemDescription") Is Nothing Then
                gv.Columns("DefaultSupplierItemDescription").Caption = "Supplier Item Desc."
                gv.Columns("DefaultSupplierItemDescription").AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
            End If

            ' dsLookupSettingLabels is fetched only on the first pass and reused afterwards, while the grid labels
            ' are refreshed on every pass.
            If dsLookupSettingLabels Is Nothing Then
                ' The return value is stored only on this first pass, so later calls reuse the
                ' same label rows.
                dsLookupSettingLabels = Common.ReplaceGridColumnNameWithLookupSettingLabel(BackOfficeSetting, gv, gnLocationCode, dsLookupSettingLabels, True, Common.LabelSettingSet.Both)
            Else
                Common.ReplaceGridColumnNameWithLookupSettingLabel(BackOfficeSetting, gv, gnLocationCode, dsLookupSettingLabels, True, Common.LabelSettingSet.Both)
            End If

            ' Both lists are emptied before they are refilled, so calling this method again does
            ' not add duplicate codes.
            arrItemCodeColumns.Clear()
            arrFreeOfChargeColumns.Clear()

            ' Rows of the label table need ItemCode, IsFreeOfCharge and FreeOfChargeGridColName.
            ' Deleted rows are skipped because reading the current value of a deleted DataRow
            ' throws.
            For Each drDetailRow In dsLookupSettingLabels.Tables(0).Rows

                If drDetailRow.RowState <> DataRowState.Deleted Then


                    If CStr(GetString(drDetailRow.Item("ItemCode"))).Trim <> String.Empty Then

                        ' arrItemCodeColumns holds item codes that are matched against grid field names below, so
                        ' a column named after an item code stays editable.
                        arrItemCodeColumns.Add(GetString(drDetailRow.Item("ItemCode")))

                        ' CBool is applied to the text of IsFreeOfCharge, so that text must be
                        ' Boolean or numeric for the conversion to succeed. A row goes into
                        ' arrFreeOfChargeColumns only when its item code is non-blank and the flag
                        ' is true, and the value added is the row's grid column name, not the item
                        ' code.
                        If CStr(GetString(drDetailRow.Item("ItemCode"))).Trim <> String.Empty AndAlso CBool(GetString(drDetailRow.Item("IsFreeOfCharge"))) Then
                            arrFreeOfChargeColumns.Add(drDetailRow.Item("FreeOfChargeGridColName"))
                        End If

                    End If

                End If
            Next

            ' Set all grid column default allow edit
            For i = 0 To gv.Columns.Count - 1

                ' Every column is first set to editable before the check below, so a column locked
                ' on an earlier call becomes editable again if it now qualifies.
                gv.Columns(i).OptionsColumn.AllowEdit = True
                gv.Columns(i).OptionsColumn.ShowInCustomizationForm = True

                ' Columns stay editable only if they are in this fixed list or their field name is
                ' an item code in arrItemCodeColumns. Every other column is made read-only.
                If "Remark" <> gv.Columns(i).FieldName And _
                    "Direction" <> gv.Columns(i).FieldName And _
                    "ItemCode" <> gv.Columns(i).FieldName And _
                    "Description" <> gv.Columns(i).FieldName And _
                    "Unit" <> gv.Columns(i).FieldName And _
                    "UOMConversion" <> gv.Columns(i).FieldName And _
                    "UnitPrice" <> gv.Columns(i).FieldName And _
                    "PurchaseAnalysisID" <> gv.Columns(i).FieldName And _
                    "CustomerRefNo" <> gv.Columns(i).FieldName And _
                    "IsServiceType" <> gv.Columns(i).FieldName And _
                    "DetailID" <> gv.Columns(i).FieldName And _
                    Not arrItemCodeColumns.Contains(gv.Columns(i).FieldName) And _
                    "Amount" <> gv.Columns(i).FieldName And _
                    "ConsignmentFlag" <> gv.Columns(i).FieldName And _
                    "IsFreeOfCharge" <> gv.Columns(i).FieldName Then

                    gv.Columns(i).OptionsColumn.AllowEdit = False

                End If

            Next

            '20130913 - Set Grid Format
            SetGoodsReceivingGridFormat(gv)

        End If

        '20130321 - aesthetic part
        DoGridStandard(gv)


    End Sub

    ''' <summary>
    ''' Creates its own clsNewGoodsReceiving for each call and looks up ValueToMap at
    ''' gnLocationCode. If the lookup returns no table or no rows, nothing is added to the detail,
    ''' but the first tab is still selected.
    ''' </summary>
    Protected Sub AddRecordIntoGridByItem(ByVal ValueToMap As String)
        Dim objGoodsReceiving As New clsNewGoodsReceiving(BackOfficeSetting)

        Dim dsGRNItemInfo As DataSet
        Dim strSupplierCode As String = String.Empty

        If glkSupplier.EditValue IsNot Nothing AndAlso glkSupplier.EditValue.ToString.Trim <> String.Empty Then
            strSupplierCode = glkSupplier.EditValue.ToString
        End If

        '20130128 - Get current new supply by item code info
        dsGRNItemInfo = objGoodsReceiving.GetGRNItemInfobyItemCode(gnLocationCode, ValueToMap)

        ' AndAlso makes the checks stop early, so Tables(0) is read only after the dataset is
        ' known to exist and to contain at least one table.
        If Not dsGRNItemInfo Is Nothing AndAlso dsGRNItemInfo.Tables.Count > 0 AndAlso dsGRNItemInfo.Tables(0).Rows.Count > 0 Then
            ' The lookup rows are passed with nextLineNo to GiveNumberToEachMasterRow before they
            ' are copied into the detail.
            GiveNumberToEachMasterRow(dsGRNItemInfo, nextLineNo)

            '20130128 - Populate to goods receiving detail object dataset
            PopulateRowIntoGoodsReceivingDetail(dsGRNItemInfo)
        End If

        objGoodsReceiving = Nothing

        ' This runs whether or not a row was added, so the user always ends up on the first tab.
        XtraTabControl1.SelectedTabPage = XtraTabPage1

    End Sub

    ''' <summary>
    ''' Uses the same lookup and row numbering as AddRecordIntoGridByItem. It differs only in the
    ''' populate routine it calls and in the tab it selects, which is the second one.
    ''' </summary>
    Protected Sub AddRecordIntoGridByNonInventoryItem(ByVal ValueToMap As String)
        Dim objGoodsReceiving As New clsNewGoodsReceiving(BackOfficeSetting)

        Dim dsGRNItemInfo As DataSet
        Dim strSupplierCode As String = String.Empty

        If glkSupplier.EditValue IsNot Nothing AndAlso glkSupplier.EditValue.ToString.Trim <> String.Empty Then
            strSupplierCode = glkSupplier.EditValue.ToString
        End If

        '20130128 - Get current new supply by item code info
        dsGRNItemInfo = objGoodsReceiving.GetGRNItemInfobyItemCode(gnLocationCode, ValueToMap)

        ' Uses the same short-circuit guard as the inventory path. An empty or missing result
        ' skips both the numbering and the populate step.
        If Not dsGRNItemInfo Is Nothing AndAlso dsGRNItemInfo.Tables.Count > 0 AndAlso dsGRNItemInfo.Tables(0).Rows.Count > 0 Then
            GiveNumberToEachMasterRow(dsGRNItemInfo, nextLineNo)

            '20130128 - Populate to goods receiving detail object dataset
            PopulateRowIntoGoodsReceivingDetailNonInventory(dsGRNItemInfo)
        End If

        objGoodsReceiving = Nothing

        ' This runs whether or not a row was added, so the user always ends up on the second tab.
        XtraTabControl1.SelectedTabPage = XtraTabPage2

    End Sub
#End Region

End Class
