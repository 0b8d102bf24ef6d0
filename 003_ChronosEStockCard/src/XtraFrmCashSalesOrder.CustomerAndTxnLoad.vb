' These members of the cash sales order form add a customer from a dialog, add several inventory
' or service items from a search dialog, run the cash sale search and load a saved transaction
' into the form. GetTxnMasterRow drives the loading. It builds one criteria object from the chosen
' row's cash number and revision number, then fetches the master, detail and attachment data
' through clsNewCashSalesOrder. It passes the master data to PopulateTxnMasterData and the detail
' data to PopulateTxnDetailData. Those two copy the tables into the form-level datasets
' m_dsCashSalesOrderMaster and m_dsCashSalesOrderDetail and fill the controls. The net amount is
' recalculated once the data is in place.
#Region " Imports "

Imports System.Data
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting

Imports eStockCard.StaticValidation.clsValidation
Imports DevExpress.XtraEditors

#End Region

Partial Public Class XtraFrmCashSalesOrder
    Inherits XtraForm


#Region " Events & Methods "

    ''' <summary>
    ''' Opens the customer form as a modal dialog in add mode. Afterwards it reloads both customer
    ''' lookups and the sales-in-charge lookup, so a customer saved in the dialog can be picked
    ''' straight away.
    ''' </summary>
    Protected Sub AddNewCustomerOnFly()

        Dim LoadForm As XtraFrmCustomer
        Dim ds As New DataSet
        Dim DataR As DataRow

        ' The schema dataset supplies the columns. NewRow only builds a detached row with those
        ' columns, and the customer form receives it through FocusedRow.
        ds = LookupCustomerSchema(DBSetting, UserFullAccessRight)
        DataR = ds.Tables(0).NewRow()
        LoadForm = New XtraFrmCustomer
        LoadForm.StartPosition = FormStartPosition.CenterScreen

        With LoadForm
            .OriginalDs = ds
            .FocusedRow = DataR
            .TableMode = eTableMode.AddNew
            ' ShowDialog blocks until the customer form closes, so the dialog is disposed and the
            ' lookups reloaded only after the user is done. The dialog result is not checked, so
            ' the reload runs even when nothing was saved.
            .ShowDialog()
            .Dispose()
        End With

        LoadForm = Nothing
        ds.Dispose()
        ds = Nothing

        ' Both customer lookups are filled from the same DTsCustomer, so they list the same
        ' customers.
        PopulateCustomerLookup(DBSetting, UserFullAccessRight, glkCustomer, DTsCustomer, True)
        PopulateCustomerLookup(DBSetting, UserFullAccessRight, glkSearchCustomer, DTsCustomer, True)
        PopulateSalesInChargeLookup(DBSetting, UserFullAccessRight, glkSalesInCharge, DTsAgent)

    End Sub

    Private Sub ShowCustomizationFormToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Opens the layout control's runtime customization form, where the user can rearrange the
        ' layout items.
        lycMain.ShowCustomizationForm()

    End Sub

    ''' <summary>
    ''' Adds several inventory items to the grid in one step. The current item lookup value seeds
    ''' the search dialog. When the dialog reports success, its where clause is handed to
    ''' AddRecordIntoGrid, which adds the chosen items.
    ''' </summary>
    Private Sub cmdMultipleItem_Click(sender As Object, e As EventArgs) Handles cmdMultipleItem.Click

        ' Stays empty when the lookup has no value, so the search dialog opens without a starting
        ' code.
        Dim keycode As String = String.Empty
        Dim results As SearchItemResult

        If glkItem.EditValue IsNot Nothing Then
            keycode = glkItem.EditValue.ToString()
        End If

        results = XtraFrmSearchItem.SearchItemResults(keycode, True, ItemType.Inventory)

        If results.bStatus Then
            AddRecordIntoGrid(results.strWhereClause)

            ' The lookup is cleared and its NullText shows what was added. Picking only A1 shows
            ' "A1". Picking A1 and B2 shows "A1...". If no codes come back, NullText keeps its
            ' previous text.
            glkItem.EditValue = Nothing

            If results.arrItemCode.Count = 1 Then
                glkItem.Properties.NullText = results.arrItemCode.Item(0).ToString
            ElseIf results.arrItemCode.Count > 1 Then
                glkItem.Properties.NullText = results.arrItemCode.Item(0).ToString & "..."
            End If
        End If
    End Sub

    ''' <summary>
    ''' Works the same way as the multiple item button, but it searches ItemType.Services and uses
    ''' the glkServices lookup.
    ''' </summary>
    Private Sub CmdMultipleServices_Click(sender As Object, e As EventArgs) Handles cmdMultipleServices.Click

        Dim keycode As String = String.Empty
        Dim results As SearchItemResult

        If glkServices.EditValue IsNot Nothing Then
            keycode = glkServices.EditValue.ToString()
        End If

        results = XtraFrmSearchItem.SearchItemResults(keycode, True, ItemType.Services)

        If results.bStatus Then
            AddRecordIntoGrid(results.strWhereClause)

            glkServices.EditValue = Nothing

            If results.arrItemCode.Count = 1 Then
                glkServices.Properties.NullText = results.arrItemCode.Item(0).ToString
            ElseIf results.arrItemCode.Count > 1 Then
                glkServices.Properties.NullText = results.arrItemCode.Item(0).ToString & "..."
            End If
        End If
    End Sub

    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        Dim strSearchBy As String = cmbSearchBy.EditValue.ToString()

        ' Only the cash sale search, the one type the box lists (CASHSALES, as the status fill and
        ' the list row read it), is handled; any other choice in cmbSearchBy does nothing.
        If strSearchBy = CASHSALES Then
            GetCashSalesDetails(sender)
        End If
    End Sub

