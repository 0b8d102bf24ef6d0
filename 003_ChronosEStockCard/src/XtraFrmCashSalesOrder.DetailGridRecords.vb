' Code-behind for the detail grid of a cash sales order form: it adds item lines to the grid from
' a lookup, removes them, formats the grid columns, and keeps line and document totals in step.
' Choosing a service item first loads that item's units of measure into a lookup table held in
' m_CashSalesOrderTemplate, then adds the item's rows to m_dsCashSalesOrderDetail. Any add, remove
' or line edit ends in CalculateNetAmount, which reads the grid's dblTotalAmount summary and the
' tax, delivery and deposit boxes to fill txtNetAmount. AddFormatToGridColumn rebinds the grid to
' a new view of the detail table, so it must run before the column settings it applies can take
' effect.
Imports eStockCard.Common
Partial Public Class XtraFrmCashSalesOrder
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Holds the unit-of-measure lookup table named by gUOMLUDestTblName; AddUOMIntoHashTbl adds
    ''' rows to it, and SetUOMFilterForSelectedRow filters a lookup by Item_Code.
    ''' </summary>
    Private m_CashSalesOrderTemplate As DataSet
    ''' <summary>
    ''' Passed to GiveNumberToEachMasterRow whenever records are added; AddRecordIntoGrid then
    ''' matches the grid's _RunningNum values against the incoming rows.
    ''' </summary>
    Private mRunningNumIdx As Integer

    ''' <summary>
    ''' Limits the UOM dropdown to the units of the item in the given row. A blank item code leaves
    ''' the previous filter unchanged. An IndexOutOfRangeException, for example from a missing
    ''' column, is swallowed, so the filter then stays as it was.
    ''' </summary>
    Protected Sub SetUOMFilterForSelectedRow(ByRef RepSender As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit, ByVal Rowhandle As Integer)

        Try
            If Me.gv.RowCount > 0 AndAlso Me.gv.IsValidRowHandle(Rowhandle) Then
                Dim lcItemCode As String = String.Empty
                lcItemCode = Me.gv.GetRowCellValue(Rowhandle, Me.gcItem).ToString.Trim

                If Not lcItemCode.Trim.Equals(String.Empty) Then
                    ' The item code goes through StringToHTML before it is placed inside the
                    ' quoted filter literal.
                    CType(RepSender.View, DevExpress.XtraGrid.Views.Grid.GridView).ActiveFilterString = "Item_Code = '" & StringToHTML(lcItemCode).Trim & "'"
                End If

            End If
        Catch ex As System.IndexOutOfRangeException
            'DoNothing
        End Try
    End Sub

    Protected Sub AddFormatToGridColumn()
        ' Commits pending edits first, so the new view starts from rows in the Unchanged state and
        ' earlier Added or Modified states are lost.
        Me.m_dsCashSalesOrderDetail.AcceptChanges()
        Dim lcView As DataView
        Dim lcViewManager As New DataViewManager(Me.m_dsCashSalesOrderDetail)
        lcView = lcViewManager.CreateDataView(Me.m_dsCashSalesOrderDetail.Tables(0))
        Me.gc.DataSource = lcView

        ' Each column block is guarded by a lookup by field name, so a column missing from the
        ' bound table is skipped and does not throw.
        If Me.gv.Columns.Count > 0 Then
            'change display format
            If Not Me.gv.Columns.ColumnByFieldName("dblRate") Is Nothing Then
                Me.gv.Columns.ColumnByFieldName("dblRate").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                Me.gv.Columns.ColumnByFieldName("dblRate").DisplayFormat.FormatString = gDocTotalAmtFormat
                Me.gv.Columns.ColumnByFieldName("dblRate").AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
            End If

            If Not Me.gv.Columns.ColumnByFieldName("dblLocalSalesUnitPrice") Is Nothing Then
                Me.gv.Columns("dblLocalSalesUnitPrice").OptionsColumn.FixedWidth = True
                Me.gv.Columns("dblLocalSalesUnitPrice").Width = 75
            End If

            If Not Me.gv.Columns.ColumnByFieldName("dblQty") Is Nothing Then
                Me.gv.Columns.ColumnByFieldName("dblQty").AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
                Me.gv.Columns.ColumnByFieldName("dblQty").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                Me.gv.Columns.ColumnByFieldName("dblQty").DisplayFormat.FormatString = gDocTotalAmtFormat
                Me.gv.Columns("dblQty").SummaryItem.DisplayFormat = "{0:" & gDocTotalAmtFormat & "}"
                Me.gv.Columns("dblQty").OptionsColumn.AllowEdit = True
            End If

            'hide unecessary column
            If Not Me.gv.Columns.ColumnByFieldName("_Index") Is Nothing Then
                Me.gv.Columns.ColumnByFieldName("_Index").Visible = False
                Me.gv.Columns.ColumnByFieldName("_Index").OptionsColumn.ShowInCustomizationForm = False
            End If

            If Not Me.gv.Columns.ColumnByFieldName("sProductDesc") Is Nothing Then
                Me.gv.Columns.ColumnByFieldName("sProductDesc").AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
                Me.gv.Columns.ColumnByFieldName("sProductDesc").SummaryItem.DisplayFormat = gDocTotalAmtFormat
                Me.gv.Columns("sProductDesc").SummaryItem.DisplayFormat = "Total Qty : {0:" & gDocTotalAmtFormat & "}"
            End If

            If Not Me.gv.Columns.ColumnByFieldName("bigintLastProfileID") Is Nothing Then
                Me.gv.Columns.ColumnByFieldName("bigintLastProfileID").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                Me.gv.Columns.ColumnByFieldName("bigintLastProfileID").DisplayFormat.FormatString = gDocTotalAmtFormat
                Me.gv.Columns.ColumnByFieldName("bigintLastProfileID").AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
                Me.gv.Columns("bigintLastProfileID").SummaryItem.DisplayFormat = "{0:" & gDocTotalAmtFormat & "}"
            End If

            If Not Me.gv.Columns.ColumnByFieldName("dblTotalAmount") Is Nothing Then
                Me.gv.Columns.ColumnByFieldName("dblTotalAmount").AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
                Me.gv.Columns.ColumnByFieldName("dblTotalAmount").OptionsColumn.ReadOnly = True
                Me.gv.Columns("dblTotalAmount").SummaryItem.DisplayFormat = "Total Amt: {0:" & gDocTotalAmtFormat & "}"
            End If

            If Not Me.gv.Columns.ColumnByFieldName("bigintID") Is Nothing Then
                Me.gv.Columns.ColumnByFieldName("bigintID").Visible = False
                Me.gv.Columns.ColumnByFieldName("bigintID").OptionsColumn.ShowInCustomizationForm = False
            End If
        End If

        ' Runs last so the shared grid standard is applied on top of the per-column settings
        ' above.
        Common.DoGridStandard(Me.gv)
    End Sub

    ''' <summary>
    ''' ValueToMap is a filter expression such as "Item_Code = '...'" that is passed to the data
    ''' class with the current customer. A row is imported when no grid row has its _RunningNum. It
    ''' is also imported when the matching grid row has a different Item_UOM, compared without case
    ''' or outer spaces. Net totals are recalculated even if nothing was found.
    ''' </summary>
    Protected Sub AddRecordIntoGrid(ByVal ValueToMap As String)
        Dim ds As DataSet
        Dim clsData As New clsNewCashSalesOrder(gCon)

        ' With no customer chosen, an empty customer code is passed.
        ds = clsData.GetCashItemInfobyItemCodeByCustomer(gUserName, ValueToMap, Convert.ToString(Me.glkCustomer.EditValue), Nothing)

        If Not ds Is Nothing Then
            If ds.Tables.Count > 0 Then
                If ds.Tables(0).Rows.Count > 0 Then
                    ' Numbering happens before the loop because the duplicate check below locates
                    ' grid rows by _RunningNum.
                    GiveNumberToEachMasterRow(ds, mRunningNumIdx)

                    Dim objDataRW As DataRow
                    For Each objDataRW In ds.Tables(0).Rows
                        Dim iFindRow As Integer
                        iFindRow = -1 'intialize
                        iFindRow = Me.gv.LocateByValue(0, Me.gv.Columns("_RunningNum"), objDataRW("_RunningNum").ToString)

                        ' Prices are converted into the selected currency only when one is chosen;
                        ' otherwise the rows are imported as returned.
                        If Not Me.glkCurrency.EditValue Is Nothing Then
                            SalesComm.ConvertPriceToSellingCurrency(gCon, Me.glkCurrency.EditValue.ToString, objDataRW, gLocalCurr, gUserName)
                        End If

                        If Not Me.gv.IsValidRowHandle(iFindRow) Then
                            Me.m_dsCashSalesOrderDetail.Tables(0).ImportRow(objDataRW)
                        Else
                            ' A row with the same running number but the same UOM is skipped, so
                            ' re-adding an identical item/UOM pair does not duplicate it.
                            If Me.gv.GetRowCellValue(iFindRow, Me.gcItemUOM).ToString.Trim.ToUpper.Equals(GetString(objDataRW("Item_UOM")).ToUpper.Trim) = False Then
                                Me.m_dsCashSalesOrderDetail.Tables(0).ImportRow(objDataRW)
                            End If
                        End If

                    Next

                End If
            End If
        End If

        clsData = Nothing

        CalculateNetAmount()
    End Sub

    ''' <summary>
    ''' Deletes only the first grid row whose item column equals ValueToRemove; a miss gives a
    ''' negative handle and changes nothing.
    ''' </summary>
    Protected Sub RemoveRecordFromList(ByVal ValueToRemove As String)
        Dim iFindRow As Integer
        iFindRow = -1 'intialize
        iFindRow = Me.gv.LocateByValue(0, Me.gcItem, ValueToRemove)

        If iFindRow >= 0 Then
            ' Delete marks the underlying DataRow as deleted, and the grid drops it, so the totals
            ' that follow exclude it.
            Me.gv.GetDataRow(iFindRow).Delete()

            CalculateNetAmount()

        End If
    End Sub

    ''' <summary>
    ''' Works on the focused row; a negative handle such as a group or new-item row is ignored.
    ''' </summary>
    Protected Sub RemoveRecordFromListByRowHandle()
        Dim iFindRow As Integer
        iFindRow = -1 'intialize
        iFindRow = Me.gv.FocusedRowHandle

        If iFindRow >= 0 Then
            Me.gv.GetDataRow(iFindRow).Delete()

            CalculateNetAmount()

        End If
    End Sub
    Protected Sub CalculateNetAmount()
        Dim dblTotal As Double
        Dim dblTotalTaxAmt As Double
        Dim dblDeliveryCharges As Double
        Dim dblLessDep As Double

        If Me.gv.RowCount > 0 Then
            ' Refreshes the summaries so the SummaryValue read below reflects the rows just added
            ' or removed.
            Me.gv.UpdateTotalSummary()
        End If

        dblTotal = 0
        dblTotalTaxAmt = 0
        dblDeliveryCharges = 0
        dblLessDep = 0

        If Me.gv.RowCount > 0 Then
            dblTotal = GetDouble(Me.gv.Columns("dblTotalAmount").SummaryItem.SummaryValue)
        End If

        'Get Tax Amount
        If Not Me.glkTaxScheme.EditValue Is Nothing Then
            If Not Me.glkTaxScheme.EditValue.ToString.Trim = String.Empty Then
                Dim iTaxfindRow As Integer = Me.glkTaxScheme.Properties.GetIndexByKeyValue(Me.glkTaxScheme.EditValue.ToString)

                If iTaxfindRow <> -1 Then
                    ' Tax is computed only when txtNetAmount already has text; otherwise it stays
                    ' 0 for this total and txtTxnTaxAmount keeps its previous text.
                    If Not Me.txtNetAmount.Text.Trim = String.Empty Then
                        ' The scheme's percentage is read from the lookup's own row and applied to
                        ' the summed line totals, then rounded to gCurrencyRounding.
                        dblTotalTaxAmt = Math.Round((GetDouble(Me.glkTaxScheme.Properties.View.GetRowCellValue(iTaxfindRow, "TaxScheme_Perc")) * dblTotal) / 100, gCurrencyRounding)
                        Me.txtTxnTaxAmount.Text = dblTotalTaxAmt.ToString
                    End If
                End If
            End If
        End If

        With Me.txtDeliveryCharges
            If Not .Text.Trim = String.Empty Then
                dblDeliveryCharges = GetDouble(.EditValue)
            End If
        End With

        With Me.txtLessDeposit
            If Not .Text.Trim = String.Empty Then
                dblLessDep = GetDouble(.EditValue)
            End If
        End With

        dblTotal = Math.Round((dblTotal + dblTotalTaxAmt + dblDeliveryCharges - dblLessDep), gCurrencyRounding)

        Me.txtNetAmount.Text = dblTotal.ToString

    End Sub

    ''' <summary>
    ''' Loads an item's UOMs into the template lookup table only if that table has no rows for the
    ''' item yet, so repeated selections cost one lookup.
    ''' </summary>
    Protected Sub AddUOMIntoHashTbl(ByVal ItemCode As String)
        Dim drCashSaleTmplLUItemUOM() As DataRow
        drCashSaleTmplLUItemUOM = Me.m_CashSalesOrderTemplate.Tables(gUOMLUDestTblName).Select("Item_Code = '" & StringToHTML(ItemCode).Trim & "'")

        If drCashSaleTmplLUItemUOM.Length = 0 Then
            Dim ds As DataSet = Nothing

            ds = LookupItemUOM(gCon, gUserName, ItemCode, False, Nothing)

            'copy into dsCashSalesOrder_Template
            If Not ds Is Nothing Then
                If ds.Tables.Count > 0 Then
                    For Each udrITEMUOM As DataRow In ds.Tables(0).Rows
                        ' Rows already marked deleted in the returned set are not copied.
                        If udrITEMUOM.RowState <> DataRowState.Deleted Then
                            Dim drExistingLUItemUOM As DataRow = Nothing
                            ' Find with two values requires the lookup table's primary key to be
                            ' exactly (Item_Code, UOM) in that order; an existing pair is left
                            ' alone.
                            drExistingLUItemUOM = Me.m_CashSalesOrderTemplate.Tables(gUOMLUDestTblName).Rows.Find(New String() {udrITEMUOM("Item_Code").ToString, udrITEMUOM("ItemUOM_UOM").ToString})

                            If drExistingLUItemUOM Is Nothing Then
                                Dim drNewRowLUITEMUOM As DataRow = Nothing
                                drNewRowLUITEMUOM = Me.m_CashSalesOrderTemplate.Tables(gUOMLUDestTblName).NewRow

                                drNewRowLUITEMUOM("Item_Code") = udrITEMUOM("Item_Code").ToString
                                drNewRowLUITEMUOM("Item_UOM") = udrITEMUOM("ItemUOM_UOM").ToString

                                Me.m_CashSalesOrderTemplate.Tables(gUOMLUDestTblName).Rows.Add(drNewRowLUITEMUOM)
                            End If
                        End If
                    Next
                End If
            End If
            ds = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Exits early on an empty value, which includes the Nothing set at the end of this handler
    ''' when the event fires again. The UOM lookup is filled before the grid row is added so that
    ''' row's UOM dropdown has entries.
    ''' </summary>
    Private Sub glkServices_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles glkServices.EditValueChanged
        If glkServices.EditValue Is Nothing Then Exit Sub
        If glkServices.EditValue.ToString.Trim.Equals(String.Empty) Then Exit Sub

        If Not Me.glkServices.EditValue Is Nothing Then
            AddUOMIntoHashTbl(Me.glkServices.EditValue.ToString)
        End If

        If Not Me.glkServices.EditValue Is Nothing Then
            AddRecordIntoGrid("Item_Code = '" & StringToHTML(Me.glkServices.EditValue.ToString) & "'")
        End If

        ' Clearing the box lets the same item be picked again and fire another change.
        Me.glkServices.EditValue = Nothing

    End Sub

    Private Sub cmdRemovePart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RepcmdDelete.Click

        RemoveRecordFromListByRowHandle()

    End Sub

    ''' <summary>
    ''' Resets the customer, reserve columns, grid, transaction fields, lookups, defaults, search
    ''' panel and dynamic text in turn, then returns the screen to normal mode.
    ''' </summary>
    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click

        ClearCustomerInfo()
        ClearReserveColValue()
        ClearGridDetail()
        ClearTxn()
        ResetGridLookup()
        InitDefaultValue()
        ClearSearchPanel()
        EnableControl(String.Empty)
        ClearDynamicText()

        'Activate State
        Me.m_ScreenMode = ScreenMode.Normal

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click

        Me.Close()

    End Sub


    Protected Sub Cal_Line_Total()
        Dim dblDisc As Double = 0.0
        Dim dblNetAmount As Double = 0.0
        Dim dblUnitPrice As Double = 0.0
        Dim dblLine_Disc_Total As Double = 0.0
        Dim dblLine_Total As Double = 0.0
        Dim dblLine_TotalTax As Double = 0.0

        dblDisc = 0.0
        dblNetAmount = 0.0

        If Not Me.gv.GetFocusedRowCellValue("dblLocalSalesUnitPrice").ToString = String.Empty Then
            dblUnitPrice = GetDouble(Me.gv.GetFocusedRowCellValue("dblLocalSalesUnitPrice"))
        End If

        If Not Me.gv.GetFocusedRowCellValue("dblQty").ToString = String.Empty Then
            ' dblDisc holds the quantity here, and dblLine_Disc_Total holds the undiscounted base.
            dblDisc = GetDouble(Me.gv.GetFocusedRowCellValue("dblQty"))
        End If

        dblLine_Disc_Total = dblDisc * dblUnitPrice

        If Not Me.gv.GetFocusedRowCellValue("dblDiscountPostPercent").ToString = String.Empty Then
            dblLine_Total = (GetDouble(Me.gv.GetFocusedRowCellValue("dblDiscountPostPercent")) / 100) * dblLine_Disc_Total
        End If

        If Not Me.gv.GetFocusedRowCellValue("sTxnTaxItemDefaultTaxSchemeCode").ToString = String.Empty Then
            Dim dblTotalTax As Double = 0
            ' The percentage is looked up by the row's tax scheme code in the repository lookup
            ' used by the grid's tax column.
            dblTotalTax = GetDouble(Me.RepTaxScheme.View.GetRowCellValue(Me.RepTaxScheme.GetIndexByKeyValue(Me.gv.GetFocusedDataRow("sTxnTaxItemDefaultTaxSchemeCode")), "TaxScheme_Perc"))
            dblLine_TotalTax = (dblTotalTax / 100) * (dblLine_Disc_Total - dblLine_Total)
        Else
            ' With no tax scheme on the line, the stored tax amount is cleared to DBNull.
            Me.gv.GetDataRow(Me.gv.FocusedRowHandle)("dblTotalTaxAmount") = System.DBNull.Value
        End If

        dblNetAmount = (dblLine_Disc_Total - dblLine_Total) + dblLine_TotalTax

        ' Results are written back, and the document total is refreshed, only when the line has
        ' both a tax scheme code and a dblItemDiscount value; otherwise the computed values are
        ' discarded.
        If Not (Me.gv.GetFocusedRowCellValue("sTxnTaxItemDefaultTaxSchemeCode").ToString = String.Empty) And Not (Me.gv.GetFocusedRowCellValue("dblItemDiscount").ToString = String.Empty) Then
            Me.gv.GetDataRow(Me.gv.FocusedRowHandle)("dblTotalTaxAmount") = dblLine_TotalTax.ToString
            Me.gv.GetDataRow(Me.gv.FocusedRowHandle)("dblTotalAmount") = dblNetAmount.ToString
            Me.gv.GetDataRow(Me.gv.FocusedRowHandle)("dblDocAmount") = dblNetAmount.ToString

            CalculateNetAmount()

        End If

    End Sub

    Private Sub glkCustomer_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles glkCustomer.EditValueChanged

        If glkCustomer.EditValue Is Nothing Then Exit Sub
        If glkCustomer.EditValue.ToString.Trim.Equals(String.Empty) Then Exit Sub

        ' Selecting the value equal to Common.gEntity starts AddNewCustomerOnFly before the
        ' customer's details are fetched.
        If glkCustomer.EditValue.ToString.Equals(Common.gEntity) Then
            AddNewCustomerOnFly()
        End If

        GetSelectedCustomerInfo(glkCustomer.EditValue.ToString)

    End Sub
End Class
