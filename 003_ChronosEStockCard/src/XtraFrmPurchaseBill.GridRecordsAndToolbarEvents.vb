' Drives the purchase bill form's detail grid and toolbar. It binds the bill-detail dataset to the
' grid through a DataView and sets captions, formats and which columns may be edited. It loads a
' PO's item lines into the detail table, deletes the focused line, and resets or closes the form.
' Adding and deleting lines both end in CalculateNetAmount, so the net amount follows the detail
' table. The supplier lookup can open a supplier form for a new entry and then refills both
' supplier lookups from the shared m_dsLookupSupplier.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Data
Imports DevExpress.Utils


Partial Public Class XtraFrmPurchaseBill
    Inherits DevExpress.XtraEditors.XtraForm



    ''' <summary>
    ''' Binds gc to a fresh DataView over the first table of m_dsPurchaseBillDetail. It then styles
    ''' each known column only if the view already has that field, so a missing field is skipped
    ''' instead of raising an error.
    ''' </summary>
    Protected Sub AddFormatToGridColumn()

        Dim dvPurchaseBill As DataView
        Dim dvmPurchaseBill As DataViewManager

        ' The grid is bound to the view rather than to the table, so rows marked Deleted drop out
        ' of the grid through the view's default current-rows filter.
        dvmPurchaseBill = New DataViewManager(Me.m_dsPurchaseBillDetail)
        dvPurchaseBill = dvmPurchaseBill.CreateDataView(Me.m_dsPurchaseBillDetail.Tables(0))

        Me.gc.DataSource = dvPurchaseBill


        ' When the view has no columns yet, all styling and the edit loop are skipped, but
        ' DoGridStandard still runs.
        If gv.Columns.Count > 0 Then
            ' The supplier item code column is hidden and kept out of the customization form only
            ' when the sequence-number column exists, because both sit in this one check.
            If gv.Columns.ColumnByFieldName(FLD_ITEM_SEQ_NO) Is Nothing = False Then
                gv.Columns(FLD_ITEM_SEQ_NO).Caption = My.Resources.Form_Common_GrdLayout_SeqNo
                gv.Columns(FLD_SUP_ITEM_CODE).Visible = False
                gv.Columns(FLD_SUP_ITEM_CODE).OptionsColumn.ShowInCustomizationForm = False
            End If

            If gv.Columns.ColumnByFieldName(FLD_ITEM_CODE) Is Nothing = False Then
                gv.Columns(FLD_ITEM_CODE).OptionsColumn.ShowCaption = False
            End If

            If gv.Columns.ColumnByFieldName(FLD_ITEM_NAME) Is Nothing = False Then
                gv.Columns(FLD_ITEM_NAME).Caption = My.Resources.Form_Common_GrdLayout_ItemDesc
                gv.Columns(FLD_ITEM_NAME).AppearanceHeader.TextOptions.WordWrap = WordWrap.NoWrap
            End If

            If gv.Columns.ColumnByFieldName(FLD_PURCHASE_UNIT_CODE) Is Nothing = False Then
                ' Fixed width keeps this column at 75 pixels even when the view sizes the other
                ' columns automatically.
                gv.Columns(FLD_PURCHASE_UNIT_CODE).OptionsColumn.FixedWidth = True
                gv.Columns(FLD_PURCHASE_UNIT_CODE).Width = 75
            End If

            If gv.Columns.ColumnByFieldName(FLD_STOCK_ON_HAND) Is Nothing = False Then
                gv.Columns(FLD_STOCK_ON_HAND).Caption = My.Resources.Form_Common_GrdLayout_QtyOnHand
                gv.Columns(FLD_STOCK_ON_HAND).AppearanceHeader.TextOptions.WordWrap = WordWrap.NoWrap
                gv.Columns(FLD_STOCK_ON_HAND).DisplayFormat.FormatType = FormatType.Numeric
                gv.Columns(FLD_STOCK_ON_HAND).DisplayFormat.FormatString = DECIMAL_2_STRING_FORMAT
                gv.Columns(FLD_STOCK_ON_HAND).SummaryItem.SummaryType = SummaryItemType.Sum
                ' The footer format is built from three parts: the resource prefix, then the
                ' two-decimal format, then the resource suffix.
                gv.Columns(FLD_STOCK_ON_HAND).SummaryItem.DisplayFormat = My.Resources.Form_Common_GrdLayout_SumDisplayFormat & DECIMAL_2_STRING_FORMAT & My.Resources.Form_Common_GrdLayout_SumDisplayNoItem
            End If

            If gv.Columns.ColumnByFieldName(FLD_ITEM_MIN_STOCK_UNIT) Is Nothing = False Then
                gv.Columns(FLD_ITEM_MIN_STOCK_UNIT).Caption = My.Resources.Form_Common_GrdLayout_MinStkLvl
                gv.Columns(FLD_ITEM_MIN_STOCK_UNIT).AppearanceHeader.TextOptions.WordWrap = WordWrap.NoWrap
                gv.Columns(FLD_ITEM_MIN_STOCK_UNIT).DisplayFormat.FormatType = FormatType.DateTime
                gv.Columns(FLD_ITEM_MIN_STOCK_UNIT).DisplayFormat.FormatString = DATE_STRING_FORMAT
            End If

            If gv.Columns.ColumnByFieldName(FLD_ITEM_MAX_STOCK_UNIT) Is Nothing = False Then
                gv.Columns(FLD_ITEM_MAX_STOCK_UNIT).Caption = My.Resources.Form_Common_GrdLayout_MaxStkLvl
                gv.Columns(FLD_ITEM_MAX_STOCK_UNIT).AppearanceHeader.TextOptions.WordWrap = WordWrap.NoWrap
            End If

            If gv.Columns.ColumnByFieldName(FLD_TOTAL_PRICE) Is Nothing = False Then
                gv.Columns(FLD_TOTAL_PRICE).Caption = My.Resources.Form_Common_GrdLayout_CostPerPackUnit
                gv.Columns(FLD_TOTAL_PRICE).AppearanceHeader.TextOptions.WordWrap = WordWrap.NoWrap
            End If
            '(dUOM_QTY/QTY)
            If gv.Columns.ColumnByFieldName(FLD_QTY) Is Nothing = False Then
                gv.Columns(FLD_QTY).Caption = My.Resources.Form_Common_GrdLayout_QtyToPurchase
                gv.Columns(FLD_QTY).AppearanceHeader.TextOptions.WordWrap = WordWrap.NoWrap
                gv.Columns(FLD_QTY).DisplayFormat.FormatType = FormatType.Numeric
                gv.Columns(FLD_QTY).DisplayFormat.FormatString = DECIMAL_2_STRING_FORMAT
            End If

            If gv.Columns.ColumnByFieldName(FLD_ITEM_CUST_STOCK_UNIT) Is Nothing = False Then
                gv.Columns(FLD_ITEM_CUST_STOCK_UNIT).Caption = My.Resources.Form_Common_GrdLayout_QtyMin
                gv.Columns(FLD_ITEM_CUST_STOCK_UNIT).AppearanceHeader.TextOptions.WordWrap = WordWrap.NoWrap
                gv.Columns(FLD_ITEM_CUST_STOCK_UNIT).DisplayFormat.FormatType = FormatType.Numeric
                gv.Columns(FLD_ITEM_CUST_STOCK_UNIT).DisplayFormat.FormatString = DECIMAL_2_STRING_FORMAT
                ' This column gets a numeric format and footer text, but it is hidden and left out
                ' of the customization form, so users cannot show it. Its SummaryType is not set
                ' here.
                gv.Columns(FLD_ITEM_CUST_STOCK_UNIT).Visible = False
                gv.Columns(FLD_ITEM_CUST_STOCK_UNIT).OptionsColumn.ShowInCustomizationForm = False
                gv.Columns(FLD_ITEM_CUST_STOCK_UNIT).SummaryItem.DisplayFormat = My.Resources.Form_Common_GrdLayout_SumDisplayFormat & DECIMAL_2_STRING_FORMAT & My.Resources.Form_Common_GrdLayout_SumDisplayNoItem
            End If

            If gv.Columns.ColumnByFieldName(FLD_PRICE) Is Nothing = False Then
                gv.Columns(FLD_PRICE).Caption = My.Resources.Form_Common_GrdLayout_CostPerPackUnit
                gv.Columns(FLD_PRICE).AppearanceHeader.TextOptions.WordWrap = WordWrap.NoWrap
                gv.Columns(FLD_PRICE).DisplayFormat.FormatType = FormatType.Numeric
                ' Price uses the money format rather than the two-decimal quantity format.
                gv.Columns(FLD_PRICE).DisplayFormat.FormatString = MONEY_DECIMAL_STRING_FORMAT
                gv.Columns(FLD_PRICE).Visible = False
                gv.Columns(FLD_PRICE).OptionsColumn.ShowInCustomizationForm = False
            End If

            If gv.Columns.ColumnByFieldName(FLD_PURCHASE_UOM) Is Nothing = False Then
                gv.Columns(FLD_PURCHASE_UOM).Caption = My.Resources.Form_Common_GrdLayout_Uom
                gv.Columns(FLD_PURCHASE_UOM).AppearanceHeader.TextOptions.WordWrap = WordWrap.NoWrap
                gv.Columns(FLD_PURCHASE_UOM).Visible = False
                gv.Columns(FLD_PURCHASE_UOM).OptionsColumn.ShowInCustomizationForm = False

            End If

            If gv.Columns.ColumnByFieldName(FLD_ITEM_UOM) Is Nothing = False Then
                gv.Columns(FLD_ITEM_UOM).Caption = My.Resources.Form_Common_GrdLayout_Uom
                gv.Columns(FLD_ITEM_UOM).AppearanceHeader.TextOptions.WordWrap = WordWrap.NoWrap
                gv.Columns(FLD_ITEM_UOM).Visible = False
                gv.Columns(FLD_ITEM_UOM).OptionsColumn.ShowInCustomizationForm = False
            End If

            ' Every column is first made editable, then made read-only unless its field is one of
            ' the eleven listed. So quantity, PO number, item code and the other listed fields
            ' stay editable, while columns such as the sequence number and item name become
            ' read-only. A field added to the dataset later is read-only unless it is added to
            ' this list.
            For iLoop As Integer = 0 To gv.Columns.Count - 1 Step 1
                gv.Columns(iLoop).OptionsColumn.AllowEdit = True
                If gv.Columns(iLoop).FieldName <> FLD_QTY And _
                    gv.Columns(iLoop).FieldName <> FLD_STOCK_ON_HAND And _
                    gv.Columns(iLoop).FieldName <> FLD_ITEM_MIN_STOCK_UNIT And _
                    gv.Columns(iLoop).FieldName <> FLD_ITEM_MAX_STOCK_UNIT And _
                    gv.Columns(iLoop).FieldName <> FLD_ITEM_CUST_STOCK_UNIT And _
                    gv.Columns(iLoop).FieldName <> FLD_PURCHASE_UNIT_CODE And _
                    gv.Columns(iLoop).FieldName <> FLD_TOTAL_PRICE And _
                    gv.Columns(iLoop).FieldName <> FLD_PURCHASE_UOM And _
                    gv.Columns(iLoop).FieldName <> FLD_PONO And _
                    gv.Columns(iLoop).FieldName <> FLD_ITEM_UOM And _
                    gv.Columns(iLoop).FieldName <> FLD_ITEM_CODE Then
                    gv.Columns(iLoop).OptionsColumn.AllowEdit = False
                End If
            Next

        End If

        ' Runs after all per-column settings, so anything it sets on gv is applied on top of them.
        Common.DoGridStandard(Me.gv)
    End Sub

    ''' <summary>
    ''' Loads the item lines of the PO in ValueToMap into the detail table. If IsPOGrnBefore fails,
    ''' a warning is shown and nothing is loaded. If a bill already exists for the PO, the user must
    ''' answer Yes to load it again, and No is the default button.
    ''' </summary>
    Protected Sub AddRecordIntoGrid(ByVal ValueToMap As String)
        Dim bs As New clsPurchaseBill(gDBSetting)
        Dim dsLookup As DataSet               'table ref and detail
        Dim oSelectedRow As DataRow

        If Not bs.IsPOGrnBefore(gDBSetting, gCompanyID, ValueToMap) Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_DELIVERY_ORDER_NOT_ALLOW_PO_GRN, My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If bs.IsPurchaseBillByPONO(gDBSetting, gCompanyID, ValueToMap) Then
            Dim dgRes As DialogResult
            dgRes = XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SAME_PO_NO_EXIST_CONTINUE_INSERT, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If dgRes = Windows.Forms.DialogResult.No Then
                bs = Nothing
                Exit Sub
            End If
        End If

        dsLookup = bs.GetItemInfoByPO(gCompanyID, ValueToMap)
        ' A null result, a dataset with no tables or a table with no rows adds nothing, yet the
        ' net amount is still recalculated below.
        If dsLookup IsNot Nothing AndAlso dsLookup.Tables.Count > 0 AndAlso dsLookup.Tables(0).Rows.Count > 0 Then
            oSelectedRow = Nothing


            ' ImportRow copies each lookup row into TABLE_ITEM with its values and row state, so
            ' the lookup dataset itself is left unchanged.
            For Each oRow As DataRow In dsLookup.Tables(0).Rows
                m_dsPurchaseBillDetail.Tables(TABLE_ITEM).ImportRow(oRow)
                oRow = Nothing
            Next


        End If
        bs = Nothing

        ' Reached on every path except the two early exits above, so a refused or cancelled PO
        ' leaves the net amount untouched.
        Me.CalculateNetAmount()
    End Sub


    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles RepcmdDelete.Click
        RemoveRecordFromListByRowHandle()
    End Sub

    ''' <summary>
    ''' Deletes the grid's focused data row and then recalculates the net amount. FocusedRowHandle
    ''' is negative when no data row is focused, for example on a group row, and nothing happens
    ''' then. Delete removes a newly added row from the table; an existing row is marked Deleted and
    ''' hidden by the view.
    ''' </summary>
    Protected Sub RemoveRecordFromListByRowHandle()
        Dim i As Integer = -1
        i = Me.gv.FocusedRowHandle

        If i >= 0 Then
            Me.gv.GetDataRow(i).Delete()
            Me.CalculateNetAmount()
        End If

    End Sub