#End Region

#Region " Transaction Loading "

    ''' <summary>
    ''' Loads one saved cash sales order into the form. SelectedRow must contain fld_CashNo and
    ''' fld_TxnRevNo, and CInt needs fld_TxnRevNo to hold a number. Duplicated is passed into the
    ''' criteria unchanged. The same criteria object is used for all three fetches.
    ''' </summary>
    Protected Sub GetTxnMasterRow(ByVal SelectedRow As DataRow, Optional ByVal Duplicated As Boolean = False)
        Dim ds As DataSet
        Dim ds1 As DataSet
        Dim ds2 As DataSet
        Dim objTxn As clsNewCashSalesOrder
        Dim objGetTxn As clsNewCashSalesOrder.GetTxnCriteria
        Dim intRevTxnNo As Integer
        Dim strCashNo As String = SelectedRow.Item("fld_CashNo").ToString
        intRevTxnNo = CInt(SelectedRow.Item("fld_TxnRevNo"))

        objGetTxn = New clsNewCashSalesOrder.GetTxnCriteria
        With objGetTxn
            .intRevTxnNo = intRevTxnNo
            .strCashNo = strCashNo
            .strType = "CashSalesOrder"
            .Duplicated = Duplicated
        End With

        objTxn = New clsNewCashSalesOrder(DBSetting)

        ds = objTxn.GetTransactionMaster(objGetTxn)
        ' The form-level cash number, revision number and revision text are stored only when the
        ' master query returns at least one row. If it returns none, they keep their values from
        ' the previous load.
        If Not ds Is Nothing Then
            If ds.Tables.Count > 0 Then
                If ds.Tables(0).Rows.Count > 0 Then
                    PopulateTxnMasterData(ds)
                    m_strCashNo = strCashNo
                    m_intRevTxnNo = intRevTxnNo
                    ' Must follow PopulateTxnMasterData, because it reads txtRevision after that
                    ' method fills it from fld_Revision.
                    m_strRevNo = txtRevision.Text.Trim
                End If
            End If
        End If

        ' If the detail query returns no rows, the grid and m_dsCashSalesOrderDetail keep what
        ' they held before.
        ds1 = objTxn.GetTransactionDetail(objGetTxn, True)
        If Not ds1 Is Nothing Then
            If ds1.Tables.Count > 0 Then
                If ds1.Tables(0).Rows.Count > 0 Then
                    ' Runs on ds1 before the copy in PopulateTxnDetailData, so whatever it writes
                    ' for dgcDetailRowNo goes into the grid with the rows.
                    GiveNumberToEachMasterRow(ds1, dgcDetailRowNo)
                    PopulateTxnDetailData(ds1)
                End If
            End If
        End If

        ds2 = objTxn.GetTransactionAttachment(objGetTxn)

        ' Keeps a copy of the attachment table. When there are no attachments, the existing rows
        ' are cleared instead, so files from an earlier transaction are not shown. This relies on
        ' m_dtAttachment already existing.
        If Not ds2 Is Nothing AndAlso ds2.Tables.Count > 0 AndAlso ds2.Tables(0).Rows.Count > 0 Then
            m_dtAttachment = ds2.Tables(0).Copy
        Else
            m_dtAttachment.Rows.Clear()
        End If

        ' ShowAttachedFile receives its own copy, so it never works on m_dtAttachment directly.
        ShowAttachedFile(HyperLinkEditAttachment, m_dtAttachment.Copy)

        PopulateConvertToInfo()

        objTxn = Nothing

        glkSearchCustomer.Focus()

        ' Recalculates totals once all parts are loaded. When detail rows exist,
        ' PopulateTxnDetailData has already run this once.
        CalculateNetAmount()
    End Sub

    ''' <summary>
    ''' Replaces the form's detail table with a copy of dsDetail's first table and binds the grid to
    ''' a view of it. The copy is renamed "CashSalesOrderDetail" so the lookup by name below finds
    ''' it. AcceptChanges marks every row Unchanged, so later grid edits are tracked against the
    ''' loaded state.
    ''' </summary>
    Protected Sub PopulateTxnDetailData(ByVal dsDetail As DataSet)
        m_dsCashSalesOrderDetail.Tables.Clear()
        m_dsCashSalesOrderDetail.Tables.Add(dsDetail.Tables(0).Copy)
        m_dsCashSalesOrderDetail.Tables(0).TableName = "CashSalesOrderDetail"
        m_dsCashSalesOrderDetail.AcceptChanges()

        Dim dv As DataView
        Dim dvManager As New DataViewManager(m_dsCashSalesOrderDetail)
        dv = dvManager.CreateDataView(m_dsCashSalesOrderDetail.Tables("CashSalesOrderDetail"))

        ' Clearing DataSource first drops the old binding before the new view is attached.
        ' ForceInitialize makes the grid build its columns and rows at once.
        gc.DataSource = Nothing
        gc.DataSource = dv
        gc.ForceInitialize()

        Dim dr As DataRow

        ' Registers each row's UOM through AddUOMIntoHashTbl. AcceptChanges has just removed any
        ' Deleted rows, so the state check passes for every row here.
        For Each dr In m_dsCashSalesOrderDetail.Tables(0).Rows
            If dr.RowState <> DataRowState.Deleted Then
                AddUOMIntoHashTbl(dr("fld_UOM").ToString)
            End If
        Next

        CalculateNetAmount()
    End Sub

    ''' <summary>
    ''' Copies the master table and fills the controls from its first row only. For most fields, an
    ''' empty or blank value clears the control. A date field is set only when its value is
    ''' non-empty and passes IsDate, so a bad date leaves the control unchanged. EnableControl then
    ''' runs with the status just loaded.
    ''' </summary>
    Protected Sub PopulateTxnMasterData(ByVal dsMaster As DataSet)

        m_dsCashSalesOrderMaster.Tables.Clear()
        m_dsCashSalesOrderMaster.Tables.Add(dsMaster.Tables(0).Copy)

        If m_dsCashSalesOrderMaster.Tables.Count > 0 Then
            If m_dsCashSalesOrderMaster.Tables(0).Rows.Count > 0 Then
                Dim drMaster As DataRow
                drMaster = m_dsCashSalesOrderMaster.Tables(0).Rows(0)

                ' Unlike the later fields, the cash number is compared without Trim, so a value of
                ' only spaces is still copied.
                If Not drMaster.Item("fld_CashNo").ToString = String.Empty Then
                    txtTxnNo.Text = drMaster.Item("fld_CashNo").ToString
                Else
                    txtTxnNo.Text = String.Empty
                End If

                If Not drMaster.Item("fld_CustCode").ToString = String.Empty Then
                    glkCustomer.EditValue = drMaster.Item("fld_CustCode").ToString.Trim
                Else
                    glkCustomer.EditValue = Nothing
                    glkCustomer.EditValue = String.Empty
                End If

                If Not drMaster.Item("fld_AttentionTo").ToString.Trim = String.Empty Then
                    cboAttentionTo.EditValue = drMaster.Item("fld_AttentionTo").ToString.Trim
                Else
                    cboAttentionTo.EditValue = String.Empty
                End If
                If Not drMaster.Item("fld_FaxNo").ToString.Trim = String.Empty Then
                    txtFaxNo.Text = drMaster.Item("fld_FaxNo").ToString.Trim
                Else
                    txtFaxNo.Text = String.Empty
                End If

                If Not drMaster.Item("fld_CustTelNo").ToString.Trim = String.Empty Then
                    txtCustTelNo.Text = drMaster.Item("fld_CustTelNo").ToString.Trim
                Else
                    txtCustTelNo.Text = String.Empty
                End If

                If Not drMaster.Item("fld_MemoBillTo").ToString.Trim = String.Empty Then
                    MemoBilLTo.Text = drMaster.Item("fld_MemoBillTo").ToString.Trim
                Else
                    MemoBilLTo.Text = String.Empty
                End If

                If Not drMaster.Item("fld_CustPONo").ToString.Trim = String.Empty Then
                    txtCustPo.Text = drMaster.Item("fld_CustPONo").ToString.Trim
                Else
                    txtCustPo.Text = String.Empty
                End If

                If Not drMaster.Item("fld_TermDays").ToString.Trim = String.Empty Then
                    glkPaymentTerm.EditValue = drMaster.Item("fld_TermDays").ToString.Trim
                Else
                    glkPaymentTerm.EditValue = Nothing
                    glkPaymentTerm.EditValue = String.Empty
                End If

                If Not drMaster.Item("fld_AgentCode").ToString.Trim = String.Empty Then
                    glkSalesInCharge.EditValue = drMaster.Item("fld_AgentCode").ToString.Trim
                Else
                    glkSalesInCharge.EditValue = Nothing
                    glkSalesInCharge.EditValue = String.Empty
                End If

                If Not drMaster.Item("fld_Currency").ToString.Trim = String.Empty Then
                    glkCurrency.EditValue = drMaster.Item("fld_Currency").ToString.Trim
                Else
                    glkCurrency.EditValue = Nothing
                    glkCurrency.EditValue = String.Empty
                End If

                ' Date.Parse reads the string with the current culture, the same culture IsDate
                ' used to accept it.
                If Not drMaster.Item("fld_TxnDate").ToString.Trim = String.Empty Then
                    If IsDate(drMaster.Item("fld_TxnDate")) Then
                        dtTxnDate.EditValue = Date.Parse(drMaster.Item("fld_TxnDate").ToString)
                    End If
                End If


                If Not drMaster.Item("fld_DeliveryCharges").ToString.Trim = String.Empty Then
                    txtDeliveryCharges.Text = drMaster.Item("fld_DeliveryCharges").ToString.Trim
                Else
                    txtDeliveryCharges.Text = String.Empty
                End If
                If Not drMaster.Item("fld_Deposit").ToString.Trim = String.Empty Then
                    txtLessDeposit.Text = drMaster.Item("fld_Deposit").ToString.Trim
                Else
                    txtLessDeposit.Text = String.Empty
                End If
                If Not drMaster.Item("fld_NetCash").ToString.Trim = String.Empty Then
                    txtNetAmount.Text = drMaster.Item("fld_NetCash").ToString.Trim
                Else
                    txtNetAmount.Text = String.Empty
                End If

                If Not drMaster.Item("fld_TaxSchemeCode").ToString.Trim = String.Empty Then
                    ' Assigns the raw column value, not a trimmed string as the other lookups get.
                    glkTaxScheme.EditValue = drMaster.Item("fld_TaxSchemeCode")
                Else
                    glkTaxScheme.EditValue = String.Empty
                End If

                If Not drMaster.Item("fld_Tax").ToString.Trim = String.Empty Then
                    txtTxnTaxAmount.Text = drMaster.Item("fld_Tax").ToString.Trim
                Else
                    txtTxnTaxAmount.Text = String.Empty
                End If

                If Not drMaster.Item("fld_PriceSchemeID").ToString.Trim = String.Empty Then
                    glkPriceScheme.EditValue = drMaster.Item("fld_PriceSchemeID").ToString.Trim
                    glkPriceScheme.Focus()
                Else
                    ' With no stored price scheme, -1 is set as the lookup value. Both branches
                    ' then move focus to the price scheme lookup.
                    glkPriceScheme.EditValue = -1
                    glkPriceScheme.Focus()
                End If

                If Not drMaster.Item("fld_Status").ToString.Trim = String.Empty Then
                    txtStatus.Text = drMaster.Item("fld_Status").ToString.Trim
                Else
                    txtStatus.Text = String.Empty
                End If

                If Not drMaster.Item("fld_Revision").ToString.Trim = String.Empty Then
                    txtRevision.Text = drMaster.Item("fld_Revision").ToString.Trim
                Else
                    txtRevision.Text = String.Empty
                End If
                If Not drMaster.Item("fld_DeliveryReqDate").ToString.Trim = String.Empty Then
                    If IsDate(drMaster.Item("fld_DeliveryReqDate")) Then
                        dtpReqDelivery.EditValue = Date.Parse(drMaster.Item("fld_DeliveryReqDate").ToString)
                    End If
                Else
                    ' A blank requested delivery date defaults to today. A non-blank value that is
                    ' not a date leaves the control unchanged.
                    dtpReqDelivery.EditValue = Today
                End If

                If Not drMaster.Item("fld_ShipSameBill").ToString.Trim = String.Empty Then
                    ' CBool needs fld_ShipSameBill to hold a value convertible to Boolean, such as
                    ' True, False or a number.
                    ChkShipSameBill.Checked = CBool(drMaster.Item("fld_ShipSameBill"))
                Else
                    ChkShipSameBill.Checked = False
                End If

                ' Reserve columns
                txtReserveCol1.Text = drMaster.Item("fld_ReserveCol1").ToString
                ' Reserve columns 1 to 8 are copied without Trim. A DBNull value gives an empty
                ' string.
                txtReserveCol2.Text = drMaster.Item("fld_ReserveCol2").ToString
                txtReserveCol3.Text = drMaster.Item("fld_ReserveCol3").ToString
                txtReserveCol4.Text = drMaster.Item("fld_ReserveCol4").ToString
                txtReserveCol5.Text = drMaster.Item("fld_ReserveCol5").ToString
                txtReserveCol6.Text = drMaster.Item("fld_ReserveCol6").ToString
                txtReserveCol7.Text = drMaster.Item("fld_ReserveCol7").ToString
                txtReserveCol8.Text = drMaster.Item("fld_ReserveCol8").ToString

                If Not drMaster.Item("fld_ReserveCol9").ToString.Trim = String.Empty Then
                    If IsDate(drMaster.Item("fld_ReserveCol9")) Then
                        dtpReserveCol9.EditValue = Date.Parse(drMaster.Item("fld_ReserveCol9").ToString)
                    End If
                End If

                If Not drMaster.Item("fld_ReserveCol10").ToString.Trim = String.Empty Then
                    If IsDate(drMaster.Item("fld_ReserveCol10")) Then
                        dtpReserveCol10.EditValue = Date.Parse(drMaster.Item("fld_ReserveCol10").ToString)
                    End If
                End If

                If Not drMaster.Item("fld_ReserveCol11").ToString.Trim = String.Empty Then
                    ' The numeric reserve columns 11 to 14 are set only when IsNumeric accepts the
                    ' text. Otherwise the spin editor keeps its current value.
                    If IsNumeric(drMaster.Item("fld_ReserveCol11").ToString) Then
                        spnReserveCol11.EditValue = Common.GetDouble(drMaster.Item("fld_ReserveCol11").ToString)
                    End If
                End If

                If Not drMaster.Item("fld_ReserveCol12").ToString.Trim = String.Empty Then
                    If IsNumeric(drMaster.Item("fld_ReserveCol12").ToString) Then
                        spnReserveCol12.EditValue = Common.GetDouble(drMaster.Item("fld_ReserveCol12").ToString)
                    End If
                End If

                If Not drMaster.Item("fld_ReserveCol13").ToString.Trim = String.Empty Then
                    If IsNumeric(drMaster.Item("fld_ReserveCol13").ToString) Then
                        spnReserveCol13.EditValue = Common.GetDouble(drMaster.Item("fld_ReserveCol13").ToString)
                    End If
                End If

                If Not drMaster.Item("fld_ReserveCol14").ToString.Trim = String.Empty Then
                    If IsNumeric(drMaster.Item("fld_ReserveCol14").ToString) Then
                        spnReserveCol14.EditValue = Common.GetDouble(drMaster.Item("fld_ReserveCol14").ToString)
                    End If
                End If

                If Not drMaster.Item("fld_ReserveCol15").ToString.Trim = String.Empty Then
                    ' Reserve column 15 is trimmed and placed in a memo editor through EditValue
                    ' rather than Text.
                    MemoReserveCol15.EditValue = drMaster.Item("fld_ReserveCol15").ToString.Trim
                Else
                    MemoReserveCol15.EditValue = String.Empty
                End If


                If Not drMaster.Item("fld_Remark").ToString.Trim = String.Empty Then
                    MemoRemark.Text = drMaster.Item("fld_Remark").ToString.Trim
                Else
                    MemoRemark.Text = String.Empty
                End If

                drMaster = Nothing
                ' Must stay last, because it takes the status from txtStatus, which is filled
                ' above from fld_Status.
                EnableControl(txtStatus.Text)
            End If
        End If

    End Sub

#End Region

End Class
