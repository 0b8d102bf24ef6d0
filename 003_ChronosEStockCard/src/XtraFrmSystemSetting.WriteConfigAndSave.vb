' Copies the system-setting form's controls into process-wide globals, the shared thCultureInfo
' object and the application's saved settings. SaveSetting is the main path. It reads tax, UOM,
' printing, currency and decimal options into globals and My.Settings, and saves My.Settings. It
' then picks the document-sequence type, calls WriteConfig for per-document number prefixes and
' postfixes, and finally applies the date format and location options. WriteConfig only fills
' globals; nothing it sets is written to My.Settings. The Save and Close buttons each act on their
' current caption, either saving through SaveSystemSetting or closing.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraRichEdit

Partial Public Class XtraFrmSystemSetting
    Inherits XtraForm

#Region "Other Procedure"
    ''' <summary>
    ''' Each document block follows one rule. The prefix is the trimmed textbox text, or empty when
    ''' that text is blank or whitespace. For the postfix, the trimmed combo text is upper-cased and
    ''' compared with the upper-cased English name of the YYMM entry from clsDocPostFix.dPostFixEN.
    ''' A match stores g_strYYMM, any other non-blank text is stored as typed but trimmed, and blank
    ''' text gives empty. For example, " yymm " becomes g_strYYMM and " Abc " becomes "Abc".
    ''' </summary>
    Private Sub WriteConfig()
        Dim strSQL As String
        Dim intDocPostFixTypeID As Integer = 0
        Dim strDocNoPrefix As String = String.Empty
        Dim strDocNoPostfix As String = String.Empty
        Dim strCustomDocNoPostfixType As String = String.Empty

        '6. Quotation
        g_Quote_Prefix = String.Empty
        ' The check uses the trimmed text, so input of only spaces counts as blank and leaves the
        ' prefix empty.
        If txtQuotePrefix.Text.Trim <> String.Empty Then
            g_Quote_Prefix = txtQuotePrefix.Text.Trim
        End If
        If cmbQuotePostfix.Text.ToString().Trim <> String.Empty Then
            ' Upper-casing both sides makes the match case-insensitive, so "yymm", "YyMm" and
            ' "YYMM" all select g_strYYMM.
            Select Case cmbQuotePostfix.Text.ToString().Trim.ToUpper
                Case clsDocPostFix.dPostFixEN(clsDocPostFix.ePostFix.YYMM).ToString().ToUpper
                    g_Quote_Postfix = g_strYYMM
                Case Else
                    ' The stored value is trimmed but not upper-cased, so a custom postfix keeps
                    ' the case the user typed.
                    g_Quote_Postfix = cmbQuotePostfix.Text.Trim
            End Select
        Else
            g_Quote_Postfix = String.Empty
        End If

        '7. Sales Order
        g_SO_Prefix = String.Empty
        ' Both values are cleared before the checks because the prefix If below only assigns on
        ' non-blank text. Without this reset, a prefix from an earlier save would survive after
        ' the user empties the box.
        g_SO_Postfix = String.Empty
        If txtSOPrefix.Text.Trim <> String.Empty Then
            g_SO_Prefix = txtSOPrefix.Text.Trim
        End If
        If cmbSOPostfix.Text.ToString().Trim <> String.Empty Then
            Select Case cmbSOPostfix.Text.ToString().Trim.ToUpper
                Case clsDocPostFix.dPostFixEN(clsDocPostFix.ePostFix.YYMM).ToString().ToUpper
                    g_SO_Postfix = g_strYYMM
                Case Else
                    g_SO_Postfix = cmbSOPostfix.Text.Trim
            End Select
        Else
            g_SO_Postfix = String.Empty
        End If

        '8. Sales (from SalesOrder via Picking/Packing)
        g_PD_Prefix = String.Empty
        g_PD_Postfix = String.Empty
        ' The textbox is named for picking, but its value lands in the g_PD_ globals used for
        ' sales.
        If txtPickingPrefix.Text.Trim <> String.Empty Then
            g_PD_Prefix = txtPickingPrefix.Text.Trim
        End If
        If cmbPickingPostfix.Text.ToString().Trim <> String.Empty Then
            Select Case cmbPickingPostfix.Text.ToString().Trim.ToUpper
                Case clsDocPostFix.dPostFixEN(clsDocPostFix.ePostFix.YYMM).ToString().ToUpper
                    g_PD_Postfix = g_strYYMM
                Case Else
                    g_PD_Postfix = cmbPickingPostfix.Text.Trim
            End Select
        Else
            g_PD_Postfix = String.Empty
        End If

        '9. Packing
        g_PK_Prefix = String.Empty
        g_PK_Postfix = String.Empty
        If txtPackingPrefix.Text.Trim <> String.Empty Then
            g_PK_Prefix = txtPackingPrefix.Text.Trim
        End If
        If cmbPackingPostfix.Text.ToString().Trim <> String.Empty Then
            Select Case cmbPackingPostfix.Text.ToString().Trim.ToUpper
                Case clsDocPostFix.dPostFixEN(clsDocPostFix.ePostFix.YYMM).ToString().ToUpper
                    g_PK_Postfix = g_strYYMM
                Case Else
                    g_PK_Postfix = cmbPackingPostfix.Text.Trim
            End Select
        Else
            g_PK_Postfix = String.Empty
        End If

        '10.Delivery Order
        g_Ship_Prefix = String.Empty
        g_Ship_Postfix = String.Empty
        If txtShipPrefix.Text.Trim <> String.Empty Then
            g_Ship_Prefix = txtShipPrefix.Text.Trim
        End If
        If cmbShipPostfix.Text.ToString().Trim <> String.Empty Then
            Select Case cmbShipPostfix.Text.ToString().Trim.ToUpper
                Case clsDocPostFix.dPostFixEN(clsDocPostFix.ePostFix.YYMM).ToString().ToUpper
                    g_Ship_Postfix = g_strYYMM
                Case Else
                    g_Ship_Postfix = cmbShipPostfix.Text.Trim
            End Select
        Else
            g_Ship_Postfix = String.Empty
        End If

        '8. Goods-In
        If txtDoPrefix.Text.Trim() <> String.Empty Then
            g_DO_Prefix = txtDoPrefix.Text.Trim()
        Else
            ' This block clears the prefix in an Else branch instead of resetting it first; the
            ' result is the same, and a blank box gives an empty prefix.
            g_DO_Prefix = String.Empty
        End If
        If cmbDoPostfix.Text.ToString.Trim() <> String.Empty Then
            Select Case cmbDoPostfix.Text.ToString().Trim.ToUpper
                Case clsDocPostFix.dPostFixEN(clsDocPostFix.ePostFix.YYMM).ToString().ToUpper
                    g_DO_Postfix = g_strYYMM
                Case Else
                    g_DO_Postfix = cmbDoPostfix.Text.Trim
            End Select
        Else
            g_DO_Postfix = String.Empty
        End If

        '24. Sales Invoice
        g_Invoice_Prefix = String.Empty
        ' The sales-invoice values follow the same reset-then-fill pattern, so an emptied textbox
        ' or combo always clears the stored value.
        g_Invoice_Postfix = String.Empty
        If txtInvoicePrefix.Text.Trim <> String.Empty Then
            g_Invoice_Prefix = txtInvoicePrefix.Text.Trim
        End If
        If cmbInvoicePostfix.Text.ToString().Trim <> String.Empty Then
            Select Case cmbInvoicePostfix.Text.ToString().Trim.ToUpper
                Case clsDocPostFix.dPostFixEN(clsDocPostFix.ePostFix.YYMM).ToString().ToUpper
                    g_Invoice_Postfix = g_strYYMM
                Case Else
                    g_Invoice_Postfix = cmbInvoicePostfix.Text.Trim
            End Select
        Else
            g_Invoice_Postfix = String.Empty
        End If

        '25. Sales Payment
        g_Payment_Prefix = String.Empty
        g_Payment_Postfix = String.Empty
        If txtSalesPaymentPrefix.Text.Trim <> String.Empty Then
            g_Payment_Prefix = txtSalesPaymentPrefix.Text.Trim
        End If
        If cmbSalesPaymentPostfix.Text.ToString().Trim <> String.Empty Then
            Select Case cmbSalesPaymentPostfix.Text.ToString().Trim.ToUpper
                Case clsDocPostFix.dPostFixEN(clsDocPostFix.ePostFix.YYMM).ToString().ToUpper
                    g_Payment_Postfix = g_strYYMM
                Case Else
                    g_Payment_Postfix = cmbSalesPaymentPostfix.Text.Trim
            End Select
        Else
            g_Payment_Postfix = String.Empty
        End If

        '26. Sales'Return
        g_ProductsReturn_Prefix = String.Empty
        ' The sales-return controls write to the g_ProductsReturn_ globals.
        g_ProductsReturn_Postfix = String.Empty
        If txtSalesReturnPrefix.Text.Trim <> String.Empty Then
            g_ProductsReturn_Prefix = txtSalesReturnPrefix.Text.Trim
        End If
        If cmbSalesReturnPostfix.Text.ToString().Trim <> String.Empty Then
            Select Case cmbSalesReturnPostfix.Text.ToString().Trim.ToUpper
                Case clsDocPostFix.dPostFixEN(clsDocPostFix.ePostFix.YYMM).ToString().ToUpper
                    g_ProductsReturn_Postfix = g_strYYMM
                Case Else
                    g_ProductsReturn_Postfix = cmbSalesReturnPostfix.Text.Trim
            End Select
        Else
            g_ProductsReturn_Postfix = String.Empty
        End If

        '12. Purchase Order
        g_PO_Prefix = String.Empty
        g_PO_Postfix = String.Empty
        If txtPoPrefix.Text.Trim <> String.Empty Then
            g_PO_Prefix = txtPoPrefix.Text.Trim()
        End If
        If cmbPOPostfix.Text.ToString().Trim <> String.Empty Then
            Select Case cmbPOPostfix.Text.ToString().Trim.ToUpper
                Case clsDocPostFix.dPostFixEN(clsDocPostFix.ePostFix.YYMM).ToString().ToUpper
                    g_PO_Postfix = g_strYYMM
                Case Else
                    g_PO_Postfix = cmbPOPostfix.Text.Trim
            End Select
        Else
            g_PO_Postfix = String.Empty
        End If

        '13. GRN
        g_GRN_Prefix = String.Empty
        g_GRN_Postfix = String.Empty
        If txtGRNPrefix.Text.Trim <> String.Empty Then
            g_GRN_Prefix = txtGRNPrefix.Text.Trim
        End If
        If cmbGrnPostfix.Text.ToString().Trim <> String.Empty Then
            Select Case cmbGrnPostfix.Text.ToString().Trim.ToUpper
                Case clsDocPostFix.dPostFixEN(clsDocPostFix.ePostFix.YYMM).ToString().ToUpper
                    g_GRN_Postfix = g_strYYMM
                Case Else
                    g_GRN_Postfix = cmbGrnPostfix.Text.Trim
            End Select
        Else
            g_GRN_Postfix = String.Empty
        End If

        '14. Purchase Bill
        g_Purchase_Bill_Prefix = String.Empty
        g_Purchase_Bill_Postfix = String.Empty
        If txtPurchaseBillPrefix.Text.Trim <> String.Empty Then
            g_Purchase_Bill_Prefix = txtPurchaseBillPrefix.Text.Trim
        End If
        If cmbPurchaseBillPostfix.Text.ToString().Trim <> String.Empty Then
            Select Case cmbPurchaseBillPostfix.Text.ToString().Trim.ToUpper
                Case clsDocPostFix.dPostFixEN(clsDocPostFix.ePostFix.YYMM).ToString().ToUpper
                    g_Purchase_Bill_Postfix = g_strYYMM
                Case Else
                    g_Purchase_Bill_Postfix = cmbPurchaseBillPostfix.Text.Trim
            End Select
        Else
            g_Purchase_Bill_Postfix = String.Empty
        End If

        '15. PurchasePayment
        g_PoPayment_Prefix = String.Empty
        g_PoPayment_Postfix = String.Empty
        If txtPoPayPrefix.Text.Trim <> String.Empty Then
            g_PoPayment_Prefix = txtPoPayPrefix.Text.Trim
        End If
        If cmbPoPayPostfix.Text.ToString().Trim <> String.Empty Then
            Select Case cmbPoPayPostfix.Text.ToString().Trim.ToUpper
                Case clsDocPostFix.dPostFixEN(clsDocPostFix.ePostFix.YYMM).ToString().ToUpper
                    g_PoPayment_Postfix = g_strYYMM
                Case Else
                    g_PoPayment_Postfix = cmbPoPayPostfix.Text.Trim
            End Select
        Else
            g_PoPayment_Postfix = String.Empty
        End If

        '19. Purchase Return
        g_GoodsReturn_Prefix = String.Empty
        ' The purchase-return controls txtGoodsReturnPrefix and cmbGoodReturnPostfix write to the
        ' g_GoodsReturn_ globals.
        g_GoodsReturn_Postfix = String.Empty
        If txtGoodsReturnPrefix.Text.Trim <> String.Empty Then
            g_GoodsReturn_Prefix = txtGoodsReturnPrefix.Text.Trim
        End If
        If cmbGoodReturnPostfix.Text.ToString().Trim <> String.Empty Then
            Select Case cmbGoodReturnPostfix.Text.ToString().Trim.ToUpper
                Case clsDocPostFix.dPostFixEN(clsDocPostFix.ePostFix.YYMM).ToString().ToUpper
                    g_GoodsReturn_Postfix = g_strYYMM
                Case Else
                    g_GoodsReturn_Postfix = cmbGoodReturnPostfix.Text.Trim
            End Select
        Else
            g_GoodsReturn_Postfix = String.Empty
        End If


    End Sub
#End Region
#Region "Function"

    ''' <summary>
    ''' Order matters here. My.Settings.Save runs partway through, so only values assigned to
    ''' My.Settings before that call are persisted. Everything after it, including WriteConfig's
    ''' prefixes and the date and location options, changes only globals and thCultureInfo.
    ''' </summary>
    Private Sub SaveSetting()
        '==Sales GST
        If Not glkTaxScheme.EditValue Is Nothing Then
            ' With no tax scheme selected, TaxSchemeId keeps whatever value it held before.
            TaxSchemeId = GetInteger(glkTaxScheme.EditValue)
        End If

        '==UOM
        g_Use_UOM_Conversion = chkEnableUOMConversion.Checked
        '==Print tag In
        g_Use_Printtag_IN = chkenablePrinttagIN.Checked
        '==Print tag Out For SO
        g_Use_Printtag_OUT = chkAutoPrintTagOUT.Checked
        '==Update Item
        g_Use_AutoUpdateItem = chkEnableAutoUpdateItem.Checked
        '==Currency
        g_Currency_Selected = CurrencyLookupEdit.EditValue.ToString()
        '==Symbol $ 
        If chkCurrSymbol.Checked Then
            ' Checking chkCurrSymbol blanks only the global symbol. thCultureInfo keeps its
            ' previous CurrencySymbol, so "c" formatting through that culture still shows the old
            ' symbol.
            g_Currency_Symbol = String.Empty
        Else
            g_Currency_Symbol = txtCurrSymbol.Text
            thCultureInfo.NumberFormat.CurrencySymbol = txtCurrSymbol.Text
        End If
        '==Num Decimal
        g_Num_Decimal = CInt(cmbNumDecimal.Text.Trim)
        ' CInt throws on non-numeric combo text such as an empty string. That ends SaveSetting
        ' before anything reaches My.Settings.Save.
        g_Currency_Decimal = CInt(cmbCurrDecimal.Text.Trim)
        ' These are standard .NET numeric format strings. With 2 decimals, g_Num_Format is "n2",
        ' which formats 1234.5 as "1,234.50" in a comma-grouping culture, and g_Currency_Format is
        ' "c2", which adds the culture's currency symbol.
        g_Num_Format = "n" & CStr(g_Num_Decimal)
        g_Currency_Format = "c" & CStr(g_Currency_Decimal)
        ' These My.Settings assignments become persistent only when My.Settings.Save runs below.
        My.Settings.overbarprinter = cmbPrinter.Text
        My.Settings.decimalallowed = g_Num_Decimal
        My.Settings.CurrencyPlaces = g_Currency_Decimal
        My.Settings.useTreeLoc = chkEnableTreeStructure.Checked
        My.Settings.disable_stock_take_audit = chkDisableSrMomeLog.Checked
        My.Settings.allow_group_picking_to_inv = chkGrpDoToInv.Checked
        My.Settings.disable_view_itemuom_excel = chkImportExcelSoPO.Checked
        If chkDirectPrintPreview.Checked = True Then
            My.Settings.direct_print_preview = True
        Else
            My.Settings.direct_print_preview = False
        End If
        My.Settings.allowed_picking_order_by_salesorder = chkPickBasedOrderNo.Checked
        My.Settings.Save()
        ' These two globals are read back from My.Settings after saving, so they match exactly
        ' what was stored.
        g_GroupProductInSO_No_Filter_Price = My.Settings.allow_group_picking_to_inv
        g_OverBarPrinter = My.Settings.overbarprinter
        ' When Sales person selecte a customer not in Customer Group should they be promoted before retrieving documents.
        g_PromptUserIfCustomerNotInSalesPerson = Me.chkPromptUserIfNotRetrieveFollowRule.Checked
        'If the salesperson select a Customer not in Customer group should they be unable to retrieve documents
        g_BlockUserIfCustomerNotInSalesPerson = Me.chkBlockUserRetrieveIfNotFollowRule.Checked

        ' If neither radio button is checked, g_UseSequenceTypeID keeps its earlier value and no
        ' sequence check runs.
        If rdUseGeneral.Checked = True Then
            g_UseSequenceTypeID = "2.0"
        ElseIf rdUseCustomCat.Checked = True Then
            g_UseSequenceTypeID = "1.0"
            ' The helper gets the local SQL connection, the sequence type just set and the
            ' company. When IsCustomSequenceCreated returns False, only an error box is shown; the
            ' save still continues through WriteConfig and the remaining settings.
            Dim thSequece As New clsCreateCustomSequece(g_LocalSQLConn, g_UseSequenceTypeID, g_CompanyID)
            If Not thSequece.IsCustomSequenceCreated() Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_GENERAL_CREATE_SEQ_FAILED, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            thSequece = Nothing
        End If

        ' Prefixes and postfixes are resolved here, after the sequence type is chosen. They go
        ' only into globals.
        WriteConfig()

        g_Date_Format = cmbDateFormat.Text
        ' The date pattern and separator are changed on the shared thCultureInfo, so later date
        ' formatting through it follows the new choice.
        thCultureInfo.DateTimeFormat.ShortDatePattern = cmbDateFormat.Text
        thCultureInfo.DateTimeFormat.DateSeparator = cmbDateSeparator.Text
        g_Use_Locationtree_Sort = chkEnableTreeStructure.Checked
        ' The checkbox maps to the literal values "SEPARATE" or "MIX" in g_ProdLoc_DefaultLocType.
        If chkUseSeperateSeq.Checked = True Then
            g_ProdLoc_DefaultLocType = "SEPARATE"
        Else
            g_ProdLoc_DefaultLocType = "MIX"
        End If
        g_Use_PartPick_NoPick = chkAllowPartPick.Checked
        g_AllowedPickingOrderBySalesOrder = chkPickBasedOrderNo.Checked


    End Sub

#End Region

#Region "Control Event"
    ''' <summary>
    ''' The button's behaviour depends on its caption. Matching the save resource string saves and
    ''' matching the close resource string closes the tab through g_MainForm. Any other caption does
    ''' nothing.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        If cmdSave.Text = My.Resources.String_COM_cmdSave2_Text Then
            SaveSystemSetting()
        ElseIf cmdSave.Text = My.Resources.String_COM_cmdClose2_Text Then
            g_MainForm.XtraTabControlMain_CloseButtonClick(Me, e)
        End If
    End Sub

    ''' <summary>
    ''' This mirrors cmdSave_Click with the captions swapped, but the close case calls Me.Close
    ''' directly instead of going through g_MainForm.
    ''' </summary>
    Public Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        If cmdClose.Text = My.Resources.String_COM_cmdClose2_Text Then
            Me.Close()
        ElseIf cmdClose.Text = My.Resources.String_COM_cmdSave2_Text Then
            SaveSystemSetting()
        End If
    End Sub

#End Region

End Class
