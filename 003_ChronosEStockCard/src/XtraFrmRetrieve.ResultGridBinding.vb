' Binds stock search results into the stock grid and supports it with a label listing the active
' search filters, a unit-of-measure lookup editor and a running quantity total in the ReceiptQty
' footer. BindDataSetIntoGridView keys and binds the first table and formats the quantity columns.
' When no saved layout file exists, it shows only the first eight columns. It then applies the
' stored layout and captions and locks every column except StockQtyUom. It zeroes the shared
' m_dblQty and calls UpdateSummaryQty(0), so later UpdateSummaryQty calls add to a total that
' restarts with each binding.
Imports DevExpress.Data
Imports DevExpress.Utils

Partial Public Class XtraFrmRetrieve
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Item/UOM pairs behind reiGLE_uom; CreateItemUOMTableStyle creates it on first use and
    ''' empties it on every later call, so rows must be added after that method runs.
    ''' </summary>
    Private m_ItemUOMTable As DataSet
    ''' <summary>
    ''' Running footer total for ReceiptQty; each BindDataSetIntoGridView zeroes it, and it is
    ''' changed only through UpdateSummaryQty, which keeps it rounded to g_DecPlaceQty places.
    ''' </summary>
    Private m_dblQty As Double
    'LookUpEdit 
    Private reiGLE_uom As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit

