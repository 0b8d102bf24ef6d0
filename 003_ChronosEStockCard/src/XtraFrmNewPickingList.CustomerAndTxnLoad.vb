' Loads a selected picking-list row into the form and handles several toolbar buttons.
' GetTxnMasterRow builds one criteria object with the type fixed to "Approved" and uses it to
' fetch master, detail and attachment data sets through clsNewSalesPicking. It passes the master
' to PopulateTxnMasterData, which fills the header editors, and the detail to
' PopulateTxnDetailData, which rebinds the grid. The fields m_strPickingNo, m_iRevisionAllowed and
' m_strRevision are updated only when the master query returns a row. AddNewCustomerOnFly opens
' the customer form modally and then reloads the customer and sales-in-charge lookups.
Imports Chronos.Shared.clsUtilities

Partial Public Class XtraFrmNewPickingList
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Holds one copy of the loaded master table, because PopulateTxnMasterData clears it before
    ''' adding the new copy.
    ''' </summary>
    Private m_dsMaster As New DataSet
    Private m_dsSalesInCharge As DataSet
    ''' <summary>
    ''' Shared by both customer lookups, the editing one and the search one, and refilled by each of
    ''' them.
    ''' </summary>
    Private m_dsCustomerLookup As DataSet
    Private m_iRevisionAllowed As Integer
    Dim m_strPickingNo As String
    Dim m_strRevision As String
    ''' <summary>The picking list's attachments as the save keeps them (mdtAttachment), under the name the list row's load reads.</summary>
    Private Property dtAttachment As DataTable
        Get
            Return mdtAttachment
        End Get
        Set(ByVal value As DataTable)
            mdtAttachment = value
        End Set
    End Property
    ''' <summary>
    ''' Starting number handed to GiveNumberToEachMasterRow; it is reset to 1 on every load.
    ''' </summary>
    Private m_intTtlRecord As Integer

    ''' <summary>
    ''' Opens the customer form with a blank row built from the customer schema. After the dialog
    ''' closes, disposes the form and the data set, then reloads both customer lookups and the
    ''' sales-in-charge lookup, so a customer saved in the dialog can be picked at once.
    ''' </summary>
    Protected Sub AddNewCustomerOnFly()
        Dim dsCustomer As New DataSet
        Dim frmCustomer As XtraFrmCustomer

        dsCustomer = LookupCustomerSchema(UserProfile.DBSetting, UserProfile.UserId)
        ' The new row is created from the schema table but not added to it; the customer form
        ' receives it as FocusedRow together with the data set.
        Dim dr As DataRow = dsCustomer.Tables(0).NewRow
        frmCustomer = New XtraFrmCustomer
        frmCustomer.StartPosition = FormStartPosition.CenterScreen
        frmCustomer.OriginalDs = dsCustomer
        frmCustomer.FocusedRow = dr
        frmCustomer.TableMode = "True"

        ' ShowDialog blocks, so the disposal and lookup refresh below run only after the customer
        ' form is closed.
        frmCustomer.ShowDialog()
        frmCustomer.Dispose()
        frmCustomer = Nothing
        dsCustomer.Dispose()
        dsCustomer = Nothing

        'refresh the lookup customer data source again
        Call PopulateCustomerLookup(UserProfile.DBSetting, UserProfile.UserId, glkCustomer, m_dsCustomerLookup, True)

        'refresh the search <by customer> data source
        Call PopulateCustomerLookup(UserProfile.DBSetting, UserProfile.UserId, glkSearchCustomer, m_dsCustomerLookup, True)
        ' Sales-in-charge uses its own data set, m_dsSalesInCharge, not the customer lookup set.
        Call PopulateSalesInChargeLookup(UserProfile.DBSetting, UserProfile.UserId, glkSalesInCharge, m_dsSalesInCharge)
    End Sub
    ''' <summary>
    ''' Opens the layout customization form of lycMain so the user can rearrange the form's layout
    ''' items at run time.
    ''' </summary>
    Private Sub cmdShowCustForm_Click(sender As Object, e As EventArgs) Handles cmdShowCustForm.Click
        lycMain.ShowCustomizationForm()
    End Sub

    ''' <summary>
    ''' Opens the item search with multi-select on and inventory items only, passing the current
    ''' item value as the search text. If the user confirms, rows are added to the grid from the
    ''' returned where clause.
    ''' </summary>
    Private Sub cmdMultipleItem_Click(sender As Object, e As EventArgs) Handles cmdMultipleItem.Click
        Dim frmSearchItem As SearchItemResult
        Dim strWhere As String = String.Empty
        If glkItem.EditValue IsNot Nothing Then
            strWhere = glkItem.EditValue.ToString
        End If

        frmSearchItem = XtraFrmSearchItem.SearchItemResults(strWhere, True, ItemType.Inventory)
        If frmSearchItem.bStatus = True Then
            AddRecordIntoGridByItem(frmSearchItem.strWhereClause)
            ' Clearing the value makes the editor show its NullText. For example, one chosen code
            ' "A1" shows "A1", and codes "A1" and "B2" show "A1...". With zero codes the earlier
            ' NullText stays.
            glkItem.EditValue = Nothing
            'Added on 4/5/2011, set nulltext to the latest item code selected
            If frmSearchItem.arrItemCode.Count = 1 Then
                glkItem.Properties.NullText = frmSearchItem.arrItemCode(0).ToString
            ElseIf frmSearchItem.arrItemCode.Count > 1 Then
                glkItem.Properties.NullText = frmSearchItem.arrItemCode(0).ToString & "..."
            End If
        End If

    End Sub

    ''' <summary>
    ''' Dispatches on the exact caption text of cmbSearchBy. Any other value does nothing. The
    ''' clicked control is passed on as sender.
    ''' </summary>
    Private Sub cmdSearch_Click(sender As Object, e As EventArgs) Handles cmdSearch.Click
        Dim strBy As String = cmbSearchBy.EditValue.ToString
        Select Case strBy
            Case "By Sales Orders"
                Call GetSalesDetails(sender)
            Case "By Sales Pickings"
                Call GetSalesPickings(sender)
        End Select
    End Sub

    ''' <summary>
    ''' Loads the master first, then the detail and the attachments using the same criteria. The
    ''' detail and the attachments are fetched even when the master is empty. Finally it refreshes
    ''' the attachment link and the conversion info and puts focus on the customer lookup.
    ''' </summary>
    Protected Sub GetTxnMasterRow(ByVal SelectedRow As DataRow)
        Dim dsMaster As DataSet
        Dim dsDetail As DataSet
        Dim dsAttachment As DataSet
        Dim objTxn As clsNewSalesPicking

        Dim strPickingNo As String = SelectedRow("PickingNo").ToString
        ' The rev column must convert to Integer; the same number is used as the fetch revision
        ' and recorded as m_iRevisionAllowed.
        Dim intRevTxnNo As Integer = SelectedRow("rev")
        Dim strSONO As String = SelectedRow("SONO").ToString
        Dim strType As String
        Dim GTMArg As New clsNewSalesPicking.GetTxnCriteria
        GTMArg.intRevTxnNo = intRevTxnNo
        GTMArg.strPickingNo = strPickingNo
        GTMArg.strSONO = strSONO
        '------------------------------------------
        strType = "Approved"
        GTMArg.strType = strType
        '------------------------------------------

        objTxn = New clsNewSalesPicking(UserProfile.DBSetting)

        dsMaster = objTxn.GetTransactionMaster(GTMArg)
        If Not dsMaster Is Nothing AndAlso dsMaster.Tables.Count > 0 AndAlso dsMaster.Tables(0).Rows.Count > 0 Then
            PopulateTxnMasterData(dsMaster)
            m_strPickingNo = strPickingNo
            m_iRevisionAllowed = intRevTxnNo
            ' Read back from txtRevision after PopulateTxnMasterData has filled it, so it holds
            ' the trimmed revision text of the master row, not intRevTxnNo.
            m_strRevision = txtRevision.Text.Trim
        End If

        dsDetail = objTxn.GetTransactionDetail(GTMArg)

        If Not dsDetail Is Nothing AndAlso dsDetail.Tables.Count > 0 AndAlso dsDetail.Tables(0).Rows.Count > 0 Then
            ' Restarts row numbering at 1 for each load, so numbers do not continue from a
            ' previous picking.
            m_intTtlRecord = 1
            Call GiveNumberToEachMasterRow(dsDetail, m_intTtlRecord)
            Call PopulateTxnDetailData(dsDetail)
        Else
            ClearGridDetail()

        End If
        '-----now get attachment---------------
        dsAttachment = objTxn.GetTransactionAttachment(GTMArg)

        If Not dsAttachment Is Nothing AndAlso dsAttachment.Tables.Count > 0 AndAlso dsAttachment.Tables(0).Rows.Count > 0 Then
            ' Copy makes dtAttachment independent of the data set returned by
            ' GetTransactionAttachment.
            dtAttachment = dsAttachment.Tables(0).Copy
        Else
            dtAttachment.Rows.Clear()

        End If
        ' The attachment control receives its own copy rather than dtAttachment itself.
        Call PopulateAttachment(HyperLinkEditAttachment, dtAttachment.Copy)
        'Populate order conversion information
        Call PopulateConvertToInfo()
        objTxn = Nothing
        glkCustomer.Focus()
    End Sub
    ''' <summary>
    ''' Replaces the contents of m_dsSalesPickingDetail with a copy of the first detail table
    ''' renamed "Master" and binds the grid to a DataView over it. It then registers each row's UOM
    ''' and applies the column formats.
    ''' </summary>
    Protected Sub PopulateTxnDetailData(ByVal dsDetail As DataSet)
        Dim dv As DataView
        Dim dvm As DataViewManager

        m_dsSalesPickingDetail.Tables.Clear()
        m_dsSalesPickingDetail.Tables.Add(dsDetail.Tables(0).Copy)
        m_dsSalesPickingDetail.Tables(0).TableName = "Master"

        ' AcceptChanges marks the copied rows Unchanged, so later change tracking reflects only
        ' the user's edits.
        m_dsSalesPickingDetail.AcceptChanges()

        dvm = New DataViewManager(m_dsSalesPickingDetail)
        dv = dvm.CreateDataView(m_dsSalesPickingDetail.Tables("Master"))

        ' Detaching first drops the old view before the new one is bound. ForceInitialize sets the
        ' grid up before the column formatting at the end.
        gc.DataSource = Nothing
        gc.DataSource = dv
        gc.ForceInitialize()

        For Each rowDetail As DataRow In m_dsSalesPickingDetail.Tables(0).Rows
            If Not rowDetail.RowState = DataRowState.Deleted Then
                AddUOMIntoHashTbl(rowDetail("UOM").ToString)
            End If
        Next
        AddFormatToGridColumn()
    End Sub

    ''' <summary>
    ''' Copies the first master table into m_dsMaster and writes row 0 into the header editors field
    ''' by field. Most text fields are trimmed, and a blank value clears the editor. Ends with
    ''' EnableControl on the status text; nothing happens when the table has no rows.
    ''' </summary>
    Protected Sub PopulateTxnMasterData(ByVal dsMaster As DataSet)
        Dim DR As DataRow
        m_dsMaster.Tables.Clear()
        m_dsMaster.Tables.Add(dsMaster.Tables(0).Copy)

        If m_dsMaster.Tables.Count > 0 AndAlso m_dsMaster.Tables(0).Rows.Count > 0 Then
            '======SO No=========================================
            DR = m_dsMaster.Tables(0).Rows(0)
            ' The SO number is neither trimmed for the test nor for display, unlike most fields
            ' below.
            If Not DR("SONO").ToString = "" Then
                txtSoNo.Text = DR("SONO").ToString
            Else
                txtSoNo.Text = String.Empty
            End If
            '==== For Quotation No=============================
            If m_dsMaster.Tables(0).Columns.Contains("TxnNo") Then
                If Not DR(clsNewSalesPicking.cTYPE_TXNNO).ToString = "" Then
                    txtTxnNo.Text = DR(clsNewSalesPicking.cTYPE_TXNNO).ToString
                Else
                    txtTxnNo.Text = String.Empty
                End If
            End If
            '=============================================
            'Customer code
            If Not DR("CustCode").ToString = "" Then
                glkCustomer.EditValue = DR("CustCode").ToString.Trim
            Else
                glkCustomer.EditValue = Nothing
                glkCustomer.EditValue = String.Empty
            End If
            If Not DR("AttentionTo").ToString.Trim = "" Then
                cboAttentionTo.EditValue = DR("AttentionTo").ToString.Trim
            Else
                cboAttentionTo.EditValue = String.Empty
            End If
            If Not DR("FaxNo").ToString.Trim = "" Then
                txtFaxNo.Text = DR("FaxNo").ToString.Trim
            Else
                txtFaxNo.Text = String.Empty
            End If
            If Not DR("CustTelNo").ToString.Trim = "" Then
                txtCustTelNo.Text = DR("CustTelNo").ToString.Trim
            Else
                txtCustTelNo.Text = String.Empty
            End If
            If Not DR("BillAddr").ToString.Trim = "" Then
                MemoBillto.Text = DR("BillAddr").ToString.Trim
            Else
                MemoBillto.Text = String.Empty
            End If

            If Not DR("CustPO").ToString.Trim = "" Then
                txtCustPo.Text = DR("CustPO").ToString.Trim
            Else
                txtCustPo.Text = String.Empty
            End If
            If Not DR("PaymentTerms").ToString.Trim = "" Then
                glkPaymentTerm.EditValue = DR("PaymentTerms").ToString.Trim
            Else
                glkPaymentTerm.EditValue = Nothing
                glkPaymentTerm.EditValue = String.Empty
            End If
            If Not DR("SalesInCharge").ToString.Trim = "" Then
                glkSalesInCharge.EditValue = DR("SalesInCharge").ToString.Trim
            Else
                glkSalesInCharge.EditValue = Nothing
                glkSalesInCharge.EditValue = String.Empty
            End If

            If Not DR("CurrencyCode").ToString.Trim = "" Then
                glkCurrency.EditValue = DR("CurrencyCode").ToString.Trim
            Else
                glkCurrency.EditValue = Nothing
                glkCurrency.EditValue = String.Empty
            End If

            ' The date is set only when it parses. For a blank or unparseable value, dtTxnDate
            ' keeps whatever an earlier load put there.
            If Not DR("TxnDate").ToString.Trim = "" AndAlso IsDate(DR("TxnDate")) Then
                dtTxnDate.EditValue = DateTime.Parse(DR("TxnDate").ToString)
            End If

            If Not DR("OperationTaskCode").ToString.Trim = "" Then
                ' The test trims, but the code is assigned untrimmed.
                glkOperationTask.EditValue = DR("OperationTaskCode").ToString
            Else
                glkOperationTask.EditValue = Nothing
                glkOperationTask.EditValue = String.Empty
            End If
            If Not DR("Status").ToString.Trim = "" Then
                txtStatus.Text = DR("Status").ToString.Trim
            Else
                txtStatus.Text = String.Empty
            End If
            'Revision
            If Not DR(clsNewSalesPicking.cTYPE_REV).ToString.Trim = "" Then
                txtRevision.Text = DR(clsNewSalesPicking.cTYPE_REV).ToString.Trim
            Else
                txtRevision.Text = String.Empty
            End If

            ' The blank check uses the literal column "PriorityCode", while the value is read
            ' through cTYPE_PRIORITYCODE and GetString.
            If Not DR("PriorityCode").ToString.Trim = "" Then
                glkPriority.EditValue = GetString(DR(clsNewSalesPicking.cTYPE_PRIORITYCODE))
            Else
                glkPriority.EditValue = String.Empty
            End If
            'Bill To
            If Not DR(clsNewSalesPicking.cTYPE_SAMEBILL).ToString.Trim = "" Then
                ' The stored value is assigned straight to Checked, so it must convert to Boolean;
                ' a blank value gives False.
                ChkShipSameBill.Checked = DR(clsNewSalesPicking.cTYPE_SAMEBILL)
            Else
                ChkShipSameBill.Checked = False
            End If

            ' Reserve columns 1 to 8 are copied untrimmed with no blank check; DBNull becomes an
            ' empty string.
            txtReserveCol1.Text = DR(clsNewSalesPicking.cTYPE_COL1).ToString
            txtReserveCol2.Text = DR(clsNewSalesPicking.cTYPE_COL2).ToString
            txtReserveCol3.Text = DR(clsNewSalesPicking.cTYPE_COL3).ToString
            txtReserveCol4.Text = DR(clsNewSalesPicking.cTYPE_COL4).ToString
            txtReserveCol5.Text = DR(clsNewSalesPicking.cTYPE_COL5).ToString
            txtReserveCol6.Text = DR(clsNewSalesPicking.cTYPE_COL6).ToString
            txtReserveCol7.Text = DR(clsNewSalesPicking.cTYPE_COL7).ToString
            txtReserveCol8.Text = DR(clsNewSalesPicking.cTYPE_COL8).ToString

            ' Like TxnDate, reserve dates 9 and 10 are updated only when parseable, otherwise the
            ' previous value stays.
            If Not DR(clsNewSalesPicking.cTYPE_COL9).ToString.Trim = "" AndAlso IsDate(DR(clsNewSalesPicking.cTYPE_COL9)) Then
                dtpReserveCol9.EditValue = DateTime.Parse(DR(clsNewSalesPicking.cTYPE_COL9).ToString)
            End If
            If Not DR(clsNewSalesPicking.cTYPE_COL10).ToString.Trim = "" AndAlso IsDate(DR(clsNewSalesPicking.cTYPE_COL10)) Then
                dtpReserveCol10.EditValue = DateTime.Parse(DR(clsNewSalesPicking.cTYPE_COL10).ToString)
            End If
            ' Numeric reserves are set only when IsNumeric passes. For example, "12.5" becomes
            ' 12.5 through GetDouble, while "abc" leaves the spin editor unchanged.
            If Not DR(clsNewSalesPicking.cTYPE_COL11).ToString.Trim = "" AndAlso IsNumeric(DR(clsNewSalesPicking.cTYPE_COL11).ToString) Then
                spnReserveCol11.EditValue = GetDouble(DR(clsNewSalesPicking.cTYPE_COL11).ToString)
            End If
            If Not DR(clsNewSalesPicking.cTYPE_COL12).ToString.Trim = "" AndAlso IsNumeric(DR(clsNewSalesPicking.cTYPE_COL12).ToString) Then
                spnReserveCol12.EditValue = GetDouble(DR(clsNewSalesPicking.cTYPE_COL12).ToString)
            End If
            If Not DR(clsNewSalesPicking.cTYPE_COL13).ToString.Trim = "" AndAlso IsNumeric(DR(clsNewSalesPicking.cTYPE_COL13).ToString) Then
                spnReserveCol13.EditValue = GetDouble(DR(clsNewSalesPicking.cTYPE_COL13).ToString)
            End If
            If Not DR(clsNewSalesPicking.cTYPE_COL14).ToString.Trim = "" AndAlso IsNumeric(DR(clsNewSalesPicking.cTYPE_COL14).ToString) Then
                spnReserveCol14.EditValue = GetDouble(DR(clsNewSalesPicking.cTYPE_COL14).ToString)
            End If

            If Not DR(clsNewSalesPicking.cTYPE_COL15).ToString.Trim = "" Then
                MemoReserveCol15.EditValue = DR(clsNewSalesPicking.cTYPE_COL15).ToString.Trim
            Else
                MemoReserveCol15.EditValue = String.Empty
            End If
            'remark
            If Not DR(clsNewSalesPicking.cTYPE_REMARK).ToString.Trim = "" Then
                MemoRemark.Text = DR(clsNewSalesPicking.cTYPE_REMARK).ToString.Trim
            Else
                MemoRemark.Text = String.Empty
            End If

            DR = Nothing
            ' Reached only when a master row existed, so the editors' enabled state follows the
            ' loaded status text.
            EnableControl(txtStatus.Text)
        End If
    End Sub

End Class
