' Validates the system-setting form before it is saved. valInput checks the language choice, then
' the IN and OUT operation tasks, then each document type's new prefix and sequence number. It
' stops at the first failure, shows a message and moves focus to the control at fault.
' validateNewSeq looks up the stored sequence rows for a prefix, keyed by unit or by location
' depending on chkUseSeperateSeq, and rejects a new number lower than a stored one.
#Region "Imports"
Imports eStockCardCustomReport
Imports DevExpress.XtraEditors
Imports eStockCard
Imports DevExpress.XtraTab.ViewInfo
Imports DevExpress.XtraTab
Imports DevExpress.XtraEditors.Controls

#End Region

Partial Public Class XtraFrmSystemSetting
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Validations"
    ''' <summary>
    ''' Returns 0 when every check passes and -1 at the first failure. Later checks are skipped
    ''' after a failure, so the user sees only one message at a time.
    ''' </summary>
    Private Function valInput() As Integer
        ' Trim makes a language box holding only spaces count as empty.
        If cmbLanguage.Text.Trim = String.Empty Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SET_SYSTEM_NO_LANGUAGE_SEL, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            cmbLanguage.Focus()
            Return -1
        End If
        'check operation task
        If Not btnChangeINOperationTask.Text.Trim = String.Empty Then
            'ensure it must be IN TxnType
            If LookupSRTxnType(g_DbConnection, g_CompanyID, False, "TxnType = '" & Replace(GetTxnType(btnChangeINOperationTask.Text), "'", "''") & "'").Tables.Count > 0 Then
                ' This second lookup adds IN0OUT1 = 0, so a transaction type that exists but is
                ' flagged as outgoing fails here. Single quotes in the type are doubled so the
                ' filter stays a valid string literal.
                If LookupSRTxnType(g_DbConnection, g_CompanyID, False, "TxnType = '" & Replace(GetTxnType(btnChangeINOperationTask.Text), "'", "''") & "' AND IN0OUT1 = 0").Tables(0).Rows.Count = 0 Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SET_SYSTEM_INVALID_IN_OPE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    btnChangeINOperationTask.Focus()
                    Return -1
                End If
            End If
        End If
        ' Mirrors the IN check above, except that the type must carry IN0OUT1 = 1.
        If Not BtnChangeOUTOperationTask.Text.Trim = String.Empty Then
            If LookupSRTxnType(g_DbConnection, g_CompanyID, False, "TxnType = '" & Replace(GetTxnType(BtnChangeOUTOperationTask.Text), "'", "''") & "'").Tables.Count > 0 Then
                If LookupSRTxnType(g_DbConnection, g_CompanyID, False, "TxnType = '" & Replace(GetTxnType(BtnChangeOUTOperationTask.Text), "'", "''") & "' AND IN0OUT1 = 1").Tables(0).Rows.Count = 0 Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SET_SYSTEM_INVALID_OUT_OPE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    BtnChangeOUTOperationTask.Focus()
                    Return -1
                End If
            End If
        End If
        'new seq validation - cash Sales
        If Not validateNewSeq("Cash_Sales", "CashSales", txtCashSalesPrefix.Text.Trim, txtCashSalesNo.Text) Then Return -1
        ' Each call passes the prefix column name, the sequence column name, the trimmed prefix
        ' and the untrimmed number. The order of these calls decides which document's error
        ' appears first.
        If Not validateNewSeq("DO", "DO", txtDoPrefix.Text.Trim, txtDoNo.Text) Then Return -1
        If Not validateNewSeq("Invoice", "Invoice", txtInvoicePrefix.Text.Trim, txtInvoiceNo.Text) Then Return -1
        If Not validateNewSeq("Packing", "Packing", txtPackingPrefix.Text.Trim, txtPackingNo.Text) Then Return -1
        If Not validateNewSeq("Picking", "Picking", txtPickingPrefix.Text.Trim, txtPickingNo.Text) Then Return -1
        If Not validateNewSeq("PO", "PO", txtPoPrefix.Text.Trim, txtPoNo.Text) Then Return -1
        If Not validateNewSeq("Purchase_bill", "PurchaseBillNo", txtPurchaseBillPrefix.Text.Trim, txtPurchaseBillNo.Text) Then Return -1
        If Not validateNewSeq("PO_Payment", "PaymentNo", txtPoPayPrefix.Text.Trim, txtPoPayNo.Text) Then Return -1
        If Not validateNewSeq("Quote", "Quote", txtQuotePrefix.Text.Trim, txtQuoteNo.Text) Then Return -1
        ' Sales returns read the "Return" prefix column with the SlR sequence column.
        If Not validateNewSeq("Return", "SlR", txtSalesReturnPrefix.Text.Trim, txtSalesReturnNo.Text) Then Return -1
        If Not validateNewSeq("SlPayment", "SlPayment", txtSalesPaymentPrefix.Text.Trim, txtSalesPaymentNo.Text) Then Return -1
        If Not validateNewSeq("Ship", "Ship", txtShipPrefix.Text.Trim, txtShipNo.Text) Then Return -1
        If Not validateNewSeq("SO", "SO", txtSOPrefix.Text.Trim, txtSONo.Text) Then Return -1
        If Not validateNewSeq("GRN", "GRN", txtGRNPrefix.Text.Trim, txtGRNNo.Text) Then Return -1
        If Not validateNewSeq("Return", "POR", txtGoodsReturnPrefix.Text.Trim, txtGoodsReturnNo.Text) Then Return -1
        If Not validateNewSeq("Return", "POR", txtGoodsReturnPrefix.Text.Trim, txtGoodsReturnNo.Text) Then Return -1
        Return 0
    End Function
    ''' <summary>
    ''' Returns False and shows a message when any stored row under the same prefix has a higher
    ''' sequence than pNewSeq. Otherwise it returns True.
    ''' </summary>
    Private Function validateNewSeq(pColNamePre As String, pColNameSeq As String, pNewPre As String, pNewSeq As String) As Boolean
        Dim dstPONewTab As DataSet
        Dim strPOTranClass As String = ""
        ' Maps the sequence column to the label used in the error text. Only SlR gets a different
        ' label, "Return". A column not listed here leaves the label empty.
        Select Case pColNameSeq
            Case "Quote"
                strPOTranClass = "Quote"
            Case "Ship"
                strPOTranClass = "Ship"
            Case "Picking"
                strPOTranClass = "Picking"
            Case "Packing"
                strPOTranClass = "Packing"
            Case "DO"
                strPOTranClass = "DO"
            Case "Invoice"
                strPOTranClass = "Invoice"
            Case "CashSales"
                strPOTranClass = "CashSales"
            Case "SO"
                strPOTranClass = "SO"
            Case "PO"
                strPOTranClass = "PO"
            Case "GRN"
                strPOTranClass = "GRN"
            Case "PurchaseBillNo"
                strPOTranClass = "PurchaseBillNo"
            Case "SlR"
                strPOTranClass = "Return"
            Case "PaymentNo"
                strPOTranClass = "PaymentNo"
            Case "SlPayment"
                strPOTranClass = "SlPayment"
            Case "POR"
                strPOTranClass = "POR"
        End Select
        ' IIf returns Object, hence ToString. Ticking the box keys the lookup by UnitRef instead
        ' of LocationRef.
        dstPONewTab = LookupSequenceNoTable(g_DbConnection, pColNamePre, pColNameSeq, pNewPre, g_CompanyID, IIf(chkUseSeperateSeq.Checked, "UnitRef", "LocationRef").ToString)
        ' A null result, no tables or no rows means nothing can conflict, so the new sequence is
        ' accepted.
        If dstPONewTab IsNot Nothing AndAlso dstPONewTab.Tables.Count > 0 AndAlso dstPONewTab.Tables(0).Rows.Count > 0 Then
            For Each dr As DataRow In dstPONewTab.Tables(0).Rows
                ' Deleted rows are skipped because reading a field of a deleted DataRow throws.
                If dr.RowState = DataRowState.Deleted Then
                Else
                    ' The comparison is strictly greater. With a stored 105, a new 100 is
                    ' rejected, while a new 105 or 106 passes.
                    If GetInteger(dr(pColNameSeq)) > GetInteger(pNewSeq) Then
                        XtraMessageBox.Show(Me.LookAndFeel, "Add new sequence no already existed in database in " & strPOTranClass & " document.  Please try again. ", "System Setup", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End If
                End If
            Next
        End If

        Return True
    End Function
#End Region

End Class