#Region "Serialnumber loading"
    ''' <summary>
    ''' Description:To Bind the DataSet into GridControl
    ''' </summary>
    Public Sub BindDataSetIntoGridView(ByRef ds As DataSet, Optional ByVal ShowProgress As Boolean = True)
        Dim myKey(1) As DataColumn
        ' The stock rows the grid shows (the search's one table) are keyed by SerialNo.
        myKey(0) = ds.Tables(0).Columns("SerialNo")
        ds.Tables(0).PrimaryKey = myKey

        Dim myView As DataView
        Dim myManager As DataViewManager
        ' The DataViewManager yields a new DataView over the first table, and that view, not the
        ' table, becomes the grid's data source.
        myManager = New DataViewManager(ds)

        myView = myManager.CreateDataView(ds.Tables(0))
        ' Progress is reported only when ShowProgress is True, and mProgressForm must exist in
        ' that case.
        If ShowProgress Then mProgressForm.SetProgressValue(75)

        'Purpose:Data binding
        Me.GridControlStock.DataSource = Nothing
        ' Every column addressed by name below must be present in the bound table, because each
        ' Columns(...) lookup is used without a null check.
        Me.GridControlStock.DataSource = myView

        'Purpose:Setting qty format
        Me.GridViewStockResult.Columns("StockQty").AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.GridViewStockResult.Columns("StockQty").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        ' With g_DecPlaceQty = 3 this builds "n3". The three quantity columns use the same
        ' string and should stay in step.
        Me.GridViewStockResult.Columns("StockQty").DisplayFormat.FormatString = "n" + g_DecPlaceQty.ToString() + ""

        Me.GridViewStockResult.Columns("QuantityIssued").AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.GridViewStockResult.Columns("QuantityIssued").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridViewStockResult.Columns("QuantityIssued").DisplayFormat.FormatString = "n" + g_DecPlaceQty.ToString() + ""

        ' StockQtyUom is the one column left editable, so its cells are tinted and right-aligned
        ' to set it apart.
        Me.GridViewStockResult.Columns("StockQtyUom").AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.GridViewStockResult.Columns("StockQtyUom").AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.GridViewStockResult.Columns("StockQtyUom").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridViewStockResult.Columns("StockQtyUom").AppearanceCell.BackColor = Color.LightGoldenrodYellow
        Me.GridViewStockResult.Columns("StockQtyUom").DisplayFormat.FormatString = "n" + g_DecPlaceQty.ToString() + ""
        Me.GridViewStockResult.Columns("StockQtyUom").Caption = g_resString.String_LookupItemEditor_ColumnHeader_Quantity
        Me.GridViewStockResult.Columns("RemainStockQty").AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridViewStockResult.Columns("RemainStockQty").AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridViewStockResult.Columns("RemainStockQty").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        ' Rows are listed by receipt date, earliest first.
        Me.GridViewStockResult.Columns("ReceiptDate").SortOrder = DevExpress.Data.ColumnSortOrder.Ascending

        Me.GridViewStockResult.Columns("WarrantyTags").DisplayFormat.FormatString = g_MfgFormat

        ' With a Custom summary type, the footer text comes from the DisplayFormat that
        ' UpdateSummaryQty writes.
        Me.GridViewStockResult.Columns("ReceiptQty").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Custom
        Try

            ' The name joins the view name, an underscore, the user ID and the language code, with
            ' no separator between the last two. For example, user U1 with language EN gives
            ' ...\LayoutDefinition\GridViewStockResult_U1EN.
            Dim strLayoutFileName As String = g_CurrentWorkDirectory & "\LayoutDefinition\" & Me.GridViewStockResult.Name & "_" & g_User.UserID & g_LanguageCode
            Dim isLayoutFileExit As Boolean

            isLayoutFileExit = My.Computer.FileSystem.FileExists(strLayoutFileName)
            If Not isLayoutFileExit Then

                'Hide the gap column 
                For i As Integer = 0 To Me.GridViewStockResult.Columns.Count - 1
                    ' Without a saved layout, only columns 0 to 7 stay visible. Any exception in
                    ' this block is ignored and binding continues.
                    If i > 7 Then
                        Me.GridViewStockResult.Columns(i).Visible = False
                    End If
                Next
            End If
        Catch ex As Exception

        End Try

        ' Zeroing here and calling UpdateSummaryQty(0) below makes the footer show a total of zero
        ' for each new result set.
        m_dblQty = 0

        Me.GridViewStockResult.OptionsView.ShowFooter = True '//show footer for summary calculation
        ' The layout is restored under the key BranchStockCardTransfer, while captions are read
        ' under WarehouseStockCardTransfer. Both calls run after the default visibility set above.
        RestoreGridLayout(Me.GridViewStockResult, "BranchStockCardTransfer", g_User.UserID, g_LanguageCode)
        'Setting Column Caption
        SetGridColumnCaption(Me.GridViewStockResult, "WarehouseStockCardTransfer", g_User.UserID, g_LanguageCode)

        For lngCount As Integer = 0 To Me.GridViewStockResult.Columns.Count - 1
            ' Fonts, wrapping and edit rights are set after the layout restore, so these values
            ' are the ones left on each column.
            Me.GridViewStockResult.Columns(lngCount).AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular)
            Me.GridViewStockResult.Columns(lngCount).AppearanceCell.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular)
            Me.GridViewStockResult.Columns(lngCount).AppearanceHeader.TextOptions.WordWrap = WordWrap.Wrap
            ' Every column is made read-only and then StockQtyUom alone is reopened, so exactly
            ' one column accepts edits.
            Me.GridViewStockResult.Columns(lngCount).OptionsColumn.AllowEdit = False

            If Me.GridViewStockResult.Columns(lngCount).FieldName = "StockQtyUom" Then
                Me.GridViewStockResult.Columns(lngCount).OptionsColumn.AllowEdit = True
            End If

            'Change column caption from fieldlayoutdata table
            Me.GridViewStockResult.Columns(lngCount).Caption = GetFieldCaption(Me.GridViewStockResult.Columns(lngCount).FieldName)
        Next
        ' Called after the caption loop, so any caption it sets replaces those assigned above,
        ' including the Quantity caption given to StockQtyUom.
        ReplaceGridColumnNameWithLookupSettingLabel(g_setting, Me.GridViewStockResult, g_LanguageCode, Nothing, False, Common.LabelSettingSet.Both)

        'The row in grid view should not be highlighted until user clicked on it.
        Me.GridViewStockResult.OptionsSelection.EnableAppearanceFocusedRow = False

        UpdateSummaryQty(0)

        ' ColumnByFieldName yields Nothing when the field is absent, so StockQtyUom is reopened
        ' here only when a RemainStockQty column exists.
        If GridViewStockResult.Columns.ColumnByFieldName("RemainStockQty") IsNot Nothing Then

            GridViewStockResult.Columns("StockQtyUom").OptionsColumn.AllowEdit = True

        End If

    End Sub

#End Region

#Region "Show SearchConcern"
    ''' <summary>
    ''' Rebuilds lblSearchInfo from scratch, appending one "label : value; " segment per non-empty
    ''' filter in the order serial number, item, location, stock. Each filter is tested on its raw
    ''' field but shown through its display field. For example, an item filter whose display text is
    ''' ABC adds the item label followed by " : ABC; ". With every filter empty the label stays
    ''' blank.
    ''' </summary>
    Private Sub ShowSearchConcern(ByRef p_Param As SearchOUTParams)
        'Refresh
        lblSearchInfo.Text = String.Empty

        'Variable Declare
        Dim strDoWhat As String = String.Empty

        'Insert By Serial No
        If p_Param.m_SerialNoFilter.ToString.Trim() <> String.Empty Then
            strDoWhat = p_Param.m_StrDisplaySerialNoFilter.ToString().Trim()
            Me.lblSearchInfo.Text = lblSearchInfo.Text + My.Resources.String_FrmRetrieve_lblSearchInfo_search_serialno_Text + " : " + strDoWhat + "; "
        End If

        'Insert By What
        If p_Param.m_StrItemCodeFilter.ToString.Trim() <> String.Empty Then
            strDoWhat = p_Param.m_StrDisplayItemCodeFilter.ToString().Trim()
            Me.lblSearchInfo.Text = lblSearchInfo.Text + My.Resources.String_FrmRetrieve_lblSearchInfo_search_item_Text + " : " + strDoWhat + "; "
        End If
        'Insert By Location 
        If p_Param.m_StrLocationFilter.ToString.Trim() <> String.Empty Then
            strDoWhat = p_Param.m_StrDisplayLocationFilter.ToString().Trim()
            Me.lblSearchInfo.Text = lblSearchInfo.Text + My.Resources.String_XtraFrmSearchLocation_Text + " : " + strDoWhat + "; "
        End If
        'Insert By Where
        If p_Param.m_StrStockFilter.ToString.Trim() <> String.Empty Then
            strDoWhat = p_Param.m_StrDisplayStockFilter.ToString().Trim()
            Me.lblSearchInfo.Text = lblSearchInfo.Text + My.Resources.String_FrmRetrieve_lblSearchInfo_search_stock_Text + " : " + strDoWhat + "; "
        End If

    End Sub
