' Handles the sales order form's customer selection, item and service picking, search for existing
' orders or quotations, loading of a saved transaction, and per-line totals. cmdSearch_Click hands
' off to GetSalesDetails or GetQuoteDetails according to the search-by choice. GetTxnMasterRow
' loads a transaction's master, detail and attachment data through one clsNewSalesOrder criteria
' object and records which order is current. PopulateTxnDetailData rebinds the grid to a fresh
' copy of the detail rows. Cal_Line_Total recomputes the focused line, and it and the loaders
' finish by calling CalculateNetAmount so the form totals match the grid.
Imports DevExpress.XtraEditors
Imports System.Resources
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Imports eStockCard3.ResourcesMessage
Imports DevExpress.XtraGrid

Partial Public Class XtraFrmNewSalesOrder
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Passed to the lookup-population calls when the customer and sales-in-charge lookups are
    ''' refreshed.
    ''' </summary>
    Private dsOpenTxnList As DataSet
    Private dsItemList As DataSet
    ''' <summary>
    ''' These three are set together in GetTxnMasterRow, only when a master row is found, so they
    ''' keep the previous order's values if a lookup returns nothing.
    ''' </summary>
    Private m_intCurSerial As Integer
    Private m_strCurSO As String
    Private m_strCurRevision As String
    ''' <summary>
    ''' Passed to GiveNumberToEachMasterRow when detail rows are loaded.
    ''' </summary>
    Private m_intSerialCount As Integer

#Region "Private Sub cmdClose_Click"

    Private Sub cmdClose_Click(ByVal c As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

#End Region

#Region "Private Sub glkCustomer_EditValueChanged"

    Private Sub glkCustomer_EditValueChanged(ByVal c As System.Object, ByVal e As System.EventArgs) Handles glkCustomer.EditValueChanged

        ' A cleared or blank selection does no customer lookup.
        If glkCustomer.EditValue Is Nothing Then Exit Sub
        If glkCustomer.EditValue.ToString.Trim = String.Empty Then Exit Sub
        ' The lookup's "-Create New-" entry (Common.gEntity) opens the new-customer form. GetSelectedCustomerInfo still runs
        ' afterwards with the current edit value.
        If glkCustomer.EditValue.ToString.Equals(Common.gEntity) Then AddNewCustomerOnFly()

        GetSelectedCustomerInfo(glkCustomer.EditValue.ToString)


    End Sub

#End Region

#Region "Protected Sub AddNewCustomerOnFly"

    Protected Sub AddNewCustomerOnFly()


        Dim dsCustomerMaster As New DataSet
        dsCustomerMaster = Common.LookupCustomerSchema(DBSetting, UserInfo.intCurUserID)

        ' The row comes from the customer schema but is not added to the table here, so the
        ' customer form starts from an empty record in edit mode.
        Dim drFocusedRow As DataRow = dsCustomerMaster.Tables(0).NewRow
        Dim FrmCustomer As New XtraFrmCustomer
        FrmCustomer.StartPosition = FormStartPosition.CenterScreen
        FrmCustomer.OriginalDs = dsCustomerMaster
        FrmCustomer.FocusedRow = drFocusedRow
        FrmCustomer.TableMode = MODE_EDIT
        ' ShowDialog blocks until the customer form closes, so the lookups refreshed below can
        ' include a customer saved there.
        FrmCustomer.ShowDialog()
        FrmCustomer.Dispose()
        FrmCustomer = Nothing
        dsCustomerMaster.Dispose()
        dsCustomerMaster = Nothing

        ' Both customer lookups are reloaded so they show the same customer list.
        ResourceCommon.PopulateCustomerLookup(DBSetting, UserInfo.intCurUserID, glkCustomer, dsItemList, True)
        ResourceCommon.PopulateCustomerLookup(DBSetting, UserInfo.intCurUserID, glkSearchCustomer, dsItemList, True)
        ResourceCommon.PopulateSalesInChargeLookup(DBSetting, UserInfo.intCurUserID, glkSalesInCharge, dsOpenTxnList)


    End Sub

#End Region

#Region "private sub cmdShowCustForm_Click"

    Private Sub cmdShowCustForm_Click(ByVal c As System.Object, ByVal e As System.EventArgs) Handles cmdShowCustForm.Click

        lycMain.ShowCustomizationForm()

    End Sub

#End Region

#Region "Private Sub cmdMultipleItem_Click"

    Private Sub cmdMultipleItem_Click(ByVal c As System.Object, ByVal e As System.EventArgs) Handles cmdMultipleItem.Click

        Dim strFilter As String = String.Empty

        If glkItem.EditValue IsNot Nothing Then
            strFilter = glkItem.EditValue.ToString
        End If

        ' The current editor text, if any, is used as the starting filter for the inventory search
        ' dialog.
        Dim res As SearchItemResult = XtraFrmSearchItem.SearchItemResults(strFilter, True, ItemType.Inventory)
        If res.bStatus Then
            AddRecordIntoGrid(res.strWhereClause)

            ' The editor is cleared and its NullText shows the first chosen code, with "..." if
            ' more than one was chosen, e.g. codes A1 and B2 show "A1...". With zero codes,
            ' NullText keeps its old value.
            glkItem.EditValue = Nothing

            If res.arrItemCode.Count = 1 Then
                glkItem.Properties.NullText = res.arrItemCode(0).ToString
            ElseIf res.arrItemCode.Count > 1 Then
                glkItem.Properties.NullText = res.arrItemCode(0).ToString & "..."
            End If

        End If

    End Sub

#End Region

#Region "Private Sub cmdMultipleServices_Click"

    Private Sub cmdMultipleServices_Click(ByVal c As System.Object, ByVal e As System.EventArgs) Handles cmdMultipleServices.Click

        Dim strFilter As String = String.Empty

        If glkServices.EditValue IsNot Nothing Then
            strFilter = glkServices.EditValue.ToString
        End If

        ' Works like the item button, but searches service items and updates the services editor.
        Dim res As SearchItemResult = XtraFrmSearchItem.SearchItemResults(strFilter, True, ItemType.Services)
        If res.bStatus Then
            AddRecordIntoGrid(res.strWhereClause)

            glkServices.EditValue = Nothing

            If res.arrItemCode.Count = 1 Then
                glkServices.Properties.NullText = res.arrItemCode(0).ToString
            ElseIf res.arrItemCode.Count > 1 Then
                glkServices.Properties.NullText = res.arrItemCode(0).ToString & "..."
            End If
        End If

    End Sub

#End Region

#Region "Private Sub cmdSearch_Click"

    Private Sub cmdSearch_Click(ByVal c As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click

        ' A search-by value that matches neither case does nothing.
        Select Case cmbSearchBy.EditValue.ToString
            Case ResourcesSalesQuotationCommon.strSearchBySalesOrder
                GetSalesDetails(c)

            Case ResourcesSalesQuotationCommon.strSearchByQuotation
                GetQuoteDetails(c)

        End Select

    End Sub

#End Region

#Region "Protected Sub GetTxnMasterRow"

    ''' <summary>
    ''' Duplicated is copied into the criteria. The master, detail and attachment queries all use
    ''' that same criteria object.
    ''' </summary>
    Protected Sub GetTxnMasterRow(ByVal SelectedRow As DataRow, Optional ByVal Duplicated As Boolean = False)

        Dim strNo As String = SelectedRow(ResourcesSalesOrder.strDocNoFld).ToString
        Dim intRevTxnNo As Integer = SelectedRow(ResourcesSalesOrder.strSOIntID)

        Dim criteria As New clsNewSalesOrder.GetTxnCriteria
        criteria.intRevTxnNo = intRevTxnNo
        criteria.strSoNoNo = strNo
        criteria.strType = "New"
        criteria.Duplicated = Duplicated
        Dim clsTxn As New clsNewSalesOrder(DBSetting)

        Dim dsMaster As DataSet = clsTxn.GetTransactionMaster(criteria)

        ' The controls and current-order fields change only when the master query returns at least
        ' one row.
        If dsMaster IsNot Nothing AndAlso dsMaster.Tables.Count > 0 AndAlso dsMaster.Tables(0).Rows.Count > 0 Then
            PopulateTxnMasterData(dsMaster)

            m_strCurSO = strNo
            m_intCurSerial = intRevTxnNo
            ' The revision is read after PopulateTxnMasterData has filled txtRevision.
            m_strCurRevision = txtRevision.Text.Trim

        End If

        Dim dsDetail As DataSet = clsTxn.GetTransactionDetail(criteria)

        ' When the order has no detail rows, the grid is rebound to the empty table.
        If dsDetail IsNot Nothing AndAlso dsDetail.Tables.Count > 0 Then
            ' Rows are numbered before the grid is bound to them.
            GiveNumberToEachMasterRow(dsDetail, m_intSerialCount)
            PopulateTxnDetailData(dsDetail)
        End If


        Dim dsAttachment As DataSet = clsTxn.GetTransactionAttachment(criteria)

        If dsAttachment IsNot Nothing AndAlso dsAttachment.Tables.Count > 0 AndAlso dsAttachment.Tables(0).Rows.Count > 0 Then
            ' A copy is kept so later edits to dtCurAttachmentTable do not change the query
            ' result.
            dtCurAttachmentTable = dsAttachment.Tables(0).Copy()
        Else
            ' Clears the previous order's attachments so they do not carry over.
            dtCurAttachmentTable.Rows.Clear()
        End If
        ' The link editor gets its own copy of the attachment table.
        RepopulateAttachmentlinkEdit(HyperLinkEditAttachment, dtCurAttachmentTable.Copy())

        PopulateConvertToInfo()


        clsTxn = Nothing

        glkSearchCustomer.Focus()

        ' Totals are recalculated last, after the detail grid has been rebound.
        CalculateNetAmount()

    End Sub

#End Region

#Region "Protected Sub PopulateTxnDetailData"

    ''' <summary>
    ''' The old tables are dropped, and a copy of the incoming detail table is stored under the name
    ''' "Detail".
    ''' </summary>
    Protected Sub PopulateTxnDetailData(ByVal dsDetail As DataSet)
        m_dsSalesOrderDetail.Tables.Clear()
        m_dsSalesOrderDetail.Tables.Add(dsDetail.Tables(0).Copy)
        m_dsSalesOrderDetail.Tables(0).TableName = "Detail"
        ' added this line to prevent the datatable from having rowstate = deleted when all data are deleted
        m_dsSalesOrderDetail.AcceptChanges()

        Dim dvDetail As DataView
        Dim dvmDetail As New DataViewManager(m_dsSalesOrderDetail)
        dvDetail = dvmDetail.CreateDataView(m_dsSalesOrderDetail.Tables(ResourcesSalesOrder.strDetailTableName))
        ' Clearing DataSource first makes the grid rebind fully to the new view.
        gc.DataSource = Nothing
        gc.DataSource = dvDetail
        gc.ForceInitialize()

        Dim objDataRow As DataRow
        ' Each remaining row's unit of measure is registered through AddUOMIntoHashTbl.
        For Each objDataRow In m_dsSalesOrderDetail.Tables(0).Rows
            If objDataRow.RowState <> DataRowState.Deleted Then
                AddUOMIntoHashTbl(objDataRow(ResourcesSalesOrder.strItemUOMFld).ToString())
            End If
        Next

        CalculateNetAmount()

    End Sub

#End Region

#Region "Protected Sub Cal_Line_Total (New Sales Order)"

    ''' <summary>
    ''' Despite their names, dblCurDisc holds the gross amount and dblCurTax holds the discount
    ''' amount. For example, quantity 2 at price 50 gives gross 100. A 10% discount gives 10. A 6%
    ''' tax rate gives 0.06 × 90 = 5.4, so net = 100 − 10 + 5.4 = 95.4.
    ''' </summary>
    Protected Sub Cal_Line_Total()

        Dim dblCurAmt As Double = 0.0
        Dim dblCurUnitPrice As Double = 0.0
        Dim dblCurDisc As Double = 0.0
        Dim dblCurTax As Double = 0.0
        Dim dblTax As Double = 0.0
        Dim dblNetAmount As Double = 0.0

        If gv.GetFocusedRowCellValue("Quantity").ToString <> String.Empty Then
            dblCurAmt = Common.GetDouble(gv.GetFocusedRowCellValue("Quantity"))
        End If

        If gv.GetFocusedRowCellValue("UnitPriceFld").ToString <> String.Empty Then
            dblCurUnitPrice = Common.GetDouble(gv.GetFocusedRowCellValue("UnitPriceFld"))
        End If

        dblCurDisc = dblCurAmt * dblCurUnitPrice

        If gv.GetFocusedRowCellValue("Discount").ToString <> String.Empty Then
            dblCurTax = Common.GetDouble(gv.GetFocusedRowCellValue("Discount")) / 100 * dblCurDisc
        End If

        If gv.GetFocusedRowCellValue("TaxSchemeFld").ToString <> String.Empty Then
            Dim dblTaxRate As Double = 0.0
            ' The rate comes from the tax scheme repository row whose key matches the focused
            ' row's tax scheme code.
            dblTaxRate = Common.GetDouble(RepTaxScheme.View.GetRowCellValue(RepTaxScheme.GetIndexByKeyValue(gv.GetFocusedDataRow()(ResourcesSalesOrder.strTaxSchemeCodeFld)), ResourcesSalesOrder.strRateFld))
            dblTax = (dblTaxRate / 100) * (dblCurDisc - dblCurTax)
        Else
            ' With no tax scheme, dblTax stays 0 and the row's TaxAmtFld is cleared.
            gv.GetDataRow(gv.FocusedRowHandle).Item("TaxAmtFld") = DBNull.Value
        End If

        dblNetAmount = dblCurDisc - dblCurTax + dblTax

        ' Results are written back only when both ShipDate and DueDate are filled. Otherwise the
        ' computed values are dropped and the totals are not recalculated.
        If Not (gv.GetFocusedRowCellValue("ShipDate").ToString = String.Empty) And Not (gv.GetFocusedRowCellValue("DueDate").ToString = String.Empty) Then
            ' The values are stored as strings. TxnBal starts equal to the line's net amount.
            gv.GetDataRow(gv.FocusedRowHandle).Item("CurTaxAmtFld") = dblTax.ToString
            gv.GetDataRow(gv.FocusedRowHandle).Item("NetAmount") = dblNetAmount.ToString
            gv.GetDataRow(gv.FocusedRowHandle).Item("TxnBal") = dblNetAmount.ToString
            CalculateNetAmount()
        End If

    End Sub

#End Region


End Class
