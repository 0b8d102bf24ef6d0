' Fills the system settings form's currency and transaction-numbering controls from values held in
' program-wide variables and in My.Settings. SetBoolDefaultOperationTask is the entry point here:
' it sets the tax scheme, calls SetTransactionPrefix to copy document prefixes, postfixes and
' current running numbers into the form, and then sets checkboxes, language, currency, decimal
' places, the default IN/OUT operation tasks, date format and other flags. SetCurrencySymbol is
' separate and reads the symbol for the selected currency from dsCurrecy, so that DataSet must be
' loaded before it runs.
Imports DevExpress.XtraEditors.Controls

#Region " Imports "
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Math
Imports Microsoft.SqlServer.Management.Smo
Imports Microsoft.SqlServer.Management.Common
Imports System.Windows.Forms
#End Region

Partial Public Class XtraFrmSystemSetting
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Currency table read by SetCurrencySymbol through Tables(0) and its CURRENCY_CODE and SYMBOL
    ''' columns. It must be filled before SetCurrencySymbol runs while a currency is selected.
    ''' </summary>
    Dim dsCurrecy As DataSet

    ''' <summary>
    ''' Shows the symbol of the currency chosen in CurrencyLookupEdit. If nothing is chosen, or the
    ''' chosen value is an empty string, the symbol box is left unchanged.
    ''' </summary>
    Private Sub SetCurrencySymbol()
        'Set Symbol
        If CurrencyLookupEdit.EditValue IsNot Nothing AndAlso CurrencyLookupEdit.EditValue.ToString <> String.Empty Then
            ' Doubling single quotes keeps the filter valid. A code O'X becomes
            ' CURRENCY_CODE='O''X', which DataTable.Select parses as the literal O'X.
            Dim rows() As DataRow = dsCurrecy.Tables(0).Select("CURRENCY_CODE='" & CurrencyLookupEdit.EditValue.ToString.Replace("'", "''") & "'")
            ' When no row matches, the symbol box keeps its old text. When several rows match, the
            ' last one wins.
            For Each res As DataRow In rows
                txtCurrSymbol.Text = res("SYMBOL").ToString
            Next
        End If
    End Sub

    ''' <summary>
    ''' Copies each stored prefix and postfix into its text box or combo, but only when it is not
    ''' blank. A blank value keeps whatever the control already holds. It then fills the
    ''' running-number boxes from the database.
    ''' </summary>
    Private Sub SetTransactionPrefix()
        If prefix_quotation.Trim() <> String.Empty Then
            txtQuotePrefix.Text = prefix_quotation
        End If
        If postfix_quotation.Trim <> String.Empty Then
            cmbQuotePostfix.Text = postfix_quotation
        End If

        If prefix_salesorder.Trim <> String.Empty Then
            txtSOPrefix.Text = prefix_salesorder
        End If
        If postfix_salesorder.Trim <> String.Empty Then
            cmbSOPostfix.Text = postfix_salesorder
        End If

        ' Unlike the other checks, this one does not trim. A picking prefix of only spaces is
        ' therefore still copied, while a spaces-only value for any other document type is
        ' skipped.
        If prefix_picking <> String.Empty Then
            txtPickingPrefix.Text = prefix_picking
        End If
        If postfix_picking.Trim() <> String.Empty Then
            cmbPickingPostfix.Text = postfix_picking
        End If

        If prefix_packing.Trim() <> String.Empty Then
            txtPackingPrefix.Text = prefix_packing
        End If
        If postfix_packing.Trim() <> String.Empty Then
            cmbPackingPostfix.Text = postfix_packing
        End If

        If prefix_shipment.Trim() <> String.Empty Then
            txtShipPrefix.Text = prefix_shipment
        End If
        If postfix_shipment.Trim() <> String.Empty Then
            cmbShipPostfix.Text = postfix_shipment
        End If

        If prefix_SalesPayment.Trim <> String.Empty Then
            txtSalesPaymentPrefix.Text = prefix_SalesPayment
        End If
        If postfix_SalesPayment.Trim <> String.Empty Then
            cmbSalesPaymentPostfix.Text = postfix_SalesPayment
        End If

        If prefix_deliveryorder.Trim() <> String.Empty Then
            txtDoPrefix.Text = prefix_deliveryorder
        End If
        If postfix_deliveryorder.Trim() <> String.Empty Then
            cmbDoPostfix.Text = postfix_deliveryorder
        End If
        If prefix_invoice.Trim <> String.Empty Then
            txtInvoicePrefix.Text = prefix_invoice
        End If
        If postfix_invoice.Trim <> String.Empty Then
            cmbInvoicePostfix.Text = postfix_invoice
        End If

        If prefix_SalesReturn.Trim <> String.Empty Then
            txtSalesReturnPrefix.Text = prefix_SalesReturn
        End If
        If postfix_SalesReturn.Trim <> String.Empty Then
            cmbSalesReturnPostfix.Text = postfix_SalesReturn
        End If

        If prefix_purchaseorder.Trim() <> String.Empty Then
            txtPoPrefix.Text = prefix_purchaseorder
        End If
        If postfix_purchaseorder.Trim() <> String.Empty Then
            cmbPOPostfix.Text = postfix_purchaseorder
        End If
        If prefix_goodsreceivenote.Trim() <> String.Empty Then
            txtGRNPrefix.Text = prefix_goodsreceivenote
        End If
        If postfix_goodsreceivenote.Trim <> String.Empty Then
            cmbGrnPostfix.Text = postfix_goodsreceivenote
        End If
        If prefix_PurchasePayment.Trim() <> String.Empty Then
            txtPoPayPrefix.Text = prefix_PurchasePayment
        End If
        If postfix_PurchasePayment.Trim() <> String.Empty Then
            cmbPoPayPostfix.Text = postfix_PurchasePayment
        End If

        If prefix_purchasebill.Trim() <> String.Empty Then
            txtPurchaseBillPrefix.Text = prefix_purchasebill
        End If
        If postfix_purchasebill.Trim <> String.Empty Then
            cmbPurchaseBillPostfix.Text = postfix_purchasebill
        End If
        If prefix_PurchaseReturn.Trim() <> String.Empty Then
            txtGoodsReturnPrefix.Text = prefix_PurchaseReturn
        End If
        If postfix_purchasereturn.Trim() <> String.Empty Then
            cmbGoodReturnPostfix.Text = postfix_purchasereturn
        End If

        If prefix_cash_sales.Trim <> String.Empty Then
            txtCashSalesPrefix.Text = prefix_cash_sales
        End If
        If postfix_cash_sales.Trim <> String.Empty Then
            cmbCashSalesPostfix.Text = postfix_cash_sales
        End If

        ' The lookup uses the current company and the UseSeperateSeq flag. Each returned row is
        ' read positionally: column 0 is matched against TaskScreen member names and column 1 is
        ' shown in that document type's number box.
        Dim dsDis As DataSet = LookupTransactionNo(g_DbConnection, g_CompanyID, UseSeperateSeq, -1)
        For Each row As DataRow In dsDis.Tables(0).Rows
            ' Enum ToString yields the member name, so TaskScreen.Invoice matches only the exact,
            ' case-sensitive text "Invoice". A row whose name matches no case is ignored, and its
            ' number box keeps its old value.
            Select Case row(0).ToString
                Case TaskScreen.CashSales.ToString
                    txtCashSalesNo.Text = row(1).ToString
                Case TaskScreen.DeliveryOrder.ToString
                    txtDoNo.Text = row(1).ToString
                Case TaskScreen.GoodsReturnNote.ToString
                    txtGoodsReturnNo.Text = row(1).ToString
                Case TaskScreen.GoodsReceiveNote.ToString
                    txtGRNNo.Text = row(1).ToString
                Case TaskScreen.Invoice.ToString
                    txtInvoiceNo.Text = row(1).ToString
                Case TaskScreen.Packing.ToString
                    txtPackingNo.Text = row(1).ToString
                Case TaskScreen.Picking.ToString
                    txtPickingNo.Text = row(1).ToString
                Case TaskScreen.PurchaseOrder.ToString
                    txtPoNo.Text = row(1).ToString
                Case TaskScreen.PurchaseBill.ToString
                    txtPurchaseBillNo.Text = row(1).ToString
                Case TaskScreen.PurchasePayment.ToString
                    txtPoPayNo.Text = row(1).ToString
                Case TaskScreen.Quotation.ToString
                    txtQuoteNo.Text = row(1).ToString
                Case TaskScreen.SalesReturn.ToString
                    txtSalesReturnNo.Text = row(1).ToString
                Case TaskScreen.SalesPayment.ToString
                    txtSalesPaymentNo.Text = row(1).ToString
                Case TaskScreen.Shipment.ToString
                    txtShipNo.Text = row(1).ToString
                Case TaskScreen.SalesOrder.ToString
                    txtSONo.Text = row(1).ToString
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Loads the form from the stored settings. The transaction prefixes and numbers are filled
    ''' early, right after the tax scheme, before the flag and format controls.
    ''' </summary>
    Private Sub SetBoolDefaultOperationTask()

        glkTaxScheme.EditValue = MRU_TAX_SCHEME
        SetTransactionPrefix()

        If enableUOMConversion = True Then
            chkEnableUOMConversion.Checked = True
        Else
            chkEnableUOMConversion.Checked = False
        End If

        If bEnableReprint = True Then
            chkenablePrinttagIN.Checked = True
        Else
            chkenablePrinttagIN.Checked = False
        End If

        If bAutoPrintTagOUT = True Then
            chkAutoPrintTagOUT.Checked = True
        Else
            chkAutoPrintTagOUT.Checked = False
        End If

        If pEnableAutoUpdateItem = True Then
            chkEnableAutoUpdateItem.Checked = True
        Else
            chkEnableAutoUpdateItem.Checked = False
        End If

        ' Only "EN", in any letter case, selects English. Every other value, including an empty
        ' setting, shows Chinese.
        If My.Settings.language.ToString.ToUpper = "EN" Then
            cmbLanguage.Text = "English (English)"
        Else
            cmbLanguage.Text = "Chinese (China)"
        End If

        ' A blank default currency leaves the lookup's current selection in place.
        If pDefaultCurrency.Trim <> String.Empty Then
            CurrencyLookupEdit.EditValue = pDefaultCurrency
        End If

        ' The stored numbers are turned into strings, so each combo's items must hold the same
        ' text, for example "2", for a selection to match.
        cmbNumDecimal.SelectedItem = My.Settings.decimalallowed.ToString
        cmbCurrDecimal.SelectedItem = My.Settings.CurrencyPlaces.ToString

        If promptUserIfNotRuleAllowed = True Then
            chkPromptUserIfNotRetrieveFollowRule.CheckState = Windows.Forms.CheckState.Checked
        Else
            chkPromptUserIfNotRetrieveFollowRule.CheckState = Windows.Forms.CheckState.Unchecked
        End If

        ' Blocking implies prompting. When blocking is on, the prompt box is forced checked even
        ' if promptUserIfNotRuleAllowed is False. When blocking is off, the prompt box keeps the
        ' state set just above.
        If blockUserIfNotRuleAllowed = True Then
            chkBlockUserRetrieveIfNotFollowRule.CheckState = Windows.Forms.CheckState.Checked
            chkPromptUserIfNotRetrieveFollowRule.CheckState = Windows.Forms.CheckState.Checked
        Else
            chkBlockUserRetrieveIfNotFollowRule.CheckState = Windows.Forms.CheckState.Unchecked
        End If

        '1.IN OPe
        'Set Default Operation Task
        If My.Settings.Default_IN_OPE.Trim() <> String.Empty Then
            Dim sMov As String = String.Empty
            ' Turns the stored task code into its description for the button caption. If the
            ' lookup returns a blank description, the button keeps its current text rather than
            ' being cleared.
            sMov = GetTxnTaskDescFromCode(g_DbConnection, g_CompanyID, My.Settings.Default_IN_OPE)
            If sMov.Trim <> String.Empty Then
                btnChangeINOperationTask.Text = sMov
            End If
        Else
            btnChangeINOperationTask.Text = String.Empty
        End If

        '2.OUT OPE
        'Set Default Operation Task
        If My.Settings.Default_OUT_OPE.Trim() <> String.Empty Then
            Dim sMov As String = String.Empty
            ' Same as the IN task. A blank description leaves the caption untouched, and only an
            ' empty setting clears it.
            sMov = GetTxnTaskDescFromCode(g_DbConnection, g_CompanyID, My.Settings.Default_OUT_OPE)
            If sMov.Trim <> String.Empty Then
                BtnChangeOUTOperationTask.Text = sMov
            End If
        Else
            BtnChangeOUTOperationTask.Text = String.Empty
        End If

        ' The reset-date label is only written when pResetBalanceDate is a valid date. Otherwise
        ' it keeps its existing text.
        If IsDate(pResetBalanceDate) = True Then
            lblResetDate.Text = My.Resources.Resources.Msg_SET_SYSTEM_RESET_MSG1 & Format(pResetBalanceDate, DATE_FORMAT_SHOW)
        End If

        If categoryType.Trim <> String.Empty Then
            ' The comparison is trimmed and case-insensitive, so " custom " selects the custom
            ' radio button. Any other value leaves both radio buttons as they were.
            Select Case categoryType.ToUpper.Trim
                Case "GENERAL"
                    rdUseGeneral.Checked = True
                Case "CUSTOM"
                    rdUseCustomCat.Checked = True
            End Select
        End If

        ' The checkbox is checked exactly when the symbol falls back to the current culture's
        ' currency symbol. A stored non-blank symbol unchecks it.
        If CurrSymbol.Trim() <> String.Empty Then
            txtCurrSymbol.Text = CurrSymbol
            chkCurrSymbol.Checked = False
        Else
            txtCurrSymbol.Text = System.Globalization.CultureInfo.CurrentCulture.NumberFormat.CurrencySymbol
            chkCurrSymbol.Checked = True
        End If

        ' When no format is stored, DATE_FORMAT_SHOW is used for both the sample label and the
        ' format combo.
        If My.Settings.Date_Format <> "" Then
            lblDateSample.Text = Now.Date.ToString(My.Settings.Date_Format)
            cmbDateFormat.Text = My.Settings.Date_Format
        Else
            lblDateSample.Text = Now.Date.ToString(DATE_FORMAT_SHOW)
            cmbDateFormat.Text = DATE_FORMAT_SHOW
        End If

        ' An empty separator setting leaves the separator combo unchanged.
        If My.Settings.Date_Separator <> "" Then
            cmbDateSeparator.Text = My.Settings.Date_Separator
        End If

        ' Runs after both the format and separator combos are filled, so it sees their loaded
        ' values rather than earlier ones.
        UpdateDateSample(Me, Nothing)

        chkEnableTreeStructure.Checked = pEnableTreeStructure

        ' Only the exact upper-case text "YES" checks the box. "Yes", "Y" or a blank value leave
        ' it unchecked.
        If UseSeperateSeq = "YES" Then
            chkUseSeperateSeq.Checked = True
        Else
            chkUseSeperateSeq.Checked = False
        End If

        If My.Settings.direct_print_preview = True Then
            chkDirectPrintPreview.Checked = True
        Else
            chkDirectPrintPreview.Checked = False
        End If

        ' These boxes take their values directly, with no blank or default handling.
        chkAllowPartPick.Checked = pAllowPartPick
        chkDisableSrMomeLog.Checked = My.Settings.disable_stock_take_audit
        chkGrpDoToInv.Checked = My.Settings.allow_group_picking_to_inv
        chkImportExcelSoPO.Checked = My.Settings.disable_view_itemuom_excel
        chkPickBasedOrderNo.Checked = pPickBasedSO

    End Sub
End Class
