' Loads a chosen customer's details into the invoice form and resets the form to a blank new
' transaction. ClearScreen runs the reset steps in a fixed order. ClearGridDetail rebuilds dsTxn
' with a single blank master row, and GetSelectedCustomerInfo later writes the customer's shipping
' address into that dataset through SalesComm.UpdateShippingAddress. InitDefaultValue marks the
' form as a new transaction and keeps the m_Convert helper across resets until that helper reports
' it has already converted. AddRestrictKeyStroke gives the amount editors numeric key filtering
' and a shared numeric mask.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls


Partial Public Class XtraFrmInvoiceNo
    Inherits DevExpress.XtraEditors.XtraForm

#Region "User Defined Variable"
    ''' <summary>
    ''' Master invoice dataset; ClearGridDetail replaces it with a fresh one holding one blank row,
    ''' and the customer's ship-to text is written into it.
    ''' </summary>
    Private dsTxn As DataSet
    ''' <summary>
    ''' Set from RevisionCode on every new transaction and mirrored into txtRevision.
    ''' </summary>
    Private m_RevisionNo As String
    ''' <summary>
    ''' Replaced by an empty result object each time the search panel is cleared.
    ''' </summary>
    Private m_SearchResult As clsResultAdvancedSearchSales
    ''' <summary>
    ''' Created on first use by InitDefaultValue and recreated only after its AlreadyConvert flag
    ''' becomes true; otherwise it survives resets.
    ''' </summary>
    Private m_Convert As SalesModuleConvertToInfo
    ''' <summary>
    ''' Each item is read as a TextEdit whose Tag is a column-name suffix, so every entry must be a
    ''' TextEdit with a non-null Tag, or the loop below throws.
    ''' </summary>
    Private m_arrControl As ArrayList
