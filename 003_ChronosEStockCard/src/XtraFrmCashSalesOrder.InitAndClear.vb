' Sets up and resets the cash sales order form: it fills customer fields from a customer lookup,
' seeds defaults for a new transaction, opens an existing transaction in view mode, and empties
' the grids, search panel and entry fields. ClearScreen is the full reset; it rebuilds grid
' styles, runs the clear routines and finally reapplies numeric masks. InitDefaultValue sets
' scheme defaults and then runs InitNewTransactionValue. ClearGridDetail replaces
' m_dsCashSalesOrder and m_dsCashSalesOrderDetail with freshly filled schema.
' GetSelectedCustomerInfo writes the shipping address into m_dsCashSalesOrder, so it depends on
' that dataset having been built.
#Region "Imports"

Imports System.Data.SqlClient
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors
Imports Chronos
Imports DevExpress.XtraReports.UI
Imports DevExpress
Imports DevExpress.Utils
#End Region

Partial Public Class XtraFrmCashSalesOrder
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' A blank or whitespace code returns at once, leaving every field and the ship-same-as-bill
    ''' box untouched. Otherwise only the first row of the lookup result is used. When no row comes
    ''' back, the fields listed in the Else branch are cleared.
    ''' </summary>
    Protected Sub GetSelectedCustomerInfo(ByVal CustomerCode As String)
        If CustomerCode.Trim.Equals(String.Empty) Then Return
        Dim ds As New DataSet
        ds = Common.LookupCustomer(DBSetting, strEntryID, CustomerCode)
        If ds IsNot Nothing AndAlso ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
            Dim txt As New TextEdit
            ' Each custom text box reads the column named "Customer " plus its Tag, so a Tag of
            ' "Name" reads "Customer Name". Every Tag must match a returned column, or Item
            ' throws.
            For Each txt In txtCustom
                txt.EditValue = ds.Tables(0).Rows(0).Item("Customer " + txt.Tag.ToString)
            Next
            ' Telephone 2 replaces the phone field only when it is non-null and non-blank;
            ' otherwise the field keeps its earlier value.
            If Not Convert.IsDBNull(ds.Tables(0).Rows(0).Item("Customer Telephone 2")) Then
                If ds.Tables(0).Rows(0).Item("Customer Telephone 2").ToString.Trim <> String.Empty Then
                    txtCustTelNo.EditValue = ds.Tables(0).Rows(0).Item("Customer Telephone 2").ToString.Trim
                End If
            End If
            If Not Convert.IsDBNull(ds.Tables(0).Rows(0).Item("Customer Fax Number").ToString) Then
                ' The fax field is set only when the trimmed text is non-blank, so an empty fax
                ' leaves the previous value in place.
                If ds.Tables(0).Rows(0).Item("Customer Fax Number").ToString.Trim <> String.Empty Then
                    txtFaxNo.EditValue = ds.Tables(0).Rows(0).Item("Customer Fax Number").ToString.Trim
                End If
            End If
            ' Assigned unconditionally, so a missing contact becomes an empty string here before
            ' the guarded assignment further down.
            cboAttentionTo.EditValue = ds.Tables(0).Rows(0).Item("Customer Contact Person").ToString

            ' Builds the bill-to text: address lines are joined with newlines, then postcode,
            ' city, state and country are appended with spaces. Empty parts are skipped, and no
            ' separator is added while the text so far is blank. For example, Address1 "A1",
            ' Address3 "A3", Postcode "P" and City "C" give "A1", a newline, then "A3 P C".
            Dim strAddress As String = ""
            If ds.Tables(0).Rows(0).Item("Customer Address1").ToString <> String.Empty Then strAddress += ds.Tables(0).Rows(0).Item("Customer Address1").ToString
            If ds.Tables(0).Rows(0).Item("Customer Address2").ToString <> String.Empty Then
                If strAddress.Trim <> String.Empty Then strAddress += ControlChars.NewLine
                strAddress += ds.Tables(0).Rows(0).Item("Customer Address2").ToString
            End If
            If ds.Tables(0).Rows(0).Item("Customer Address3").ToString <> String.Empty Then
                If strAddress.Trim <> String.Empty Then strAddress += ControlChars.NewLine
                strAddress += ds.Tables(0).Rows(0).Item("Customer Address3").ToString
            End If
            If ds.Tables(0).Rows(0).Item("Customer Address4").ToString <> String.Empty Then
                If strAddress.Trim <> String.Empty Then strAddress += ControlChars.NewLine
                strAddress += ds.Tables(0).Rows(0).Item("Customer Address4").ToString
            End If
            If ds.Tables(0).Rows(0).Item("Customer Postcode").ToString <> String.Empty Then
                If strAddress.Trim <> String.Empty Then strAddress += " "
                strAddress += ds.Tables(0).Rows(0).Item("Customer Postcode").ToString
            End If
            If ds.Tables(0).Rows(0).Item("Customer City").ToString <> String.Empty Then
                If strAddress.Trim <> String.Empty Then strAddress += " "
                strAddress += ds.Tables(0).Rows(0).Item("Customer City").ToString
            End If
            If ds.Tables(0).Rows(0).Item("Customer State").ToString <> String.Empty Then
                If strAddress.Trim <> String.Empty Then strAddress += " "
                strAddress += ds.Tables(0).Rows(0).Item("Customer State").ToString
            End If
            If ds.Tables(0).Rows(0).Item("Customer Country").ToString <> String.Empty Then
                If strAddress.Trim <> String.Empty Then strAddress += " "
                strAddress += ds.Tables(0).Rows(0).Item("Customer Country").ToString
            End If
            ' Currency and payment term are replaced only when the customer has a value, so blanks
            ' keep the current selection.
            If ds.Tables(0).Rows(0).Item("Customer Currency").ToString <> String.Empty Then
                glkCurrency.EditValue = ds.Tables(0).Rows(0).Item("Customer Currency").ToString
            End If
            If ds.Tables(0).Rows(0).Item("Customer Contact Person").ToString <> String.Empty Then
                cboAttentionTo.EditValue = ds.Tables(0).Rows(0).Item("Customer Contact Person").ToString
            End If
            If ds.Tables(0).Rows(0).Item("Customer Payment Term").ToString <> String.Empty Then
                glkPaymentTerm.EditValue = ds.Tables(0).Rows(0).Item("Customer Payment Term").ToString
            End If

            ' Unlike currency and payment term, the sales person is always overwritten, even when
            ' the customer has none.
            glkSalesInCharge.EditValue = Common.GetString(ds.Tables(0).Rows(0).Item("Customer Sales Person"))

            ' Builds the shipping text the same way as the bill-to text, but with five address
            ' lines and an extra Area part after State.
            Dim str As String = ""
            If ds.Tables(0).Rows(0).Item("Customer Shipping Address1").ToString <> String.Empty Then str += ds.Tables(0).Rows(0).Item("Customer Shipping Address1").ToString
            If ds.Tables(0).Rows(0).Item("Customer Shipping Address2").ToString <> String.Empty Then
                If str.Trim <> String.Empty Then str += ControlChars.NewLine
                str += ds.Tables(0).Rows(0).Item("Customer Shipping Address2").ToString
            End If
            If ds.Tables(0).Rows(0).Item("Customer Shipping Address3").ToString <> String.Empty Then
                If str.Trim <> String.Empty Then str += ControlChars.NewLine
                str += ds.Tables(0).Rows(0).Item("Customer Shipping Address3").ToString
            End If
            If ds.Tables(0).Rows(0).Item("Customer Shipping Address4").ToString <> String.Empty Then
                If str.Trim <> String.Empty Then str += ControlChars.NewLine
                str += ds.Tables(0).Rows(0).Item("Customer Shipping Address4").ToString
            End If
            If ds.Tables(0).Rows(0).Item("Customer Shipping Address5").ToString <> String.Empty Then
                If str.Trim <> String.Empty Then str += ControlChars.NewLine
                str += ds.Tables(0).Rows(0).Item("Customer Shipping Address5").ToString
            End If
            If ds.Tables(0).Rows(0).Item("Customer Shipping Postcode").ToString <> String.Empty Then
                If str.Trim <> String.Empty Then str += " "
                str += ds.Tables(0).Rows(0).Item("Customer Shipping Postcode").ToString
            End If
            If ds.Tables(0).Rows(0).Item("Customer Shipping City").ToString <> String.Empty Then
                If str.Trim <> String.Empty Then str += " "
                str += ds.Tables(0).Rows(0).Item("Customer Shipping City").ToString
            End If
            If ds.Tables(0).Rows(0).Item("Customer Shipping State").ToString <> String.Empty Then
                If str.Trim <> String.Empty Then str += " "
                str += ds.Tables(0).Rows(0).Item("Customer Shipping State").ToString
            End If
            If ds.Tables(0).Rows(0).Item("Customer Shipping Area").ToString <> String.Empty Then
                If str.Trim <> String.Empty Then str += " "
                str += ds.Tables(0).Rows(0).Item("Customer Shipping Area").ToString
            End If
            If ds.Tables(0).Rows(0).Item("Customer Shipping Country").ToString <> String.Empty Then
                If str.Trim <> String.Empty Then str += " "
                str += ds.Tables(0).Rows(0).Item("Customer Shipping Country").ToString
            End If
            MemoBilLTo.EditValue = strAddress
            ' The shipping address goes into the order dataset rather than into a control, so
            ' m_dsCashSalesOrder must already exist.
            SalesComm.UpdateShippingAddress(m_dsCashSalesOrder, str)
        Else
            ' No matching customer: the derived fields are cleared, but the custom text boxes keep
            ' their previous values.
            MemoBilLTo.EditValue = Nothing
            txtCustTelNo.EditValue = Nothing
            txtFaxNo.EditValue = Nothing
            cboAttentionTo.EditValue = Nothing
            glkCurrency.EditValue = Nothing
            glkPaymentTerm.EditValue = Nothing
            glkSalesInCharge.EditValue = Nothing
        End If
        ' Runs after any non-blank lookup, found or not, so the shipping address is treated as
        ' separate from billing.
        ChkShipSameBill.Checked = False
    End Sub
    ''' <summary>
    ''' Resets the header to a new, unsaved transaction: invalid IDs, the default revision, an empty
    ''' number and status, and today's dates.
    ''' </summary>
    Protected Sub InitNewTransactionValue()
        TxnID = INT_INVALID
        RevTxnID = INT_INVALID
        RevTxnNo = INT_DEFAULTVALUE
        txtRevision.Text = RevTxnNo
        txtTxnNo.Text = String.Empty
        txtStatus.Text = String.Empty
        dtTxnDate.EditValue = Today
        glkSalesInCharge.EditValue = Nothing
        ' The sales person lookup can only show the current user if that user ID is in its table.
        ' If the ID is missing, a row holding only the User ID is added. Single quotes in the ID
        ' are doubled so the Select filter expression stays valid.
        If glkSalesInCharge.Properties.DataSource IsNot Nothing Then
            Dim rows() As DataRow = TryCast(glkSalesInCharge.Properties.DataSource, DataTable).Select("[User ID]='" & Replace(CurrentUser.UserID, "'", "''") & "'")
            If rows Is Nothing OrElse rows.Length = 0 Then
                Dim row As DataRow = TryCast(glkSalesInCharge.Properties.DataSource, DataTable).NewRow
                row.Item("User ID") = CurrentUser.UserID
                TryCast(glkSalesInCharge.Properties.DataSource, DataTable).Rows.Add(row)
            End If
        End If
        ' Assigned even when the lookup has no data source, in which case there is no row to
        ' match.
        glkSalesInCharge.EditValue = CurrentUser.UserID
        ' New transactions start with shipping the same as billing, whereas a customer lookup
        ' later unchecks it.
        ChkShipSameBill.CheckState = CheckState.Checked
        glkCurrency.EditValue = DefaultCurrency
        dtpReqDelivery.EditValue = Today
    End Sub
    ''' <summary>
    ''' Sets the search, price scheme and tax scheme defaults before the transaction header is
    ''' reset.
    ''' </summary>
    Protected Sub InitDefaultValue()
        If cmbSearchBy.Properties.Items.Count > 0 Then cmbSearchBy.SelectedIndex = 0
        glkPriceScheme.EditValue = 6
        glkTaxScheme.EditValue = DEFAULT_TaxSchemeID
        InitNewTransactionValue()

        ' A conversion info object is created when none exists, or replaced once the previous one
        ' has been converted. An unconverted one is kept, so a pending conversion survives the
        ' reset.
        If mSalesModuleConvertToInfo Is Nothing Then
            mSalesModuleConvertToInfo = New SalesModuleConvertToInfo()
        ElseIf mSalesModuleConvertToInfo.AlreadyConvert Then
            mSalesModuleConvertToInfo = Nothing
            mSalesModuleConvertToInfo = New SalesModuleConvertToInfo()
        End If
    End Sub

    ''' <summary>
    ''' Acts only in View mode with non-null info; every other call does nothing. A row is created
    ''' from the result table but never added to it; it only carries the transaction ID and revision
    ''' into GetTxnMasterRow, and the controls are switched to view mode only after that load.
    ''' </summary>
    Public Sub InitScreenMode(ByVal ScreenMode As ScreenMode, ByVal InitScreenInfo As InitScreenInfo)
        If ScreenMode = ScreenMode.View AndAlso InitScreenInfo IsNot Nothing Then
            TxnID = InitScreenInfo.TxnNo
            RevTxnID = InitScreenInfo.RevTxnNo
            If TxnID.Trim <> STR_INVALID AndAlso RevTxnID <> INT_INVALID Then
                Dim row As DataRow = dsTxnResult.Tables(0).NewRow
                row(XmlTxnNode.Attributes.TxnID) = TxnID
                row(XmlTxnNode.Attributes.RevisionNo) = RevTxnID
                GetTxnMasterRow(row, False)
                row = Nothing
                EnableControl(ScreenMode.View)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each lookup is set to Nothing and then to an empty string, so the editors end with an empty
    ''' value. The result grid is unbound and the search result holder is replaced with a new
    ''' instance.
    ''' </summary>
    Protected Sub ClearSearchPanel()
        glkCashNo.EditValue = Nothing
        glkCashNo.EditValue = String.Empty
        glkSearchCustomer.EditValue = Nothing
        glkSearchCustomer.EditValue = String.Empty
        gcTxnList.DataSource = Nothing
        clsResult = New clsResultAdvancedSearchSales
    End Sub
    ''' <summary>
    ''' Gives the deposit, delivery charge, net amount and tax amount boxes a numeric key filter, a
    ''' numeric mask in DBdecimalformat that is also used for display, and right alignment. The tax
    ''' amount is read-only. The repository editor shared by the grid gets the same mask.
    ''' </summary>
    Protected Sub AddRestrictKeyStroke()

        RepTextEdit.Mask.EditMask = DBdecimalformat
        RepTextEdit.Mask.UseMaskAsDisplayFormat = True
        RepTextEdit.Mask.MaskType = Mask.MaskType.Numeric

        'Lesser Deposit
        AddHandler txtLessDeposit.KeyPress, AddressOf NumericKeyPress
        txtLessDeposit.Properties.Appearance.TextOptions.HAlignment = HorzAlignment.Far
        txtLessDeposit.Properties.Mask.EditMask = DBdecimalformat
        txtLessDeposit.Properties.Mask.UseMaskAsDisplayFormat = True
        txtLessDeposit.Properties.Mask.MaskType = Mask.MaskType.Numeric

        'Delivery Charges
        AddHandler txtDeliveryCharges.KeyPress, AddressOf NumericKeyPress
        txtDeliveryCharges.Properties.Appearance.TextOptions.HAlignment = HorzAlignment.Far
        txtDeliveryCharges.Properties.Mask.EditMask = DBdecimalformat
        txtDeliveryCharges.Properties.Mask.UseMaskAsDisplayFormat = True
        txtDeliveryCharges.Properties.Mask.MaskType = Mask.MaskType.Numeric

        'txn Net Amount
        AddHandler txtNetAmount.KeyPress, AddressOf NumericKeyPress
        txtNetAmount.Properties.Appearance.TextOptions.HAlignment = HorzAlignment.Far
        txtNetAmount.Properties.Appearance.TextOptions.HAlignment = HorzAlignment.Far
        txtNetAmount.Properties.Mask.EditMask = DBdecimalformat
        txtNetAmount.Properties.Mask.UseMaskAsDisplayFormat = True
        txtNetAmount.Properties.Mask.MaskType = Mask.MaskType.Numeric

        'txnTaxvalue
        AddHandler txtTxnTaxAmount.KeyPress, AddressOf NumericKeyPress
        txtTxnTaxAmount.Properties.ReadOnly = True
        txtTxnTaxAmount.Properties.Appearance.TextOptions.HAlignment = HorzAlignment.Far
        txtTxnTaxAmount.Properties.Appearance.TextOptions.HAlignment = HorzAlignment.Far
        txtTxnTaxAmount.Properties.Mask.EditMask = DBdecimalformat
        txtTxnTaxAmount.Properties.Mask.UseMaskAsDisplayFormat = True
        txtTxnTaxAmount.Properties.Mask.MaskType = Mask.MaskType.Numeric

    End Sub

    ''' <summary>
    ''' Lookups are bound first, then EnableControl receives an empty string rather than a specific
    ''' screen mode.
    ''' </summary>
    Protected Sub InitData()
        BindLookupToGrid()
        EnableControl(String.Empty)
    End Sub

    ''' <summary>
    ''' Grid styles are created before the clear routines, because ClearGridDetail formats grid
    ''' columns. The key and mask setup runs last.
    ''' </summary>
    Protected Sub ClearScreen()

        HyperLinkEditAttachment.EditValue = "<Please click here to open the attachment>"
        HyperLinkAddMoreInfo.EditValue = "<Please click here to add more info>"

        lycMain.OptionsCustomizationForm.ShowPropertyGrid = True

        CreateItemUOMTableStyle()
        CreateLHSGridTableStyle()
        ClearCustomerInfo()
        ClearReserveColValue()
        ClearGridDetail()
        ClearTxn()
        ClearSearchPanel()
        AddRestrictKeyStroke()

    End Sub

    ''' <summary>
    ''' The grid is unbound before its datasets are discarded. The master dataset is rebuilt from
    ''' the quotation schema and given a single blank row: DBNull defaults, an empty item code and
    ''' IS_CHANGED False. The detail dataset gets only its schema and no rows.
    ''' </summary>
    Protected Sub ClearGridDetail()
        gc.DataSource = Nothing
        m_dsCashSalesOrder = Nothing
        clsSalesQuotation.FillSalesQuoteMasterScheme(m_dsCashSalesOrder)
        Dim row As DataRow = m_dsCashSalesOrder.Tables(0).NewRow
        Common.AddDBNullValueIntoDataRow(row)
        row(ITEM_CODE) = String.Empty
        row(IS_CHANGED) = False
        m_dsCashSalesOrder.Tables(0).Rows.Add(row)

        m_dsCashSalesOrderDetail = Nothing
        clsNewCashSalesOrder.FillCashSalesOrderDetailScheme(m_dsCashSalesOrderDetail)

        ' Runs after both datasets are rebuilt, so the formatting is applied to the new column
        ' set.
        AddFormatToGridColumn()

    End Sub

End Class