#End Region

#Region "LookUp Table initial"
    ''' <summary>
    ''' Sets up reiGLE_uom, which must already be created, to choose a UOM from m_ItemUOMTable.
    ''' Typing in the editor is allowed, and an empty value shows as blank.
    ''' </summary>
    Protected Sub CreateItemUOMTableStyle()
        Me.reiGLE_uom.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.reiGLE_uom.NullText = String.Empty
        If m_ItemUOMTable Is Nothing Then
            m_ItemUOMTable = New DataSet()
        End If
        ' The table and its two columns are built only when the DataSet has no tables, but its
        ' rows are cleared on every call.
        If m_ItemUOMTable.Tables.Count = 0 Then
            m_ItemUOMTable.Tables.Add("ItemUOMTable")
            m_ItemUOMTable.Tables("ItemUOMTable").Columns.Add("ItemCode")
            m_ItemUOMTable.Tables("ItemUOMTable").Columns.Add("UOM")
        End If
        If m_ItemUOMTable.Tables.Contains("ItemUOMTable") Then
            m_ItemUOMTable.Tables("ItemUOMTable").Clear()
        End If
        'Creat Table Index
        Dim myView As DataView
        Dim myManager As DataViewManager
        Dim myKey(2) As DataColumn
        myKey(0) = m_ItemUOMTable.Tables("ItemUOMTable").Columns("ItemCode")
        myKey(1) = m_ItemUOMTable.Tables("ItemUOMTable").Columns("UOM")
        ' The key is cleared and then set to ItemCode plus UOM. The same UOM may therefore appear
        ' under several items, but not twice for one item.
        m_ItemUOMTable.Tables("ItemUOMTable").PrimaryKey = Nothing
        m_ItemUOMTable.Tables("ItemUOMTable").PrimaryKey = myKey
        myManager = New DataViewManager(m_ItemUOMTable)
        myView = myManager.CreateDataView(m_ItemUOMTable.Tables("ItemUOMTable"))

        Me.reiGLE_uom.DataSource = Nothing
        Me.reiGLE_uom.DataSource = myView
        ' ItemCode stays in the data but is hidden and left out of the customization form, leaving
        ' a read-only UOM column as both the shown and the stored value.
        Me.reiGLE_uom.View.Columns("ItemCode").Visible = False
        Me.reiGLE_uom.View.Columns("ItemCode").OptionsColumn.ShowInCustomizationForm = False
        Me.reiGLE_uom.View.Columns("UOM").OptionsColumn.ReadOnly = True
        Me.reiGLE_uom.DisplayMember = "UOM"
        Me.reiGLE_uom.ValueMember = "UOM"
        Me.reiGLE_uom.View.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
    End Sub
#End Region

#Region "Summary Qty"
    ''' <summary>
    ''' Adds p_dblQty to the running total, rounds it to g_DecPlaceQty places and writes it into the
    ''' ReceiptQty footer, so passing 0 only refreshes the text. With g_DecPlaceQty = 3, 2.5 plus
    ''' 1.2504 gives 3.7504, which is stored as 3.75. It is shown after the total label as 3.75,
    ''' because concatenating a Double drops trailing zeros.
    ''' </summary>
    Private Sub UpdateSummaryQty(ByVal p_dblQty As Double)
        m_dblQty = Math.Round(m_dblQty + p_dblQty, g_DecPlaceQty)
        ' The total is written into the DisplayFormat string itself, so the footer text changes
        ' only when this method runs.
        Me.GridViewStockResult.Columns("ReceiptQty").SummaryItem.DisplayFormat = g_resString.String_TotalSummarySN & m_dblQty & ""

    End Sub
#End Region


End Class
