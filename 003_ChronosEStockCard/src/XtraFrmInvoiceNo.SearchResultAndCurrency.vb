' Gathers the invoice header into a one-row search-result DataSet, keeps the detail grid priced in
' the chosen selling currency, and handles several form events. The currency lookup's change
' handler first checks that an exchange rate to the home currency exists, then reprices each grid
' row through SetCurrencyOnGrid. ConstructVirtualTable builds the table schema that
' CreateSearchResult later fills from the header controls. The field strThreadIsActive decides
' which detail-loading routine LoadButtonClick calls.
Imports DevExpress.XtraEditors
Imports Chronos.EStockCard.Common
Imports Chronos.EStockCard.CommonSetting
Imports Chronos.EStockCard.SalesComm
Partial Public Class XtraFrmInvoiceNo
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' LoadButtonClick reads this: blank or whitespace-only text selects the thread-based detail
    ''' load, and any other text selects the direct load.
    ''' </summary>
    Dim strThreadIsActive As String

#Region "Search Result Construction"
    ''' <summary>
    ''' Builds only the schema, with no rows. Columns added by name alone default to String, so
    ''' amounts are stored as text. CreateSearchResult relies on this being the only table, at index
    ''' zero.
    ''' </summary>
    Private Function ConstructVirtualTable() As DataSet
        Dim myDS As DataSet

        myDS = New DataSet
        With myDS
            .Tables.Add(clsSales.TAB_NAME)
            .Tables(0).Columns.Add(clsSales.FLD_NAME_CompID)
            .Tables(0).Columns.Add(clsSales.FLD_NAME_DefCurrencyID)
            .Tables(0).Columns.Add(clsSales.FLD_NAME_TxnNo)
            .Tables(0).Columns.Add(clsSales.FLD_NAME_CustPONo)
            .Tables(0).Columns.Add(clsSales.FLD_NAME_CustomerID)
            .Tables(0).Columns.Add(clsSales.FLD_NAME_BillTo)
            .Tables(0).Columns.Add(clsSales.FLD_NAME_CustTelNo)
            .Tables(0).Columns.Add(clsSales.FLD_NAME_CustFaxNo)
            .Tables(0).Columns.Add(clsSales.FLD_NAME_AttentionTo)
            .Tables(0).Columns.Add(clsSales.FLD_NAME_Remark)
            .Tables(0).Columns.Add(clsSales.FLD_NAME_ShipToCustomerID)
            .Tables(0).Columns.Add(clsSales.FLD_NAME_ShipTo)
            .Tables(0).Columns.Add(clsSales.FLD_NAME_ShipToCustTelNo)
            .Tables(0).Columns.Add(clsSales.FLD_NAME_ShipToCustFaxNo)
            .Tables(0).Columns.Add(clsSales.FLD_NAME_NetAmount)
            .Tables(0).Columns.Add(clsSales.FLD_NAME_PaymentTermID)
            .Tables(0).Columns.Add(clsSales.FLD_NAME_TxnTaxAmount)

        End With
        Return myDS
    End Function

    ''' <summary>
    ''' Works on the passed DataSet in place and returns that same object. Clearing the rows first
    ''' means the table holds exactly one row after each call.
    ''' </summary>
    Private Function CreateSearchResult(ByRef p_myDS As DataSet) As DataSet

        p_myDS.Tables(0).Rows.Clear()
        Dim m_myDR As DataRow
        With p_myDS.Tables(0)
            m_myDR = .NewRow()
            ' EditValue.ToString runs on each lookup, so every lookup needs a value before this is
            ' called.
            m_myDR(clsSales.FLD_NAME_CompID) = glkSalesInCharge.EditValue.ToString
            m_myDR(clsSales.FLD_NAME_DefCurrencyID) = glkCurrency.EditValue.ToString
            m_myDR(clsSales.FLD_NAME_TxnNo) = txtTxnNo.Text.Trim
            m_myDR(clsSales.FLD_NAME_CustPONo) = txtCustPo.Text.Trim
            m_myDR(clsSales.FLD_NAME_CustomerID) = glkCustomer.EditValue.ToString
            m_myDR(clsSales.FLD_NAME_BillTo) = MemoBillTo.Text.Trim
            m_myDR(clsSales.FLD_NAME_CustTelNo) = txtCustTelNo.Text.Trim
            m_myDR(clsSales.FLD_NAME_CustFaxNo) = txtFaxNo.Text.Trim
            m_myDR(clsSales.FLD_NAME_AttentionTo) = cboAttentionTo.Text.Trim
            m_myDR(clsSales.FLD_NAME_Remark) = MemoRemark.Text.Trim
            m_myDR(clsSales.FLD_NAME_NetAmount) = txtNetAmount.Text.Trim
            m_myDR(clsSales.FLD_NAME_PaymentTermID) = glkPaymentTerm.EditValue.ToString
            m_myDR(clsSales.FLD_NAME_TxnTaxAmount) = txtTxnTaxAmount.Text.Trim
            ' The ship-to columns are filled only when the box is checked. For example, with
            ' customer C1 they become C1 plus the bill-to address, phone and fax. When it is
            ' unchecked they stay DBNull.
            If ChkShipSameBill.Checked Then
                m_myDR(clsSales.FLD_NAME_ShipToCustomerID) = glkCustomer.EditValue.ToString
                m_myDR(clsSales.FLD_NAME_ShipTo) = MemoBillTo.Text.Trim
                m_myDR(clsSales.FLD_NAME_ShipToCustTelNo) = txtCustTelNo.Text.Trim
                m_myDR(clsSales.FLD_NAME_ShipToCustFaxNo) = txtFaxNo.Text.Trim

            End If

            .Rows.Add(m_myDR)
        End With

        Return p_myDS
    End Function

#End Region

    Private Sub glkCurrency_EditValueChanged(sender As Object, e As EventArgs) Handles glkCurrency.EditValueChanged
        If glkCurrency.EditValue Is Nothing Then Exit Sub
        Dim m_CurrencyComm As clsCurrency
        ' A blank currency, or the home currency itself, skips the rate check and goes straight to
        ' repricing.
        If GetString(glkCurrency.EditValue).Trim() <> String.Empty AndAlso Not GetString(glkCurrency.EditValue).Trim().Equals(gv_str_DefCurrencyID) Then
            m_CurrencyComm = New clsCurrency(gv_DBSetting)
            ' Today is passed as both date bounds, so the rate must be valid for the current date.
            If Not m_CurrencyComm.IsCurrencyDefined(glkCurrency.EditValue.ToString, gv_str_DefCurrencyID, gv_key, Today, Today) Then
                XtraMessageBox.Show(Me.LookAndFeel, "Selling Currency: '" & GetString(glkCurrency.EditValue) & "' hasn't defined/activated in home currency:" & gv_str_DefCurrencyID & ". Please define the exchange rate before proceeding.", My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' A currency the user picks falls back to the home currency, which reprices the
                ' lines through this same handler, so the currency and the prices stay in step. A
                ' currency set by a load keeps the stored value.
                If glkCurrency.ContainsFocus Then glkCurrency.EditValue = gv_str_DefCurrencyID
                ' Leaving here skips the repricing loop, so the grid keeps its earlier prices for
                ' this rejected value.
                Exit Sub
            End If
        End If

        'refresh datagrid if debug it slow... i think it must refresh
        For i As Integer = 0 To gv.RowCount - 1
            ' Passes row handles 0 through RowCount - 1 in order, converting each row against the
            ' same current currency.
            Call SetCurrencyOnGrid(i)
        Next i
    End Sub

    Private Sub SetCurrencyOnGrid(ByVal p_idx As Integer)
        ' The conversion writes into the row's underlying DataRow, so the new prices land in the
        ' bound data.
        If gv.IsValidRowHandle(p_idx) Then
            ConvertPriceToSellingCurrency(gv_DBSetting, glkCurrency.EditValue.ToString, gv.GetDataRow(p_idx), gv_str_DefCurrencyID, gv_key)
        End If

    End Sub

    Private Sub RepMoreDesc_Click(sender As Object, e As EventArgs) Handles RepMoreDesc.Click
        If gv.IsValidRowHandle(gv.FocusedRowHandle) Then
            Dim m_Result As New clsResultAddMoreDesc
            ' The dialog is seeded with the existing text. If it is cancelled, the cell is left
            ' unchanged.
            m_Result.strPreviousDesc = GetString(gv.GetRowCellValue(gv.FocusedRowHandle, clsSalesDetail.FLD_NAME_More_Desc))

            m_Result = clsAddMoreDesc.AddMoreDesc(m_Result)
            If Not m_Result.Canceled Then
                gv.SetRowCellValue(gv.FocusedRowHandle, clsSalesDetail.FLD_NAME_More_Desc, m_Result.strMoreDesc)
            End If

        End If

    End Sub

    Private Sub cmdEditDoc_Click(sender As Object, e As EventArgs) Handles cmdEditDoc.Click
        ' Without the edit privilege, the screen mode and the control states stay as they were.
        If Not gv_SecurityManger.IsPrivilegesCodeAllowed(SecurityManager.SecurityControl.Invoice_Edit) Then
            XtraMessageBox.Show(Me.LookAndFeel, "Permission Denied", My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)

            Exit Sub
        End If

        m_ScreenMode = ScreenMode.Edit
        ' EnableControl receives the flag as the string "True", not a Boolean.
        Call EnableControl("True")
    End Sub

#Region "DockpanelEvent"
    Private Sub DockManager1_Load(sender As Object, e As EventArgs) Handles DockManager1.Load
        ' The dock layout is restored for this form name and the current user.
        loadLayoutDockControl(DockPanelLeft, Me.Name, gv_SecurityManger.UserID, gv_key)
    End Sub

    ''' <summary>
    ''' The signature matches LoadButtonClick, so an instance of this delegate can wrap that
    ''' handler.
    ''' </summary>
    Private Delegate Sub dLoadButtonClick(ByVal sender As Object, ByVal e As EventArgs)

    Private Sub LoadButtonClick(ByVal sender As Object, ByVal e As EventArgs)
        ' The trim makes a whitespace-only value count as empty, which routes to the thread-based
        ' load.
        If strThreadIsActive.Trim = String.Empty Then
            GetSalesInvoiceDetailFromThread(Me)
        Else
            GetSalesInvoiceDetail(Me)
        End If
    End Sub
#End Region

End Class
