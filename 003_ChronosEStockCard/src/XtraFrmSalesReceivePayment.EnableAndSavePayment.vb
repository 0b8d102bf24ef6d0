' Drives the edit state and save path of the sales receive-payment form. EnableControl maps a
' document status to button states and hands field locking to EnableEntry. IsSavedSalesInvoiceOK
' validates the input and gathers the master row, the revision row and the ticked grid rows into a
' clsNewSalesReceivePayment object. It saves that object, then copies the returned numbers into
' strPreTxnNo, intPreRevTxnNo and strPreRevisionNo. ContructValueForRevDetail and
' UpdateBackTOLHSList read those shared fields, so the save must set them before the lookup and
' search lists are refreshed. CallIsSaveSalesInvoiceOK wraps the save with the user message and
' the customer statement entry.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Base
Imports System.Data.SqlClient
Imports System.Drawing.Color

Partial Public Class XtraFrmSalesReceivePayment
    Inherits DevExpress.XtraEditors.XtraForm

#Region "methods"
    ''' <summary>
    ''' Fills every lookup editor from m_MasterDB. The customer list is loaded twice, into
    ''' glkCustomer and into the detail-side glkCust, each with its own backing data field and a
    ''' different final flag.
    ''' </summary>
    Protected Sub BindLookupToGrid()
        'Populate Bank Name Lookup    
        Call PopulateBankNameLookup(m_MasterDB, m_intCompanyID, Me.glkBankName)

        'Populate Payment Type
        Call PopulatePaymentTypeLookup(m_MasterDB, Me.glkPayType)

        'Populate Customer Lookup
        Call PopulateCustomerLookup(m_MasterDB, m_intCompanyID, Me.glkCustomer, Me.m_CustomerLookupData, True)

        'Populate llkPayNo for grid view
        Call PopulateSalesReceivePayLookup(m_MasterDB, m_intCompanyID, Me.glkPayNo)

        'Populate Customer Lookup for RHS dataset
        Call PopulateCustomerLookup(m_MasterDB, m_intCompanyID, Me.glkCust, Me.m_CustomerLookupDataForDetail, False)

        'Populate Currency Lookup
        Call PopulateCurrencyLookup(m_MasterDB, Me.glkCurrency)
    End Sub

    ''' <summary>
    ''' Blanks only the remark and the summary amount boxes; grid rows and header fields keep their
    ''' values.
    ''' </summary>
    Protected Sub ClearTxn()
        Me.MemoRemark.Text = String.Empty
        Me.txtLessCredit.Text = String.Empty
        Me.txtNetAmount.Text = String.Empty
        Me.txtReceiveAmt.Text = String.Empty
        Me.txtDueAmt.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Lock = True enables the fields and Lock = False disables them. Status matters only when it
    ''' is "Final", which then also disables the revision box, the customer form button and the
    ''' clear button after Lock has set them.
    ''' </summary>
    Protected Sub EnableEntry(ByVal Lock As Boolean, ByVal Status As String)
        Me.glkCustomer.Enabled = Lock
        Me.cmdCustomerFilter.Enabled = Lock

        Me.cboAttentionTo.Enabled = Lock
        Me.txtCustTelNo.Enabled = Lock

        Me.txtFaxNo.Enabled = Lock
        Me.MemoBillTo.Enabled = Lock

        Me.glkBankName.Enabled = Lock
        Me.glkPayType.Enabled = Lock
        Me.txtCheqRefNo.Enabled = Lock
        Me.MemoRemark.Enabled = Lock
        Me.txtRevision.Enabled = Lock
        ' The currency editor is read-only in every state, whatever Lock is.
        Me.glkCurrency.Properties.ReadOnly = True
        If Status = "Final" Then
            Me.txtRevision.Enabled = False
            Me.cmdShowCustForm.Enabled = False
            Me.cmdClear.Enabled = False
        End If
        Me.dtTxnDate.Enabled = Lock

        'Other
        Me.txtReserveCol1.Enabled = Lock
        Me.txtReserveCol2.Enabled = Lock
        Me.txtReserveCol3.Enabled = Lock
        Me.txtReserveCol4.Enabled = Lock
        Me.txtReserveCol5.Enabled = Lock
        Me.txtReserveCol6.Enabled = Lock
        Me.txtReserveCol7.Enabled = Lock
        Me.txtReserveCol8.Enabled = Lock

        'Dropdown
        Me.dtTxnDate.Enabled = Lock
        Me.dtpReserveCol10.Enabled = Lock
        Me.spnReserveCol11.Enabled = Lock
        Me.spnReserveCol12.Enabled = Lock
        Me.spnReserveCol11.Enabled = Lock
        Me.spnReserveCol12.Enabled = Lock

        'Other
        Me.MemoReserveCol15.Enabled = Lock

        'Grid
        Me.gv.OptionsBehavior.Editable = Lock
        Me.cmdAutoFill.Enabled = Lock

        'Summary panel
        Me.txtLessCredit.Enabled = Lock
        Me.txtNetAmount.Enabled = Lock
        Me.txtDueAmt.Enabled = Lock
        Me.MemoRemark.Enabled = Lock
        Me.txtReceiveAmt.Enabled = Lock

        ' When enabled, the ReceiveAmount column is opened for editing so a received figure can be
        ' typed per invoice row.
        If Lock = True Then
            Me.gv.Columns("ReceiveAmount").OptionsColumn.ReadOnly = False
        Else
            Me.gv.Columns("InvoiceNo").OptionsColumn.ReadOnly = True
        End If
    End Sub

    ''' <summary>
    ''' Sets the command buttons for a status, then calls EnableEntry for the fields. For example,
    ''' "Process" disables save, void and confirm and locks all entry, while "Final" keeps save and
    ''' void on with entry unlocked. Any unrecognised status, including an empty one, falls to Case
    ''' Else, which allows saving but not printing, voiding or confirming.
    ''' </summary>
    Protected Sub EnableControl(ByVal Status As String)
        Select Case Status
            Case "New"
                Me.cmdVoid.Enabled = True
                Me.cmdSave.Enabled = True
                Me.cmdPrint.Enabled = True
                Me.cmdEditDoc.Enabled = False
                Me.cmdConfirm.Enabled = True

                Call EnableOrDisableIfSONOExists()
                Call EnableEntry(True, Status)

            Case "Process"
                Me.cmdVoid.Enabled = False
                Me.cmdSave.Enabled = False
                Me.cmdPrint.Enabled = True
                Me.cmdEditDoc.Enabled = True
                Me.lycConfirm.Control.Enabled = False
                Me.cmdConfirm.Enabled = False
                Call EnableEntry(False, Status)

            Case "Final"
                Me.cmdVoid.Enabled = True
                Me.cmdSave.Enabled = True
                Me.cmdPrint.Enabled = True
                Me.cmdConfirm.Enabled = False
                Call EnableEntry(True, Status)
                ' After unlocking, a Final document also gets the grid column formatting applied
                ' again.
                Call AddFormatToGridColumn()

            Case "Amend", "Review"
                Me.cmdVoid.Enabled = False
                Me.cmdSave.Enabled = False
                Me.cmdEditDoc.Enabled = True
                Me.cmdPrint.Enabled = True
                Me.cmdConfirm.Enabled = False
                Call EnableEntry(False, Status)

            Case "OverWrite"
                Me.cmdVoid.Enabled = False
                Me.cmdSave.Enabled = False
                Me.cmdEditDoc.Enabled = False
                Me.cmdPrint.Enabled = True
                Me.cmdConfirm.Enabled = False
                ' Passes "New" rather than "OverWrite", so EnableEntry locks every field and skips
                ' the Final-only branch; cmdShowCustForm and cmdClear keep whatever state they
                ' had.
                Call EnableEntry(False, "New")

            Case Else
                Me.cmdVoid.Enabled = False
                Me.cmdSave.Enabled = True
                Me.cmdPrint.Enabled = False
                Me.cmdEditDoc.Enabled = False
                Me.cmdConfirm.Enabled = False

                Call EnableOrDisableIfSONOExists()
                Call EnableEntry(True, Status)

        End Select

    End Sub
    ''' <summary>
    ''' Builds the left-hand search table on first use, with five untyped columns, and binds it to
    ''' gcSearch through a DataViewManager view.
    ''' </summary>
    Protected Sub CreateLHSGridTableStyle()
        If m_dsSearch Is Nothing Then
            m_dsSearch = New DataSet
        End If
        If Me.m_dsSearch.Tables.Count = 0 Then
            'create the datatable
            Me.m_dsSearch.Tables.Add("SearchTable")
            'create the datacolumn
            Me.m_dsSearch.Tables("SearchTable").Columns.Add("Recno")
            Me.m_dsSearch.Tables("SearchTable").Columns.Add("TxnNo")
            Me.m_dsSearch.Tables("SearchTable").Columns.Add("Status")
            Me.m_dsSearch.Tables("SearchTable").Columns.Add("Date")
            Me.m_dsSearch.Tables("SearchTable").Columns.Add("RevTxnNo")
        End If
        Dim dv As DataView
        Dim dvManager As DataViewManager = New DataViewManager(m_dsSearch)
        dv = dvManager.CreateDataView(m_dsSearch.Tables(0))
        Me.gcSearch.DataSource = dv
        ' ForceInitialize makes the grid create its columns from the data source now, so the
        ' caption lookups by field name below can find them.
        Me.gcSearch.ForceInitialize()
        Me.gvSearch.Columns("Recno").Caption = "Rec No"
        Me.gvSearch.Columns("TxnNo").Caption = "Txn No"
        Me.gvSearch.Columns("RevTxnNo").Caption = "Rev Txn No"
        Me.gvSearch.Columns("AssignTo").Caption = "Assign To"
        Me.gvSearch.Columns("CurrentAct").Caption = "Current Action"
        Me.gvSearch.BestFitColumns()
    End Sub
    ''' <summary>
    ''' Runs the save and reports the result. txtStatus is read after the save has run, and the save
    ''' sets it to "New" when the transaction number was still "NEW". So the first successful save
    ''' of a fresh document posts the statement.
    ''' </summary>
    Protected Sub CallIsSaveSalesInvoiceOK()
        ' The statement entry is added only after a successful save of a "New" document; a later
        ' save reposts it under the same reference, replacing the earlier entry.
        If Me.IsSavedSalesInvoiceOK = True Then
            If Me.txtStatus.Text = "New" Then
                ' Posts the net amount under the saved transaction number with the "SRC" code; the
                ' two zero amounts and two True flags are passed as they stand.
                AddCustomerStatement(m_MasterDB.DBConnection, _
                                             GetString(Me.glkCustomer.EditValue), _
                                             GetDouble(Me.txtNetAmount.EditValue), 0.0, 0.0, _
                                             Me.txtTxnNo.Text, "SRC", True, True)
            End If
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_SAVE_OK, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_SAVE_FAILED, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
    ''' <summary>
    ''' Returns False without saving when VerifyInput gives a negative result, and in that case the
    ''' lookup and search lists are left untouched. Otherwise it returns the result of
    ''' objSaveData.Save.
    ''' </summary>
    Protected Function IsSavedSalesInvoiceOK() As Boolean
        Dim bRes As Boolean = True
        If Me.VerifyInput < 0 Then
            Return False
        End If

        Dim objSaveData As clsNewSalesReceivePayment
        Dim detailRow As clsNewSalesReceivePayment.SalesReceivePaymentRevRelDetailTable

        Dim dCurrRatio As Double
        objSaveData = New clsNewSalesReceivePayment(m_MasterDB)

        Dim detailMaster As clsNewSalesReceivePayment.SalesReceivePaymentRevRelTable

        Dim MasterRow As clsNewSalesReceivePayment.SalesReceivePaymentMasterTable
        MasterRow = New clsNewSalesReceivePayment.SalesReceivePaymentMasterTable
        MasterRow.intCompanyID = m_intCompanyID
        ' Example: with "R1" saved, an empty box or a typed "r1" reuses intPreRevTxnNo, because
        ' the comparison ignores case. A typed "R2" sends -1.
        If Me.txtRevision.Text.Trim = String.Empty Then
            MasterRow.intRevTxnNo = Me.intPreRevTxnNo
        Else
            If Me.txtRevision.Text.Trim.ToUpper.Equals(Me.strPreRevisionNo.ToUpper) = False Then
                'do not same with saved revision no, can new a record
                MasterRow.intRevTxnNo = -1
            Else
                MasterRow.intRevTxnNo = Me.intPreRevTxnNo
            End If
        End If

        MasterRow.strTxnNo = Me.strPreTxnNo
        objSaveData.MasterRow = MasterRow

        ' The rate converts from the selected currency to m_strStockCurrency. A blank currency or
        ' a rate of 0 leaves the ratio at 1, so amounts pass through unscaled.
        dCurrRatio = 0
        If Me.glkCurrency.EditValue IsNot Nothing Then
            If Me.glkCurrency.EditValue.ToString.Trim <> String.Empty Then
                dCurrRatio = getTodayCurrencyRate(m_MasterDB, Me.glkCurrency.EditValue.ToString, m_strStockCurrency, m_intCompanyID)
            End If
        End If
        If dCurrRatio = 0 Then dCurrRatio = 1 'Same Currency

        detailMaster = New clsNewSalesReceivePayment.SalesReceivePaymentRevRelTable
        Call ConstructValueForMasterRev(detailMaster, dCurrRatio)

        ' Clearing before adding leaves the object holding exactly one revision row.
        objSaveData.ClearMasterRev()
        objSaveData.AddMasterRev(detailMaster)

        detailRow = Nothing
        objSaveData.ClearRevDetail()
        ' Only rows ticked in "Check" become detail rows; with none ticked the save carries an
        ' empty detail set.
        For intRow As Integer = 0 To Me.gv.RowCount - 1
            If CBool(Me.gv.GetRowCellValue(intRow, "Check")) = True Then
                detailRow = New clsNewSalesReceivePayment.SalesReceivePaymentRevRelDetailTable
                Call Me.ContructValueForRevDetail(detailRow, intRow, dCurrRatio)
                objSaveData.AddRevDetail(detailRow)
            End If
        Next

        ' The save works on a copy of the attachment table; after success the form takes a copy of
        ' the table the save object then holds.
        objSaveData.AttachmentTable = Me.m_AttachmentDB.Copy

        If objSaveData.Save = True Then
            ' A document never saved carries "NEW" as its number, so its status becomes "New",
            ' which EnableControl and CallIsSaveSalesInvoiceOK then act on.
            If Me.strPreTxnNo = "NEW" Then
                Me.txtStatus.Text = "New"
            End If
            Me.m_AttachmentDB = objSaveData.AttachmentTable.Copy
            ' The returned numbers replace "NEW" and -1. They must be stored before EnableControl
            ' and UpdateBackTOLHSList run, because both read the form state.
            Me.strPreTxnNo = objSaveData.MasterRow.strTxnNo
            Me.intPreRevTxnNo = objSaveData.MasterRow.intRevTxnNo
            Me.strPreRevisionNo = detailMaster.strRevisionNo

            If Me.txtRevision.Text.Trim = String.Empty Then
                Me.txtRevision.Text = detailMaster.strRevisionNo
            End If

            Me.txtTxnNo.Text = objSaveData.MasterRow.strTxnNo

            objSaveData = Nothing
            Me.EnableControl(Me.txtStatus.Text)

            ' AcceptChanges marks the current rows of both datasets as unchanged, making them the
            ' saved baseline.
            Me.dsSalesReceivePayment.AcceptChanges()
            Me.m_dsSalesReceivePayDetail.AcceptChanges()
            bRes = True

        Else
            bRes = False
        End If

        ' Runs after a failed Save as well as after a successful one, so both lists reflect the
        ' form's current numbers and status.
        Call UpdateBackTOLHSList()
        Return bRes
    End Function
    ''' <summary>
    ''' Pushes the current transaction's revision number and status into the pay-number lookup and
    ''' the left-hand search grid, both located by TxnNo.
    ''' </summary>
    Protected Sub UpdateBackTOLHSList()
        ' A number still "NEW" with revision -1 means nothing has been saved, so there is no row
        ' to update.
        If Me.strPreTxnNo.Trim = "NEW" AndAlso Me.intPreRevTxnNo = -1 Then Exit Sub

        Dim findRow As DataRow

        Dim rowHandle As Integer = -1
        findRow = Nothing
        rowHandle = Me.glkPayNo.Properties.View.LocateByValue(0, Me.glkPayNo.Properties.View.Columns("TxnNo"), Me.strPreTxnNo)
        If Me.glkPayNo.Properties.View.IsValidRowHandle(rowHandle) Then
            Me.glkPayNo.Properties.View.SetRowCellValue(rowHandle, "RevTxnNo", Me.intPreRevTxnNo)
            Me.glkPayNo.Properties.View.SetRowCellValue(rowHandle, "Status", Me.txtStatus.Text)
            Me.glkPayNo.Properties.View.RefreshRow(rowHandle)
        End If

        ' The search grid holds only rows matching the cboStatus filter, or any row when the
        ' filter is blank. If the status still matches, the row is updated, or appended with
        ' today's date when absent; otherwise the row is removed. Example: with the filter at
        ' "Process", a document saved as "New" is deleted from the grid.
        If Me.cboStatus.Text.Trim = String.Empty Or Me.txtStatus.Text.Equals(Me.cboStatus.Text) Then
            rowHandle = Me.gvSearch.LocateByValue(0, Me.gcTxnNo, Me.strPreTxnNo)
            If Me.gvSearch.IsValidRowHandle(rowHandle) Then
                Me.gvSearch.SetRowCellValue(rowHandle, "RevTxnNo", Me.intPreRevTxnNo)
                Me.gvSearch.SetRowCellValue(rowHandle, "Status", Me.txtStatus.Text)
                Me.gvSearch.RefreshRow(rowHandle)
            Else
                findRow = Me.m_dsSearch.Tables(0).NewRow
                findRow("TxnNo") = Me.strPreTxnNo
                findRow("Status") = Me.txtStatus.Text
                findRow("Date") = Today
                findRow("RevTxnNo") = Me.intPreRevTxnNo
                Me.m_dsSearch.Tables(0).Rows.Add(findRow)
            End If
        Else
            rowHandle = Me.gvSearch.LocateByValue(0, Me.gcTxnNo, Me.strPreTxnNo)
            If Me.gvSearch.IsValidRowHandle(rowHandle) Then
                Me.gvSearch.DeleteRow(rowHandle)
                Me.gvSearch.PostEditor()
            End If

        End If
        ' Binds the search grid if it has no data source yet, so the search table is shown.
        If Me.gcSearch.DataSource Is Nothing Then
            Call CreateLHSGridTableStyle()
        End If

    End Sub
    ''' <summary>
    ''' Copies one ticked grid row into a detail object, adding the company, the selected currency,
    ''' the stock currency and the ratio passed in. RevTxnNo takes intPreRevTxnNo as it stands
    ''' before this save updates it.
    ''' </summary>
    Protected Sub ContructValueForRevDetail(ByRef _detailRow As clsNewSalesReceivePayment.SalesReceivePaymentRevRelDetailTable, ByVal RowNumber As Integer, ByVal CurrRatio As Double)
        _detailRow.intIdx = CInt(Me.gv.GetRowCellValue(RowNumber, "intIdx").ToString)
        _detailRow.RevTxnNo = Me.intPreRevTxnNo
        _detailRow.FromCurrency = GetString(Me.glkCurrency.EditValue)
        _detailRow.SystemCurrency = m_strStockCurrency
        _detailRow.Ratio = CurrRatio

        _detailRow.InvoiceNo = GetString(Me.gv.GetRowCellValue(RowNumber, "InvoiceNo"))
        _detailRow.InvoicedAmount = GetDouble(Me.gv.GetRowCellValue(RowNumber, "InvoicedAmount"))
        _detailRow.LessDeposit = GetDouble(Me.gv.GetRowCellValue(RowNumber, "LessDeposit"))
        _detailRow.DueAmount = GetDouble(Me.gv.GetRowCellValue(RowNumber, "DueAmount"))
        _detailRow.ReceiveAmount = GetDouble(Me.gv.GetRowCellValue(RowNumber, "ReceiveAmount"))
        ' The InvoicedDate cell is read as text and must parse as a date in the current culture.
        _detailRow.InvoicedDate = Date.Parse(GetString(Me.gv.GetRowCellValue(RowNumber, "InvoicedDate")))
        ' ReserveCol1 and ReserveCol2 are assigned only when the cell has text; otherwise the
        ' detail object keeps its own value.
        If GetString(Me.gv.GetRowCellValue(RowNumber, "ReserveCol1")) <> String.Empty Then
            _detailRow.ReserveCol1 = GetDouble(Me.gv.GetRowCellValue(RowNumber, "ReserveCol1").ToString)
        End If

        If GetString(Me.gv.GetRowCellValue(RowNumber, "ReserveCol2")) <> String.Empty Then
            _detailRow.ReserveCol2 = GetDouble(Me.gv.GetRowCellValue(RowNumber, "ReserveCol2").ToString)
        End If

        _detailRow.ReserveCol3 = GetString(Me.gv.GetRowCellValue(RowNumber, "ReserveCol3"))
        _detailRow.ReserveCol4 = GetString(Me.gv.GetRowCellValue(RowNumber, "ReserveCol4"))
        _detailRow.ReserveCol5 = GetString(Me.gv.GetRowCellValue(RowNumber, "ReserveCol5"))
        _detailRow.MoreDesc = GetString(Me.gv.GetRowCellValue(RowNumber, "MoreDesc"))

        _detailRow.CompanyID = m_intCompanyID

    End Sub
#End Region

End Class