#End Region


    ''' <summary>
    ''' Looks up the customer by code and copies the first row of the first returned table into the
    ''' form; a blank code or the combo's null text changes nothing.
    ''' </summary>
    Protected Sub GetSelectedCustomerInfo(ByVal CustomerCode As String)
        Dim intDebtorSysId As Integer = 0

        Dim clsCustomer As New clsCustomInfoOp
        Dim ds As DataSet

        ' Just copy new debtor information into the customer org fields.
        If CustomerCode.Trim.Equals(clsModuleObj.ComboNullText) = True Or CustomerCode.Trim = String.Empty Then
            Exit Sub
        Else
            ds = New DataSet
            ds = Common.LookupCustomer(enDBSetting, ViewEditDBName, CustomerCode)

            ' A missing dataset, a missing table or zero rows all go to the Else branch, which
            ' clears the customer fields.
            If Not ds Is Nothing AndAlso ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then

                Dim txt As New TextEdit
                ' The column read is CCUSTNAME joined to the control's Tag; for a Tag of "1", the
                ' column name is CCUSTNAME followed by "1".
                For Each txt In m_arrControl
                    txt.EditValue = ds.Tables(0).Rows(0).Item(clsCustomInfoOp.CCUSTNAME & txt.Tag.ToString)
                Next
                ' Phone is overwritten only when the value is neither DBNull nor blank, so a
                ' customer without a phone leaves the previous number in place.
                If Convert.IsDBNull(ds.Tables(0).Rows(0).Item(clsCustomInfoOp.CPHONE)) = False Then
                    If ds.Tables(0).Rows(0).Item(clsCustomInfoOp.CPHONE).ToString.Trim <> String.Empty Then
                        txtCustTelNo.EditValue = ds.Tables(0).Rows(0).Item(clsCustomInfoOp.CPHONE).ToString.Trim
                    End If
                End If
                ' The value is converted to a string before the DBNull test, and a DBNull converts
                ' to an empty string, so the blank check on the next line is what skips a missing
                ' fax.
                If Convert.IsDBNull(ds.Tables(0).Rows(0).Item(clsCustomInfoOp.CFAX).ToString) = False Then
                    If ds.Tables(0).Rows(0).Item(clsCustomInfoOp.CFAX).ToString.Trim <> String.Empty Then
                        txtFaxNo.EditValue = ds.Tables(0).Rows(0).Item(clsCustomInfoOp.CFAX).ToString.Trim
                    End If
                End If

                ' Attention-to always takes the contact text here, so a DBNull contact sets it to
                ' an empty string.
                cboAttentionTo.EditValue = ds.Tables(0).Rows(0).Item(clsCustomInfoOp.CCONTACT).ToString
                ' Non-empty address parts are joined with newlines in the order door, building,
                ' street, town, city, state, postcode, country. A newline is added only once the
                ' text so far is non-blank after trimming, so with door "  " and building "X" the
                ' result is "  X" with no line break.
                Dim strBillTo As String = ""
                If ds.Tables(0).Rows(0).Item(clsCustomInfoOp.CADDDOOR).ToString() <> String.Empty Then strBillTo += ds.Tables(0).Rows(0).Item(clsCustomInfoOp.CADDDOOR).ToString()
                If ds.Tables(0).Rows(0).Item(clsCustomInfoOp.CADDBLDGN).ToString <> String.Empty Then
                    If strBillTo.Trim <> String.Empty Then
                        strBillTo += vbNewLine
                    End If
                    strBillTo += ds.Tables(0).Rows(0).Item(clsCustomInfoOp.CADDBLDGN).ToString()
                End If
                If ds.Tables(0).Rows(0).Item(clsCustomInfoOp.CADDSTREET).ToString <> String.Empty Then
                    If strBillTo.Trim <> String.Empty Then
                        strBillTo += vbNewLine
                    End If
                    strBillTo += ds.Tables(0).Rows(0).Item(clsCustomInfoOp.CADDSTREET).ToString()
                End If

                If ds.Tables(0).Rows(0).Item(clsCustomInfoOp.CADDTOWN).ToString <> String.Empty Then
                    If strBillTo.Trim <> String.Empty Then
                        strBillTo += vbNewLine
                    End If
                    strBillTo += ds.Tables(0).Rows(0).Item(clsCustomInfoOp.CADDTOWN).ToString()
                End If
                If ds.Tables(0).Rows(0).Item(clsCustomInfoOp.CADDCITY).ToString <> String.Empty Then
                    If strBillTo.Trim <> String.Empty Then
                        strBillTo += vbNewLine
                    End If
                    strBillTo += ds.Tables(0).Rows(0).Item(clsCustomInfoOp.CADDCITY).ToString()
                End If
                If ds.Tables(0).Rows(0).Item(clsCustomInfoOp.CADDSTATE).ToString <> String.Empty Then
                    If strBillTo.Trim <> String.Empty Then
                        strBillTo += vbNewLine
                    End If
                    strBillTo += ds.Tables(0).Rows(0).Item(clsCustomInfoOp.CADDSTATE).ToString()
                End If

                If ds.Tables(0).Rows(0).Item(clsCustomInfoOp.CADDCODE).ToString <> String.Empty Then
                    If strBillTo.Trim <> String.Empty Then
                        strBillTo += vbNewLine
                    End If
                    strBillTo += ds.Tables(0).Rows(0).Item(clsCustomInfoOp.CADDCODE).ToString()
                End If
                If ds.Tables(0).Rows(0).Item(clsCustomInfoOp.CADDCOUNTRY).ToString <> String.Empty Then
                    If strBillTo.Trim <> String.Empty Then
                        strBillTo += vbNewLine
                    End If
                    strBillTo += ds.Tables(0).Rows(0).Item(clsCustomInfoOp.CADDCOUNTRY).ToString()
                End If
                ' Currency and payment term are replaced only by non-empty values, so an empty
                ' field keeps the current selection.
                If ds.Tables(0).Rows(0).Item(clsCustomInfoOp.CCURRCODE).ToString <> String.Empty Then
                    glkCurrency.EditValue = ds.Tables(0).Rows(0).Item(clsCustomInfoOp.CCURRCODE).ToString
                End If
                If ds.Tables(0).Rows(0).Item(clsCustomInfoOp.CCONTACT).ToString <> String.Empty Then
                    cboAttentionTo.EditValue = ds.Tables(0).Rows(0).Item(clsCustomInfoOp.CCONTACT).ToString
                End If
                If ds.Tables(0).Rows(0).Item(clsCustomInfoOp.CPTERMCODE).ToString <> String.Empty Then
                    glkPaymentTerm.EditValue = ds.Tables(0).Rows(0).Item(clsCustomInfoOp.CPTERMCODE).ToString
                End If

                ' Unlike currency and payment term, the sales person is always assigned, even when
                ' the field is empty.
                glkSalesInCharge.EditValue = Common.GetString(ds.Tables(0).Rows(0).Item(clsCustomInfoOp.CSALESASSIGNEE))

                ' The ship-to text uses the same joining rule over the delivery address fields,
                ' then appends the delivery contact and delivery phone as further lines.
                Dim strShipTo As String = ""
                If ds.Tables(0).Rows(0).Item(clsCustomInfoOp.CDADDDOOR).ToString() <> String.Empty Then strShipTo += ds.Tables(0).Rows(0).Item(clsCustomInfoOp.CDADDDOOR).ToString()
                If ds.Tables(0).Rows(0).Item(clsCustomInfoOp.CDADDBLDGN).ToString <> String.Empty Then
                    If strShipTo.Trim <> String.Empty Then
                        strShipTo += vbNewLine
                    End If
                    strShipTo += ds.Tables(0).Rows(0).Item(clsCustomInfoOp.CDADDBLDGN).ToString()
                End If
                If ds.Tables(0).Rows(0).Item(clsCustomInfoOp.CDADDSTREET).ToString <> String.Empty Then
                    If strShipTo.Trim <> String.Empty Then
                        strShipTo += vbNewLine
                    End If
                    strShipTo += ds.Tables(0).Rows(0).Item(clsCustomInfoOp.CDADDSTREET).ToString()
                End If
                If ds.Tables(0).Rows(0).Item(clsCustomInfoOp.CDADDTOWN).ToString <> String.Empty Then
                    If strShipTo.Trim <> String.Empty Then
                        strShipTo += vbNewLine
                    End If
                    strShipTo += ds.Tables(0).Rows(0).Item(clsCustomInfoOp.CDADDTOWN).ToString()
                End If
                If ds.Tables(0).Rows(0).Item(clsCustomInfoOp.CDADDCITY).ToString <> String.Empty Then
                    If strShipTo.Trim <> String.Empty Then
                        strShipTo += vbNewLine
                    End If
                    strShipTo += ds.Tables(0).Rows(0).Item(clsCustomInfoOp.CDADDCITY).ToString()
                End If
                If ds.Tables(0).Rows(0).Item(clsCustomInfoOp.CDADDSTATE).ToString <> String.Empty Then
                    If strShipTo.Trim <> String.Empty Then
                        strShipTo += vbNewLine
                    End If
                    strShipTo += ds.Tables(0).Rows(0).Item(clsCustomInfoOp.CDADDSTATE).ToString()
                End If
                If ds.Tables(0).Rows(0).Item(clsCustomInfoOp.CDADDCODE).ToString <> String.Empty Then
                    If strShipTo.Trim <> String.Empty Then
                        strShipTo += vbNewLine
                    End If
                    strShipTo += ds.Tables(0).Rows(0).Item(clsCustomInfoOp.CDADDCODE).ToString()
                End If
                If ds.Tables(0).Rows(0).Item(clsCustomInfoOp.CDADDCOUNTRY).ToString <> String.Empty Then
                    If strShipTo.Trim <> String.Empty Then
                        strShipTo += vbNewLine
                    End If
                    strShipTo += ds.Tables(0).Rows(0).Item(clsCustomInfoOp.CDADDCOUNTRY).ToString()
                End If
                If ds.Tables(0).Rows(0).Item(clsCustomInfoOp.CDCONTACT).ToString <> String.Empty Then
                    If strShipTo.Trim <> String.Empty Then
                        strShipTo += vbNewLine
                    End If
                    strShipTo += ds.Tables(0).Rows(0).Item(clsCustomInfoOp.CDCONTACT).ToString()
                End If
                If ds.Tables(0).Rows(0).Item(clsCustomInfoOp.CDPHONE).ToString <> String.Empty Then
                    If strShipTo.Trim <> String.Empty Then
                        strShipTo += vbNewLine
                    End If
                    strShipTo += ds.Tables(0).Rows(0).Item(clsCustomInfoOp.CDPHONE).ToString()
                End If

                ' Bill-to goes into the memo, but ship-to is not shown here; it is stored in
                ' dsTxn, the master dataset that ClearGridDetail builds.
                MemoBillTo.EditValue = strBillTo
                SalesComm.UpdateShippingAddress(dsTxn, strShipTo)
            Else
                ' When no customer is found, these fields are cleared, but the text edits filled
                ' from m_arrControl keep their earlier values.
                MemoBillTo.EditValue = Nothing
                txtCustTelNo.EditValue = Nothing
                txtFaxNo.EditValue = Nothing
                cboAttentionTo.EditValue = Nothing
                glkCurrency.EditValue = Nothing
                glkPaymentTerm.EditValue = Nothing
                glkSalesInCharge.EditValue = Nothing

            End If
            ' Runs for any non-blank code, found or not, so "ship same as bill" is always
            ' unchecked after a new customer is chosen.
            ChkShipSameBill.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Puts the form into new-transaction state: edit row -1, no number or status, and today's
    ''' date, which carries no time part.
    ''' </summary>
    Protected Sub InitNewTransactionValue()

        m_TxnCode = NewTransactionCode
        m_EditRowID = -1
        m_RevisionNo = RevisionCode

        txtRevision.Text = m_RevisionNo

        txtTxnNo.Text = String.Empty
        txtStatus.Text = String.Empty
        dtTxnDate.EditValue = Today
    End Sub

    Protected Sub InitDefaultValue()
        ' Selects the first search option only when the list has items, because setting index 0 on
        ' an empty list is not possible.
        If cmbSearchBy.Properties.Items.Count > 0 Then
            cmbSearchBy.SelectedIndex = 0
        End If

        InitNewTransactionValue()
        ' A helper that has not yet converted is reused, so any conversion data it holds carries
        ' over into the next new transaction.
        If m_Convert Is Nothing Then
            m_Convert = New SalesModuleConvertToInfo
        ElseIf m_Convert.AlreadyConvert Then
            m_Convert = Nothing
            m_Convert = New SalesModuleConvertToInfo
        End If
    End Sub

    ''' <summary>
    ''' Empties the search inputs, unbinds the result grid and starts a fresh search result object.
    ''' </summary>
    Protected Sub ClearSearchPanel()
        txtSearchSoNo.Text = String.Empty
        ' Each lookup is set to Nothing and then to String.Empty, so the value it ends with is an
        ' empty string.
        glkInvoiceNo.EditValue = Nothing
        glkInvoiceNo.EditValue = String.Empty
        glkSearchCustomer.EditValue = Nothing
        glkSearchCustomer.EditValue = String.Empty
        gcTxnList.DataSource = Nothing
        m_SearchResult = New clsResultAdvancedSearchSales
    End Sub
    ''' <summary>
    ''' Each amount editor gets the numeric key filter gSub_NumericOnly, right alignment and the
    ''' gFormatExchangeRateString numeric mask, which is also used for display. ClearScreen calls
    ''' this method each time it runs, and AddHandler adds a new handler on every call, so after two
    ''' resets the filter is attached twice to each editor.
    ''' </summary>
    Protected Sub AddRestrictKeyStroke()
        AddHandler txtLessDeposit.KeyPress, AddressOf gSub_NumericOnly
        txtLessDeposit.Properties.Appearance.TextOptions.HAlignment = HorzAlignment.Far
        txtLessDeposit.Properties.Mask.EditMask = gFormatExchangeRateString
        txtLessDeposit.Properties.Mask.UseMaskAsDisplayFormat = True
        txtLessDeposit.Properties.Mask.MaskType = Mask.MaskType.Numeric

        AddHandler txtDeliveryCharges.KeyPress, AddressOf gSub_NumericOnly
        txtDeliveryCharges.Properties.Appearance.TextOptions.HAlignment = HorzAlignment.Far
        txtDeliveryCharges.Properties.Mask.EditMask = gFormatExchangeRateString
        txtDeliveryCharges.Properties.Mask.UseMaskAsDisplayFormat = True
        txtDeliveryCharges.Properties.Mask.MaskType = Mask.MaskType.Numeric

        AddHandler txtNetAmount.KeyPress, AddressOf gSub_NumericOnly
        With CType(txtNetAmount.Properties, RepositoryItemTextEdit)
            .Appearance.TextOptions.HAlignment = HorzAlignment.Far
        End With

        txtNetAmount.Properties.Appearance.TextOptions.HAlignment = HorzAlignment.Far
        txtNetAmount.Properties.Mask.EditMask = gFormatExchangeRateString
        txtNetAmount.Properties.Mask.UseMaskAsDisplayFormat = True
        txtNetAmount.Properties.Mask.MaskType = Mask.MaskType.Numeric

        AddHandler txtReceiveAmount.KeyPress, AddressOf gSub_NumericOnly
        With CType(txtReceiveAmount.Properties, RepositoryItemTextEdit)
            .Appearance.TextOptions.HAlignment = HorzAlignment.Far
        End With

        txtReceiveAmount.Properties.Appearance.TextOptions.HAlignment = HorzAlignment.Far
        txtReceiveAmount.Properties.Mask.EditMask = gFormatExchangeRateString
        txtReceiveAmount.Properties.Mask.UseMaskAsDisplayFormat = True
        txtReceiveAmount.Properties.Mask.MaskType = Mask.MaskType.Numeric

        AddHandler txtTxnTaxAmount.KeyPress, AddressOf gSub_NumericOnly
        ' The tax amount is read-only but still gets the key filter and the mask, so values set
        ' from code are shown in the same numeric format.
        With CType(txtTxnTaxAmount.Properties, RepositoryItemTextEdit)
            .ReadOnly = True
            .Appearance.TextOptions.HAlignment = HorzAlignment.Far
        End With

        txtTxnTaxAmount.Properties.Appearance.TextOptions.HAlignment = HorzAlignment.Far
        txtTxnTaxAmount.Properties.Mask.EditMask = gFormatExchangeRateString
        txtTxnTaxAmount.Properties.Mask.UseMaskAsDisplayFormat = True
        txtTxnTaxAmount.Properties.Mask.MaskType = Mask.MaskType.Numeric
    End Sub
    ''' <summary>
    ''' Binds the lookup editors first, then runs EnableControl with an empty argument.
    ''' </summary>
    Protected Sub InitData()

        BindLookupToGrid()

        EnableControl(String.Empty)

    End Sub
    ''' <summary>
    ''' Resets the whole screen. The grid styles are created before any data is cleared, and the
    ''' search panel and keystroke setup come last.
    ''' </summary>
    Protected Sub ClearScreen()

        ' The hyperlink editors are reset to their prompt captions.
        Me.HyperLinkEditAttachment.EditValue = "Choose a File"
        Me.HyperLinkAddMoreInfo.EditValue = "Add More Info"

        'Add Layout Property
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
    ''' Unbinds the detail grid, then rebuilds the master and detail datasets from their schemas
    ''' before formatting the grid columns.
    ''' </summary>
    Protected Sub ClearGridDetail()
        gc.DataSource = Nothing

        dsTxn = Nothing
        ' dsTxn is Nothing when passed in, so this call must supply the dataset that the next line
        ' reads Tables(0) from.
        clsNewSalesInvoice.FillSalesInvoiceMasterScheme(dsTxn)
        ' The single master row starts with DBNull in every column; the currency rate is then set
        ' to an empty string and the flag to False before the row is added.
        Dim dr As DataRow = dsTxn.Tables(0).NewRow
        Common.AddDBNullValueIntoDataRow(dr)
        dr.Item(clsNewSalesInvoice.CCuryRate) = String.Empty
        dr.Item(clsNewSalesInvoice.CFConFlag) = False
        dsTxn.Tables(0).Rows.Add(dr)


        ' The detail dataset is always a new, empty one with the detail schema, so any earlier
        ' detail rows are dropped.
        m_dsSalesInvoiceDetail = Nothing
        m_dsSalesInvoiceDetail = New DataSet
        clsNewSalesInvoice.FillSalesInvoiceDetailScheme(m_dsSalesInvoiceDetail)

        AddFormatToGridColumn()
    End Sub
    ''' <summary>
    ''' Deletes the stored attachment record for each row that has a key value; a Nothing table does
    ''' nothing.
    ''' </summary>
    Protected Sub RemoveAttachment(ByVal attachment As DataTable)
        If Not attachment Is Nothing Then
            For Each dr As DataRow In attachment.Rows

                ' Deleted rows are skipped because ADO.NET throws when reading a deleted row's
                ' values, and rows with a DBNull key are also skipped.
                If dr.RowState <> DataRowState.Deleted AndAlso Not Convert.IsDBNull(dr.Item(clsSOAttachmentOp.CFKEY)) Then
                    DeleteAttachmentRecord(CLng(dr.Item(clsSOAttachmentOp.CRECID)))
                End If
            Next

        End If
    End Sub
    Protected Sub ResetGridLookup()

    End Sub
End Class
