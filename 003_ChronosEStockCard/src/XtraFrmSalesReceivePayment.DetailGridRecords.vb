' Loads a customer's outstanding sales invoice lines into a grid, formats the grid's columns, and
' lets the user remove lines or reset the screen. All of this works on the shared
' m_dsSalesReceivePayDetail DataSet. Choosing a customer replaces that DataSet with the customer's
' invoice details and numbers its rows. It then rebinds the grid through AddFormatToGridColumn,
' fills the carried-forward credit and recalculates the receive amount. Removing a line deletes
' every detail row with the focused row's transaction identifier and then recalculates the net
' amount.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Data

Partial Public Class XtraFrmSalesReceivePayment
    Inherits DevExpress.XtraEditors.XtraForm
    ''' <summary>
    ''' Data-access object built once with the company name; it serves the per-customer
    ''' invoice-detail and carried-forward balance queries below.
    ''' </summary>
    Private fr1Obj As New clsNewSalesReceivePayment(g_CompanyName)
    ''' <summary>
    ''' Passed to GiveNumberToEachMasterRow together with each newly loaded detail DataSet.
    ''' </summary>
    Private iMaxRowIdx As Integer

    ''' <summary>
    ''' Builds a fresh DataView over the first table of m_dsSalesReceivePayDetail on every call, so
    ''' it must run after that DataSet has been replaced. Each column setting is guarded by
    ''' ColumnByFieldName, so a column that the view does not produce is skipped instead of raising
    ''' an error.
    ''' </summary>
    Protected Sub AddFormatToGridColumn()

        Dim m_dv As DataView
        Dim mgr As DataViewManager = New DataViewManager(m_dsSalesReceivePayDetail)
        m_dv = mgr.CreateDataView(m_dsSalesReceivePayDetail.Tables(0))

        gc.DataSource = m_dv
        Dim i As Integer

        ' Columns exist only once the grid has generated them from the newly bound view; if there
        ' are none, only the standard grid settings are applied.
        If gv.Columns.Count > 0 Then
            If Not gv.Columns.ColumnByFieldName(ResString.str_ProductCode) Is Nothing Then
                gv.Columns(ResString.str_ProductCode).OptionsColumn.ShowCaption = False
            End If
            If Not gv.Columns.ColumnByFieldName(ResString.str_NumIssued) Is Nothing Then
                gv.Columns(ResString.str_NumIssued).OptionsColumn.FixedWidth = True
                gv.Columns(ResString.str_NumIssued).Width = 75
            End If
            If Not gv.Columns.ColumnByFieldName(ResString.str_SKU) Is Nothing Then
                gv.Columns(ResString.str_SKU).OptionsColumn.ShowCaption = False
                gv.Columns(ResString.str_SKU).ColumnEdit = Me.RepCheck
            End If

            If Not gv.Columns.ColumnByFieldName(ResString.str_CustomerCode) Is Nothing Then
                gv.Columns(ResString.str_CustomerCode).Visible = False
            End If

            If Not gv.Columns.ColumnByFieldName(ResString.str_TxnRefDateTime) Is Nothing Then
                gv.Columns(ResString.str_TxnRefDateTime).Caption = "Ref Date"
                gv.Columns(ResString.str_TxnRefDateTime).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
                gv.Columns(ResString.str_TxnRefDateTime).DisplayFormat.FormatString = str_Default_DateFormat
                gv.Columns(ResString.str_TxnRefDateTime).AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap

            End If

            If Not gv.Columns.ColumnByFieldName(ResString.str_TxnRefNum) Is Nothing Then
                gv.Columns(ResString.str_TxnRefNum).Caption = ResString.str_TxnRefNum
                gv.Columns(ResString.str_TxnRefNum).AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
            End If

            ' The money columns get a numeric currency display format and a Sum footer summary, so
            ' the grid footer totals invoice, pending, received and paid amounts across all rows.
            If Not gv.Columns.ColumnByFieldName(ResString.str_GrossTotal) Is Nothing Then
                gv.Columns(ResString.str_GrossTotal).Caption = "INV TOTAL"
                gv.Columns(ResString.str_GrossTotal).AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
                gv.Columns(ResString.str_GrossTotal).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                gv.Columns(ResString.str_GrossTotal).DisplayFormat.FormatString = m_str_Default_CurrencyFormat
                gv.Columns(ResString.str_GrossTotal).SummaryItem.FieldName = ResString.str_GrossTotal
                gv.Columns(ResString.str_GrossTotal).SummaryItem.SummaryType = SummaryItemType.Sum
                gv.Columns(ResString.str_GrossTotal).SummaryItem.DisplayFormat = "Sum={0:" & m_str_Default_CurrencyFormat & ";;}"
            End If

            If Not gv.Columns.ColumnByFieldName(ResString.str_PendingAmt) Is Nothing Then
                gv.Columns(ResString.str_PendingAmt).Caption = "PENDING"
                gv.Columns(ResString.str_PendingAmt).AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
                gv.Columns(ResString.str_PendingAmt).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                gv.Columns(ResString.str_PendingAmt).DisplayFormat.FormatString = m_str_Default_CurrencyFormat
                gv.Columns(ResString.str_PendingAmt).SummaryItem.FieldName = ResString.str_PendingAmt
                gv.Columns(ResString.str_PendingAmt).SummaryItem.SummaryType = SummaryItemType.Sum
                gv.Columns(ResString.str_PendingAmt).SummaryItem.DisplayFormat = "Sum={0:" & m_str_Default_CurrencyFormat & ";;}"
            End If

            If Not gv.Columns.ColumnByFieldName(ResString.str_ReceiveAmount) Is Nothing Then
                gv.Columns(ResString.str_ReceiveAmount).Caption = "RECV"
                gv.Columns(ResString.str_ReceiveAmount).AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
                gv.Columns(ResString.str_ReceiveAmount).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                gv.Columns(ResString.str_ReceiveAmount).DisplayFormat.FormatString = m_str_Default_CurrencyFormat
                gv.Columns(ResString.str_ReceiveAmount).SummaryItem.FieldName = ResString.str_ReceiveAmount
                gv.Columns(ResString.str_ReceiveAmount).SummaryItem.SummaryType = SummaryItemType.Sum
                gv.Columns(ResString.str_ReceiveAmount).SummaryItem.DisplayFormat = "Sum={0:" & m_str_Default_CurrencyFormat & ";;}"
            End If

            If Not gv.Columns.ColumnByFieldName(ResString.str_PaidAmt) Is Nothing Then
                gv.Columns(ResString.str_PaidAmt).Caption = "PAID"
                gv.Columns(ResString.str_PaidAmt).AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
                gv.Columns(ResString.str_PaidAmt).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                gv.Columns(ResString.str_PaidAmt).DisplayFormat.FormatString = m_str_Default_CurrencyFormat
                gv.Columns(ResString.str_PaidAmt).SummaryItem.FieldName = ResString.str_PaidAmt
                gv.Columns(ResString.str_PaidAmt).SummaryItem.SummaryType = SummaryItemType.Sum
                gv.Columns(ResString.str_PaidAmt).SummaryItem.DisplayFormat = "Sum={0:" & m_str_Default_CurrencyFormat & ";;}"
            End If

            If Not gv.Columns.ColumnByFieldName(ResString.str_PayOption) Is Nothing Then
                gv.Columns(ResString.str_PayOption).Caption = "TYPE"
                gv.Columns(ResString.str_PayOption).AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
                gv.Columns(ResString.str_PayOption).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                gv.Columns(ResString.str_PayOption).DisplayFormat.FormatString = m_str_Default_CurrencyFormat
                ' This summary names the receive-amount field, but its type is None, so no footer
                ' total is shown under the TYPE column.
                gv.Columns(ResString.str_PayOption).SummaryItem.FieldName = ResString.str_ReceiveAmount
                gv.Columns(ResString.str_PayOption).SummaryItem.SummaryType = SummaryItemType.None
                gv.Columns(ResString.str_PayOption).SummaryItem.DisplayFormat = "Sum={0:" & m_str_Default_CurrencyFormat & ";;}"

            End If

            ' Every column is first made editable, then locked again unless its field is in the
            ' list below. For example, the gross total and pending columns end up read-only, while
            ' the receive amount stays editable.
            For i = 0 To gv.Columns.Count - 1
                gv.Columns(i).OptionsColumn.AllowEdit = True

                If gv.Columns(i).FieldName <> ResString.str_TxnIdentifier And _
                gv.Columns(i).FieldName <> ResString.str_LineNo And _
                gv.Columns(i).FieldName <> ResString.str_TxnRefNum And _
                gv.Columns(i).FieldName <> ResString.str_SKU And _
                gv.Columns(i).FieldName <> ResString.str_ReceiveAmount And _
                gv.Columns(i).FieldName <> ResString.str_ProductCode And _
                gv.Columns(i).FieldName <> ResString.str_NumIssued And _
                gv.Columns(i).FieldName <> ResString.str_CustomerCode And _
                gv.Columns(i).FieldName <> ResString.str_TxnRefDateTime Then
                    gv.Columns(i).OptionsColumn.AllowEdit = False
                End If
            Next

        End If

        Common.DoGridStandard(gv)

    End Sub

    ''' <summary>
    ''' Appends each non-deleted row from the first table of ds into the detail table using
    ''' ImportRow. A null DataSet, a DataSet with no tables, or an empty first table leaves the
    ''' detail table unchanged. Rows marked Deleted are skipped, so removals made in the source are
    ''' not carried over.
    ''' </summary>
    Protected Sub PopulateRowIntoSalesInvoiceDetail(ByVal ds As DataSet)
        Dim iRow As DataRow

        If Not ds Is Nothing AndAlso ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
            For Each iRow In ds.Tables(0).Rows
                If iRow.RowState <> DataRowState.Deleted Then
                    m_dsSalesReceivePayDetail.Tables(0).ImportRow(iRow)
                End If

            Next

        End If

    End Sub

    ''' <summary>
    ''' Removes the line under the grid's focused row together with every other detail row that has
    ''' the same transaction identifier, then recalculates the net amount.
    ''' </summary>
    Protected Sub RemoveRecordFromListByRowHandle()
        Dim iRow As Integer = -1
        Dim strFilter As String
        Dim drTxnIdentifierResult() As DataRow

        iRow = Me.gv.FocusedRowHandle

        ' A negative handle means there is no focused data row, for example a group row or an
        ' empty grid, so nothing is removed and no recalculation happens.
        If iRow >= 0 Then
            Dim iSelTxnIdentifier As Integer

            ' Integer.Parse throws if the transaction identifier cell is empty or not a whole
            ' number, so that column must always hold an integer.
            iSelTxnIdentifier = Integer.Parse((gv.GetRowCellValue(iRow, ResString.str_TxnIdentifier)).ToString)

            If Not m_dsSalesReceivePayDetail Is Nothing AndAlso _
                        m_dsSalesReceivePayDetail.Tables.Count > 0 AndAlso _
                        m_dsSalesReceivePayDetail.Tables(0).Rows.Count > 0 Then
                ' For an identifier of 17 the filter reads "<identifier field> = 17", so Select
                ' returns every line of that transaction and they are all deleted together.
                strFilter = ResString.str_TxnIdentifier & " = " & iSelTxnIdentifier & ""

                drTxnIdentifierResult = m_dsSalesReceivePayDetail.Tables(0).Select(strFilter)
                If Not drTxnIdentifierResult Is Nothing AndAlso drTxnIdentifierResult.Length > 0 Then
                    Dim drRow As DataRow

                    For Each drRow In drTxnIdentifierResult
                        ' Rows already marked Deleted are skipped so that Delete is not called on
                        ' them a second time.
                        If drRow.RowState <> DataRowState.Deleted Then
                            drRow.Delete()
                        End If
                    Next
                End If
            Else
                ' Used when the shared DataSet is missing or its first table has no rows; the
                ' grid's own data row for the handle is deleted directly.
                gv.GetDataRow(iRow).Delete()
            End If

            CalculateNetAmount()

        End If

    End Sub

    Protected Sub AddUOMIntoHashTbl(ByVal ItemCode As String)

    End Sub

    Private Sub RepcmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RepcmdDelete.Click
        RemoveRecordFromListByRowHandle()
    End Sub

    ''' <summary>
    ''' Resets the customer, grid, transaction, lookup and search state, and re-enables controls for
    ''' no particular transaction. The screen mode is set back to Normal only after that, before the
    ''' dynamic text is cleared.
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
        EnableOrDisableIfSONOExists()
        Me.m_ScreenMode = ScreenMode.Normal
        ClearDynamicText()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub glkCustomer_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles glkCustomer.EditValueChanged

        ' A null or blank selection means there is no customer, so nothing is loaded.
        If (glkCustomer.EditValue Is Nothing) Then
            Return

        End If

        If glkCustomer.EditValue.ToString.Trim() = String.Empty Then
            Return

        End If

        ' After the add-new-customer routine runs, execution continues, and the remaining steps
        ' use whatever EditValue holds at that point.
        If glkCustomer.EditValue.ToString.Equals(ResString.str_MtnLine_AddNewCustomerOption) Then
            AddNewCustomerOnFly()

        End If

        GetSelectedCustomerInfo(glkCustomer.EditValue.ToString)

        Dim objReceivePayment As clsNewSalesReceivePayment = New clsNewSalesReceivePayment(g_CompanyName)

        Dim str_Result As String = String.Empty
        If Common.GetString(glkCustomer.EditValue).Trim <> String.Empty Then
            ' An on-hold transaction only raises an error message here; loading the customer's
            ' invoices still goes ahead.
            If objReceivePayment.IsSupplierGotOnHoldTransactionBefore(g_CompanyName, g_CompanyID, Common.GetString(glkCustomer.EditValue), str_Result) Then
                XtraMessageBox.Show(Me.LookAndFeel, "This Customer have " & str_Result & " On Hold transaction/s and can not perform another transaction unless to release and complete the current On Hold transaction/s.", My.Resources.Msg_Title_Critical, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If

        ClearTxn()

        ' The previous detail set is discarded and replaced by the result of the per-customer
        ' invoice query.
        m_dsSalesReceivePayDetail = Nothing
        m_dsSalesReceivePayDetail = New DataSet

        m_dsSalesReceivePayDetail = fr1Obj.GetSalesInvoiceDetailsByCustomer(g_CompanyID, glkCustomer.EditValue.ToString.Trim)

        ' When the customer has no invoice rows, the user is told, the grid and reserved column
        ' values are cleared, and the method exits before rebinding or filling the credit.
        If m_dsSalesReceivePayDetail Is Nothing OrElse _
        m_dsSalesReceivePayDetail.Tables.Count = 0 OrElse _
        m_dsSalesReceivePayDetail.Tables(0).Rows.Count = 0 Then
            XtraMessageBox.Show(Me.LookAndFeel, ResString.Msg_NoSIandRIExists, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            ClearGridDetail()
            ClearReserveColValue()
            Exit Sub

        End If

        ' Rows are numbered before AddFormatToGridColumn binds the view, so the grid shows the
        ' numbered rows.
        GiveNumberToEachMasterRow(m_dsSalesReceivePayDetail, Me.iMaxRowIdx)
        AddFormatToGridColumn()

        dtTxnDate.EditValue = Today()

        Dim dsBalCarryForwardResult As DataSet
        dsBalCarryForwardResult = New DataSet
        dsBalCarryForwardResult = fr1Obj.GetBalCarryForwardAndCreditByCustomer(g_CompanyID, glkCustomer.EditValue.ToString.Trim)

        ' The carried-forward credit is written only when the query returns exactly one row; with
        ' zero or several rows, this method leaves txtLessCredit as it is.
        If Not dsBalCarryForwardResult Is Nothing AndAlso _
         dsBalCarryForwardResult.Tables.Count > 0 AndAlso _
         dsBalCarryForwardResult.Tables(0).Rows.Count = 1 Then
            Dim drRow As DataRow
            drRow = dsBalCarryForwardResult.Tables(0).Rows(0)
            txtLessCredit.Text = (Common.GetDouble(drRow("BalCarryForwardAmount"))).ToString

        End If

        EnableControl("")

        ' Requires the receive-amount column to exist and to have an editor assigned; otherwise
        ' this line throws. It keeps that column's editor writable after rebinding.
        Me.gv.Columns(ResString.str_ReceiveAmount).ColumnEdit.ReadOnly = False

        InitNewTransactionValue()

        ' The receive amount is calculated last, after the new-transaction defaults have been set.
        Cal_Receive_Amount()

    End Sub

End Class
