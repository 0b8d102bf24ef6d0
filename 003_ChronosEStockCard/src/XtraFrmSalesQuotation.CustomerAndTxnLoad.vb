' Supports the sales quotation form by recomputing a detail line's discount, tax and totals from
' the focused grid row, and by reacting to the customer pick, including entering a new customer in
' a modal dialog and reloading the lookups. It also adds searched items to the grid and loads a
' saved quotation. GetTxnMasterRow drives the load in this order: master fields first, then the
' detail rows through PopulateTxnDetailData, then attachments, and finally the net amount. The
' fields intTxnNo, strQuoteNo and strRevision keep the key of the loaded quotation, and dsData is
' the dataset that backs the detail grid.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports System.IO
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraPrinting

Partial Public Class XtraFrmSalesQuotation
    Inherits DevExpress.XtraEditors.XtraForm

    Dim dsData, dsSalesInCharge, dsCustomers As DataSet
    ''' <summary>
    ''' Stays -1, like strQuoteNo stays "NEW", until GetTxnMasterRow finds a master row for the
    ''' chosen quotation.
    ''' </summary>
    Dim intTxnNo As Integer = -1 'the selected item txn no
    Dim strQuoteNo As String = "NEW" '-- the selected item quote no
    Dim strRevision As String '-- the selected item revision 
    Dim intMaxSeqNo As Integer

    ''' <summary>
    ''' Amount is qty times unit price, the discount is DiscRate percent of that amount, and tax is
    ''' the scheme rate applied after the discount. For example, qty 2 at price 50 gives 100, a 10
    ''' rate gives a discount of 10, and a 6 rate gives tax of 6% of 90, which is 5.4, for a total
    ''' of 95.4. Results are written as strings, and NetAmt and TotAmt receive the same value.
    ''' </summary>
    Protected Sub Cal_Line_Total()
        Dim dDiscAmt, dTotal As Double
        Dim dQty As Double = 0
        Dim dTaxAmt, dAmt As Double
        Dim dUnitPrice As Double = 0
        dDiscAmt = 0
        dTaxAmt = 0
        dAmt = 0
        dTotal = 0
        ' A blank cell leaves the value at 0, so a line with no qty or no price totals 0.
        If gv.GetFocusedRowCellValue(gc_DBTxnDtlColumnName.Qty).ToString <> String.Empty Then
            dQty = GetDouble(gv.GetFocusedRowCellValue(gc_DBTxnDtlColumnName.Qty))
        End If
        If gv.GetFocusedRowCellValue(gc_DBTxnDtlColumnName.UnitPrice).ToString <> String.Empty Then
            dUnitPrice = GetDouble(gv.GetFocusedRowCellValue(gc_DBTxnDtlColumnName.UnitPrice))
        End If
        dAmt = dQty * dUnitPrice
        If gv.GetFocusedRowCellValue(gc_DBTxnDtlColumnName.DiscRate).ToString <> String.Empty Then
            dDiscAmt = GetDouble(gv.GetFocusedRowCellValue(gc_DBTxnDtlColumnName.DiscRate)) / 100 * dAmt
        End If

        If gv.GetFocusedRowCellValue(gc_DBTxnDtlColumnName.Tax).ToString <> String.Empty Then
            Dim dTaxRate As Double = 0
            ' Finds the tax rate by locating the row's Tax key in the tax scheme lookup and
            ' reading the Rate column of that lookup row.
            dTaxRate = GetDouble(RepTaxScheme.View.GetRowCellValue(RepTaxScheme.GetIndexByKeyValue(gv.GetFocusedDataRow()(gc_DBTxnDtlColumnName.Tax)), gc_DBTaxSchemeColumnName.Rate))
            dTaxAmt = dTaxRate / 100 * (dAmt - dDiscAmt)
        Else
            ' TaxAmt is cleared here even when the line lacks an item code or description. If both
            ' are present, the write below stores "0" in its place.
            gv.GetDataRow(gv.FocusedRowHandle)(gc_DBTxnDtlColumnName.TaxAmt) = DBNull.Value
        End If

        dTotal = dAmt - dDiscAmt + dTaxAmt
        ' Totals are stored only once both item code and description are filled in. Otherwise the
        ' row keeps its old amounts.
        If gv.GetFocusedRowCellValue(gc_DBTxnDtlColumnName.ItemCode).ToString <> String.Empty And gv.GetFocusedRowCellValue(gc_DBTxnDtlColumnName.Desc).ToString <> String.Empty Then
            gv.GetDataRow(gv.FocusedRowHandle)(gc_DBTxnDtlColumnName.TaxAmt) = dTaxAmt.ToString
            gv.GetDataRow(gv.FocusedRowHandle)(gc_DBTxnDtlColumnName.NetAmt) = dTotal.ToString
            gv.GetDataRow(gv.FocusedRowHandle)(gc_DBTxnDtlColumnName.TotAmt) = dTotal.ToString
            CalculateNetAmount()
        End If
    End Sub

    ''' <summary>
    ''' Blank values are ignored. When the special new-customer entry is picked, the dialog runs
    ''' first, and GetSelectedCustomerInfo is then called with whatever the editor holds afterwards.
    ''' </summary>
    Private Sub GlkCustomer_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GlkCustomer.EditValueChanged
        If GlkCustomer.EditValue Is Nothing Then Exit Sub
        If GlkCustomer.EditValue.ToString.Trim = String.Empty Then Exit Sub

        If GlkCustomer.EditValue.ToString.Equals(STR_NewCustomer) Then
            ' Add new Customer  '
            AddNewCustomerOnFly()
        End If

        GetSelectedCustomerInfo(GlkCustomer.EditValue.ToString)

    End Sub

    ''' <summary>
    ''' Opens a blank row from the customer schema in XtraFrmCustomer in Temp table mode. ShowDialog
    ''' blocks, so the customer and sales-in-charge lookups are refreshed only after the dialog
    ''' closes, which lets a newly entered customer appear in both customer lookups.
    ''' </summary>
    Protected Sub AddNewCustomerOnFly()
        Dim dsCustomer As New DataSet

        dsCustomer = LookupCustomerSchema(gCompanyFile, CusDBFileParamString)

        Dim FocusedRow As DataRow = dsCustomer.Tables(0).NewRow
        Dim mInstance As New XtraFrmCustomer

        With mInstance
            .StartPosition = FormStartPosition.CenterScreen
            .OriginalDs = dsCustomer
            .FocusedRow = FocusedRow
            .TableMode = TableMode.Temp
            .ShowDialog()
            .Dispose()
        End With
        mInstance = Nothing

        dsCustomer.Dispose()
        dsCustomer = Nothing

        PopulateCustomerLookup(gCompanyFile, CusDBFileParamString, GlkCustomer, dsCustomers, True)
        PopulateCustomerLookup(gCompanyFile, CusDBFileParamString, glkSearchCustomer, dsCustomers, True)

        PopulateSalesInChargeLookup(gCompanyFile, CusDBFileParamString, glkSalesInCharge, dsSalesInCharge)
    End Sub

    Private Sub cmdShowCustForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShowCustForm.Click
        lycMain.ShowCustomizationForm()
    End Sub

    ''' <summary>
    ''' Uses the item lookup's current value as the search text. Each returned code is passed
    ''' through EscapeSingleQuote, wrapped in single quotes and joined with commas, so codes A and B
    ''' become 'A','B'.
    ''' </summary>
    Private Sub cmdMultipleItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMultipleItem.Click
        Dim strCriteria As String = String.Empty
        If Not glkItem.EditValue Is Nothing Then strCriteria = glkItem.EditValue.ToString
        Dim objSearchResult As SearchItemResult = XtraFrmSearchItem.SearchItemResults(strCriteria, True, ItemType.Inventory)

        If objSearchResult.bStatus Then
            '-- if criteria found then assign back to the grid view: the codes as the line query's IN list takes them, as the item pick hands one
            AddRecordIntoGrid("'" & String.Join("','", objSearchResult.arrItemCode.Cast(Of Object).Select(Function(c) EscapeSingleQuote(c))) & "'")

            '-- Reset item lookup
            glkItem.EditValue = Nothing
            ' The lookup value is cleared, so NullText is what shows the user the pick. It shows
            ' the code itself for a single pick and the first code plus "and others..." for
            ' several.
            If objSearchResult.arrItemCode.Count = 1 Then
                glkItem.Properties.NullText = objSearchResult.arrItemCode(0).ToString
            ElseIf objSearchResult.arrItemCode.Count > 1 Then
                '-- Multiple items are selected
                glkItem.Properties.NullText = objSearchResult.arrItemCode(0).ToString & " and others..."
            End If
        End If
    End Sub

    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        Dim sSelection As String = cmbSearchBy.EditValue.ToString
        Select Case sSelection
            ' Only the quote-number choice is handled, and any other search option does nothing.
            Case XtraFrmSales.col_QuoteNo
                GetQuoteDetails(sender)
        End Select
    End Sub

    Protected Sub GetTxnMasterRow(ByVal SelectedRow As DataRow)
        Dim strMasterQuoteNo As String
        Dim strMasterSONo As String
        Dim intRevTxnNo As Integer
        Dim Criteria As clsSalesQuotation.GetTxnCriteria
        Dim dsTxnMaster, dsTxnDetail, dsAttachment As DataSet


        strMasterQuoteNo = SelectedRow.Item(COL_QuoteNo).ToString
        ' CType throws if the revision number cell cannot be converted to Integer.
        intRevTxnNo = CType(SelectedRow.Item(COL_QuoteRevNo), Integer)
        strMasterSONo = SelectedRow.Item(COL_QuoteSONo).ToString

        Criteria = New clsSalesQuotation.GetTxnCriteria
        Criteria.intRevTxnNo = intRevTxnNo
        Criteria.strQuoteNo = strMasterQuoteNo
        Criteria.strType = CONS_TXN_SalesQuotation
        Criteria.strSoNO = strMasterSONo

        Dim sq As New clsSalesQuotation(gCompanyFile)
        ' populate the result to a dataset
        dsTxnMaster = sq.GetTransactionMaster(Criteria)
        ' this part checkif the dataset is filled
        If Not dsTxnMaster Is Nothing Then
            If dsTxnMaster.Tables.Count > 0 Then
                If dsTxnMaster.Tables(0).Rows.Count > 0 Then
                    ' PopulateTxnMasterData fills txtRevision, so strRevision must be read after
                    ' this call. The key fields change only when a master row exists.
                    PopulateTxnMasterData(dsTxnMaster)
                    '-- Retrieve and assign back the master key values
                    strQuoteNo = strMasterQuoteNo
                    intTxnNo = intRevTxnNo
                    strRevision = txtRevision.Text.Trim
                End If
            End If
        End If

        ' get the transaction detail
        dsTxnDetail = sq.GetTransactionDetail(Criteria)
        If Not dsTxnDetail Is Nothing Then
            If dsTxnDetail.Tables.Count > 0 Then
                ' With no detail rows, the grid keeps whatever lines it showed before.
                If dsTxnDetail.Tables(0).Rows.Count > 0 Then
                    '-- Renumbering...
                    GiveNumberToEachMasterRow(dsData, intMaxSeqNo)
                    PopulateTxnDetailData(dsTxnDetail)
                End If
            End If
        End If

        ' Get the Attachment Table

        dsAttachment = sq.GetTransactionAttachment(Criteria)
        If Not dsAttachment Is Nothing AndAlso dsAttachment.Tables.Count > 0 AndAlso dsAttachment.Tables(0).Rows.Count > 0 Then
            ' Each load either copies the found attachment table or empties the existing one, so
            ' attachments from a previously loaded quotation do not carry over. DisplayAttachment
            ' is handed its own copy.
            dtAttachment = dsAttachment.Tables(0).Copy
        Else
            '-- clear up the attchmentdatatable
            dtAttachment.Rows.Clear()
        End If
        '-- Display Attachment file
        DisplayAttachment(HyperLinkEditAttachment, dtAttachment.Copy)

        PopulateConvertToInfo()
        sq = Nothing

        '-- Refocus back to customer
        GlkCustomer.Focus()
        CalculateNetAmount()

    End Sub

    ''' <summary>
    ''' Swaps dsData's contents for a copy of the first detail table. AcceptChanges marks the loaded
    ''' rows Unchanged, so they are not treated as newly added.
    ''' </summary>
    Protected Sub PopulateTxnDetailData(ByVal dsDetail As DataSet)
        dsData.Tables.Clear()
        dsData.Tables.Add(dsDetail.Tables(0).Copy)
        dsData.Tables(0).TableName = DBTxnDtlTableName
        dsData.AcceptChanges()

        Dim dvSO As DataView

        '-- we focus to Detail grid
        Dim dvManagerSO As New DataViewManager(dsData)

        ' The table is the only one in dsData, so this lookup by CONS_TXN_Detail finds it only if
        ' that name matches DBTxnDtlTableName.
        dvSO = dvManagerSO.CreateDataView(dsData.Tables(CONS_TXN_Detail))
        ' Setting the data source to Nothing first drops the old binding before the new view is
        ' attached.
        gc.DataSource = Nothing
        gc.DataSource = dvSO
        gc.ForceInitialize()

        '-- Add unit via uom rate
        For Each dr As DataRow In dsData.Tables(0).Rows
            If dr.RowState <> DataRowState.Deleted Then
                AddUOMIntoHashTbl(dr(gc_DBTxnDtlColumnName.UOM).ToString)
            End If
        Next

        CalculateNetAmount()
    End Sub
End Class