#Region " Handling Top Toolbar "
    ''' <summary>
    ''' Returns the form to its starting state. Supplier, reserved values, grid detail and
    ''' transaction fields are cleared first; then the lookups, defaults and search panel are reset,
    ''' controls are enabled, the screen mode goes back to Normal and the dynamic text is cleared.
    ''' </summary>
    Private Sub cmdClear_Click(sender As Object, e As EventArgs) Handles cmdClear.Click

        Me.ClearSupplierInfo()
        Me.ClearReserveColValue()  ' delete records from tables first, before clearing schema of the table
        Me.ClearGridDetail()
        Me.ClearTxn()

        Me.ResetGridLookup()
        Me.InitDefaultValue()
        Me.ClearSearchPanel()
        Me.EnableControl(String.Empty)
        Me.m_ScreenMode = ScreenMode.Normal
        Me.ClearDynamicText()
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
#End Region

#Region " Supplier Lookup "
    ''' <summary>
    ''' Supplier lookup data passed to PopulateSupplierLookup for both glkSupplier and
    ''' glkSearchSupplier.
    ''' </summary>
    Private m_dsLookupSupplier As DataSet
    ''' <summary>
    ''' Null or blank values are ignored. When the add-new entry is picked, the supplier form opens
    ''' first. GetSelectedSuppllierInfo then runs with whatever EditValue holds after the lookups
    ''' are refilled.
    ''' </summary>
    Private Sub glkSupplier_EditValueChanged(sender As Object, e As EventArgs) Handles glkSupplier.EditValueChanged

        If Me.glkSupplier.EditValue Is Nothing Then Exit Sub

        If Me.glkSupplier.EditValue.ToString().Trim() = String.Empty Then Exit Sub

        If Me.glkSupplier.EditValue.ToString().Equals(My.Resources.Msg_ADD_NEW_ENTRY) Then
            Me.AddNewSupplierOnFly()
        End If

        Me.GetSelectedSuppllierInfo(Me.glkSupplier.EditValue.ToString())

    End Sub

    ''' <summary>
    ''' Opens the supplier form modally to insert one supplier. The form gets the supplier schema
    ''' dataset and a row created from its first table but not added to it, and it opens in
    ''' Insertable mode. After the dialog closes, the form and dataset are disposed and both
    ''' supplier lookups are repopulated so a newly saved supplier can be picked.
    ''' </summary>
    Protected Sub AddNewSupplierOnFly()
        Dim frmSupplier As XtraFrmSupplier
        Dim tmpDS As DataSet = New DataSet
        Dim dr As DataRow
        tmpDS = Common.LookupSupplierSchema(gDBSetting, gCompanyID)

        dr = tmpDS.Tables(0).NewRow

        frmSupplier = New XtraFrmSupplier()
        frmSupplier.StartPosition = FormStartPosition.CenterScreen
        frmSupplier.OriginalDs = tmpDS
        frmSupplier.FocusedRow = dr
        frmSupplier.TableMode = TableMode.Insertable
        frmSupplier.ShowDialog()
        frmSupplier.Dispose()
        frmSupplier = Nothing

        tmpDS.Dispose()
        tmpDS = Nothing

        ResourceCommon.PopulateSupplierLookup(gDBSetting, gCompanyID, glkSupplier, m_dsLookupSupplier, True)   ' lookup
        ResourceCommon.PopulateSupplierLookup(gDBSetting, gCompanyID, glkSearchSupplier, m_dsLookupSupplier, True)   ' lookup
    End Sub

#End Region

#Region " Layout Customization "
    ''' <summary>
    ''' Lets the user rearrange lycMain at run time.
    ''' </summary>
    Private Sub cmdShowCustForm_Click(sender As Object, e As EventArgs) Handles cmdShowCustForm.Click
        Me.lycMain.ShowCustomizationForm()
    End Sub
#End Region

#Region " Change Search Method "
    ''' <summary>
    ''' Only the PO search type loads bill detail, and the button is passed on as sender; any other
    ''' type loads nothing. The transaction-list layout is reloaded in every case, keyed by
    ''' activity, user and company. cmbSearchBy must hold a value, since its EditValue is converted
    ''' with ToString.
    ''' </summary>
    Private Sub cmdSearch_Click(sender As Object, e As EventArgs) Handles cmdSearch.Click
        Dim sSearchType As String

        sSearchType = cmbSearchBy.EditValue.ToString()
        If sSearchType = ITEM_SEARCH_PO Then
            Me.GetPurchaseBillDetail(sender)
        End If

        LoadTableLayOut(Me.GridViewTxnList, ACTIVITY_PURCHASE_BILL_GENERATION, gUserInfo.UserID, gCompanyID)
    End Sub
#End Region

End Class
