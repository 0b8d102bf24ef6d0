' Resets the purchase-order form and loads data into it. ClearScreen runs the reset in a fixed
' order: grid styles, supplier info, reserve columns, a fresh master dataset with one blank row
' and an empty detail dataset, the transaction, the search panel and the numeric masks.
' GetSelectedSuppllierInfo fills supplier fields from a lookup and builds multi-line ship-to and
' bill-to addresses. The bill-to text goes into the master dataset that ClearGridDetail creates.
' InitNewTransactionValue sets the "New" and -1 markers that InitScreenMode checks before it loads
' a saved transaction in view mode.
Imports DevExpress.XtraEditors

Partial Public Class XtraFrmPurchaseOrder
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Declaration"

    ''' <summary>
    ''' Master dataset, rebuilt by ClearGridDetail with a single blank row and later passed to
    ''' SalesComm.UpdateShippingAddress with the bill-to address.
    ''' </summary>
    Private m_dsPurchaseOrderMaster As DataSet
    ''' <summary>
    ''' Used as a row template: InitScreenMode takes a new row from its first table to carry TxnNo
    ''' and RevTxnNo into GetTxnMasterRow.
    ''' </summary>
    Private m_dsTxnList As DataSet = NewTxnKeyList()
    ''' <summary>
    ''' Tax scheme written to glkTaxScheme by InitDefaultValue.
    ''' </summary>
    Private m_strTaxScheme As String
    ''' <summary>
    ''' Revision key of the current transaction; -1 marks a new one, and InitScreenMode loads
    ''' nothing while it is -1.
    ''' </summary>
    Private m_iRevTxnNo As Integer
    ''' <summary>
    ''' Transaction number; "New" marks an unsaved transaction.
    ''' </summary>
    Private m_strTxnNo As String
    ''' <summary>
    ''' Revision text shown in txtRevision, "0.0" for a new transaction.
    ''' </summary>
    Private m_strRevisionNO As String

    ''' <summary>
    ''' Replaced with a fresh instance each time ClearSearchPanel runs.
    ''' </summary>
    Private m_objResultAdvancedSearch As clsResultAdvancedSearchPurchase
    ''' <summary>
    ''' InitDefaultValue keeps this object across resets unless it is Nothing or its AlreadyConvert
    ''' flag is set.
    ''' </summary>
    Private m_ConvertToIngo As PurchaseModuleConvertToInfo
#End Region

    ''' <summary>
    ''' A blank or whitespace-only code returns at once and leaves every supplier field as it was.
    ''' </summary>
    Protected Sub GetSelectedSuppllierInfo(ByVal SupplierCode As String)
        If SupplierCode.Trim.Equals(String.Empty) Then
            Exit Sub
        End If

        Dim dsData As New DataSet
        ' Only the first row of the first returned table is read.
        dsData = Common.LookupSupplier(m_ClientDBSetting, m_ClientCoCode, SupplierCode)

        If dsData IsNot Nothing AndAlso dsData.Tables.Count > 0 AndAlso dsData.Tables(0).Rows.Count > 0 Then

            Dim textBox As New DevExpress.XtraEditors.TextEdit
            ' Each custom box's Tag gives a column suffix, so a Tag of X reads column "Supp_X".
            For Each textBox In txtCustom
                textBox.EditValue = dsData.Tables(0).Rows(0)("Supp_" & textBox.Tag.ToString)
            Next


            ' The phone number is overwritten only when the column is non-null and non-blank;
            ' otherwise the previous value stays.
            If Convert.IsDBNull(dsData.Tables(0).Rows(0)("Supp_Tel_No")) = False Then
                If Not dsData.Tables(0).Rows(0)("Supp_Tel_No").ToString.Trim = String.Empty Then
                    txtSuppTelNo.EditValue = dsData.Tables(0).Rows(0)("Supp_Tel_No").ToString.Trim
                End If
            End If
            ' The fax number is overwritten only when its trimmed text is non-blank.
            If Convert.IsDBNull(dsData.Tables(0).Rows(0)("Supp_Fax_No").ToString) = False Then
                If Not dsData.Tables(0).Rows(0)("Supp_Fax_No").ToString.Trim = String.Empty Then
                    txtFaxNo.EditValue = dsData.Tables(0).Rows(0)("Supp_Fax_No").ToString.Trim
                End If
            End If
            ' Always set first, then replaced by Supp_Contact further down when that column is
            ' non-empty.
            cboAttentionTo.EditValue = dsData.Tables(0).Rows(0)("Supp_ATTN").ToString

            ' Each non-empty part is appended, with CRLF added only when text is already present,
            ' so empty parts leave no blank lines. Example: Bldg empty, Street "A", City "B" gives
            ' "A" CRLF "B". The order runs Bldg, Street, Street2, City, State, Postal Code,
            ' Country, then Street3 last.
            Dim strShipAddress As String = ""

            If Not dsData.Tables(0).Rows(0)("Supp_ST_Bldg").ToString = String.Empty Then
                strShipAddress &= dsData.Tables(0).Rows(0)("Supp_ST_Bldg").ToString
            End If
            If Not dsData.Tables(0).Rows(0)("Supp_ST_Street").ToString = String.Empty Then
                If strShipAddress.Trim <> String.Empty Then
                    strShipAddress &= vbCrLf
                End If
                strShipAddress &= dsData.Tables(0).Rows(0)("Supp_ST_Street").ToString
            End If
            If Not dsData.Tables(0).Rows(0)("Supp_ST_Street2").ToString = String.Empty Then
                If strShipAddress.Trim <> String.Empty Then
                    strShipAddress &= vbCrLf
                End If
                strShipAddress &= dsData.Tables(0).Rows(0)("Supp_ST_Street2").ToString
            End If

            If Not dsData.Tables(0).Rows(0)("Supp_ST_City").ToString = String.Empty Then
                If strShipAddress.Trim <> String.Empty Then
                    strShipAddress &= vbCrLf
                End If
                strShipAddress &= dsData.Tables(0).Rows(0)("Supp_ST_City").ToString
            End If

            If Not dsData.Tables(0).Rows(0)("Supp_ST_State").ToString = String.Empty Then
                If strShipAddress.Trim <> String.Empty Then
                    strShipAddress &= vbCrLf
                End If
                strShipAddress &= dsData.Tables(0).Rows(0)("Supp_ST_State").ToString
            End If
            If Not dsData.Tables(0).Rows(0)("Supp_ST_Postal_Code").ToString = String.Empty Then
                If strShipAddress.Trim <> String.Empty Then
                    strShipAddress &= vbCrLf
                End If
                strShipAddress &= dsData.Tables(0).Rows(0)("Supp_ST_Postal_Code").ToString
            End If

            If Not dsData.Tables(0).Rows(0)("Supp_ST_Country").ToString = String.Empty Then
                If strShipAddress.Trim <> String.Empty Then
                    strShipAddress &= vbCrLf
                End If
                strShipAddress &= dsData.Tables(0).Rows(0)("Supp_ST_Country").ToString
            End If

            If Not dsData.Tables(0).Rows(0)("Supp_ST_Street3").ToString = String.Empty Then
                If strShipAddress.Trim <> String.Empty Then
                    strShipAddress &= vbCrLf
                End If
                strShipAddress &= dsData.Tables(0).Rows(0)("Supp_ST_Street3").ToString
            End If

            ' Currency, contact and payment term are changed only when the supplier has a value,
            ' so earlier choices survive blanks.
            If Not dsData.Tables(0).Rows(0)("Supp_Currency").ToString = String.Empty Then
                glkCurrency.EditValue = dsData.Tables(0).Rows(0)("Supp_Currency").ToString
            End If

            If Not dsData.Tables(0).Rows(0)("Supp_Contact").ToString = String.Empty Then
                cboAttentionTo.EditValue = dsData.Tables(0).Rows(0)("Supp_Contact").ToString
            End If

            If Not dsData.Tables(0).Rows(0)("Supp_Payment_Term").ToString = String.Empty Then
                glkPaymentTerm.EditValue = dsData.Tables(0).Rows(0)("Supp_Payment_Term").ToString
            End If

            ' Built the same way as the ship-to address, in the order Bldg, Street, Street2, City,
            ' State, Postal Code, Country, Street3, Street4, Area.
            Dim strBillAddress As String = ""

            If Not dsData.Tables(0).Rows(0)("Supp_BT_Bldg").ToString = String.Empty Then
                strBillAddress &= dsData.Tables(0).Rows(0)("Supp_BT_Bldg").ToString
            End If

            If Not dsData.Tables(0).Rows(0)("Supp_BT_Street").ToString = String.Empty Then
                If strBillAddress.Trim <> String.Empty Then
                    strBillAddress &= vbCrLf
                End If
                strBillAddress &= dsData.Tables(0).Rows(0)("Supp_BT_Street").ToString
            End If


            If Not dsData.Tables(0).Rows(0)("Supp_BT_Street2").ToString = String.Empty Then
                If strBillAddress.Trim <> String.Empty Then
                    strBillAddress &= vbCrLf
                End If
                strBillAddress &= dsData.Tables(0).Rows(0)("Supp_BT_Street2").ToString
            End If

            If Not dsData.Tables(0).Rows(0)("Supp_BT_City").ToString = String.Empty Then
                If strBillAddress.Trim <> String.Empty Then
                    strBillAddress &= vbCrLf
                End If
                strBillAddress &= dsData.Tables(0).Rows(0)("Supp_BT_City").ToString
            End If

            If Not dsData.Tables(0).Rows(0)("Supp_BT_State").ToString = String.Empty Then
                If strBillAddress.Trim <> String.Empty Then
                    strBillAddress &= vbCrLf
                End If
                strBillAddress &= dsData.Tables(0).Rows(0)("Supp_BT_State").ToString
            End If
            If Not dsData.Tables(0).Rows(0)("Supp_BT_Postal_Code").ToString = String.Empty Then
                If strBillAddress.Trim <> String.Empty Then
                    strBillAddress &= vbCrLf
                End If
                strBillAddress &= dsData.Tables(0).Rows(0)("Supp_BT_Postal_Code").ToString
            End If

            If Not dsData.Tables(0).Rows(0)("Supp_BT_Country").ToString = String.Empty Then
                If strBillAddress.Trim <> String.Empty Then
                    strBillAddress &= vbCrLf
                End If
                strBillAddress &= dsData.Tables(0).Rows(0)("Supp_BT_Country").ToString
            End If

            If Not dsData.Tables(0).Rows(0)("Supp_BT_Street3").ToString = String.Empty Then
                If strBillAddress.Trim <> String.Empty Then
                    strBillAddress &= vbCrLf
                End If
                strBillAddress &= dsData.Tables(0).Rows(0)("Supp_BT_Street3").ToString
            End If

            If Not dsData.Tables(0).Rows(0)("Supp_BT_Street4").ToString = String.Empty Then
                If strBillAddress.Trim <> String.Empty Then
                    strBillAddress &= vbCrLf
                End If
                strBillAddress &= dsData.Tables(0).Rows(0)("Supp_BT_Street4").ToString
            End If

            If Not dsData.Tables(0).Rows(0)("Supp_BT_Area").ToString = String.Empty Then
                If strBillAddress.Trim <> String.Empty Then
                    strBillAddress &= vbCrLf
                End If
                strBillAddress &= dsData.Tables(0).Rows(0)("Supp_BT_Area").ToString
            End If

            ' Only the ship-to address is shown on screen; the bill-to address is stored only in
            ' the master dataset through SalesComm.
            MemoAddress.EditValue = strShipAddress

            SalesComm.UpdateShippingAddress(m_dsPurchaseOrderMaster, strBillAddress)

        Else
            ' No supplier row found: the contact fields are blanked and the currency falls back to
            ' the company's local currency. Cost center is cleared only in this branch.
            MemoAddress.EditValue = Nothing
            txtSuppTelNo.EditValue = Nothing
            txtFaxNo.EditValue = Nothing
            cboAttentionTo.EditValue = Nothing

            glkCurrency.EditValue = Nothing

            'assign default local curr from company profile
            glkCurrency.EditValue = m_LocalCurrency

            glkPaymentTerm.EditValue = Nothing
            glkCostCenter.EditValue = Nothing
        End If

        ' Cleared in both branches, so the link between ship-to and bill-to must be chosen again
        ' after each supplier change.
        ChkShipSameBill.Checked = False

    End Sub

    ''' <summary>
    ''' Sets the markers that InitScreenMode treats as a new transaction: number "New", revision key
    ''' -1 and revision text "0.0". The date defaults to today.
    ''' </summary>
    Protected Sub InitNewTransactionValue()
        m_strTxnNo = "New"
        m_iRevTxnNo = -1
        m_strRevisionNO = "0.0"
        txtRevision.Text = m_strRevisionNO
        txtPoNo.Text = String.Empty
        txtStatus.Text = String.Empty
        dtTxnDate.EditValue = Today
    End Sub

    ''' <summary>
    ''' Numbers the live rows of the first table into "rowCount", starting from currentrow. Because
    ''' currentrow is passed ByRef, the caller gets back the next free number. Example: currentrow 1
    ''' with three rows, one of them deleted, gives 1 and 2 and returns 3. Nothing or an empty
    ''' dataset leaves currentrow unchanged.
    ''' </summary>
    Protected Sub GiveNumberToEachMasterRow(ByVal ds As DataSet, ByRef currentrow As Integer)
        'check is data exist 
        If ds IsNot Nothing Then
            If ds.Tables.Count = 0 Then
                Exit Sub
            End If

            If ds.Tables(0).Rows.Count = 0 Then
                Exit Sub
            End If
        End If


        If ds IsNot Nothing AndAlso ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
            For Each dr As DataRow In ds.Tables(0).Rows
                ' Deleted rows are skipped because writing a field of a deleted DataRow throws.
                If dr.RowState <> DataRowState.Deleted Then
                    dr("rowCount") = currentrow
                    currentrow = currentrow + 1
                End If
            Next
        End If
    End Sub


    ''' <summary>
    ''' Selects the first search option when there is one, applies the stored tax scheme, focuses it
    ''' and resets the transaction to its new-record values.
    ''' </summary>
    Protected Sub InitDefaultValue()
        If cmbSearchBy.Properties.Items.Count > 0 Then
            cmbSearchBy.SelectedIndex = 0
        End If

        glkTaxScheme.EditValue = m_strTaxScheme

        glkTaxScheme.Focus()

        InitNewTransactionValue()

        If m_ConvertToIngo Is Nothing Then
            m_ConvertToIngo = New PurchaseModuleConvertToInfo
        Else
            ' A completed conversion is discarded so the next transaction starts with fresh
            ' conversion info; an unfinished one is kept.
            If m_ConvertToIngo.AlreadyConvert Then
                m_ConvertToIngo = Nothing
                m_ConvertToIngo = New PurchaseModuleConvertToInfo
            End If
        End If
    End Sub
    ''' <summary>
    ''' Acts only in View mode with non-null info; other modes leave the screen as it is.
    ''' </summary>
    Public Sub InitScreenMode(ByVal ScreenMode As ScreenMode, ByVal InitScreenInfo As InitScreenInfo)

        If ScreenMode = ScreenMode.View AndAlso InitScreenInfo IsNot Nothing Then
            m_strTxnNo = InitScreenInfo.TxnNo
            m_iRevTxnNo = InitScreenInfo.RevTxnNo

            ' Skips loading when either key still holds its new-transaction marker.
            If m_strTxnNo.Trim <> "New" AndAlso m_iRevTxnNo <> -1 Then

                ' NewRow gives a detached row with the key list's columns. It is never added to
                ' the table and only carries the two keys to the retrieval call.
                Dim drTxnMaster As DataRow = m_dsTxnList.Tables(0).NewRow
                drTxnMaster(TableMaster.ColName.TxnNo) = m_strTxnNo
                drTxnMaster(TableMaster.ColName.RevTxnNo) = m_iRevTxnNo

                'Retrieve Txn Master Row from server
                GetTxnMasterRow(drTxnMaster, False)
                drTxnMaster = Nothing

                EnableControl("")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Unbinds the transaction list and replaces the advanced-search result object, so earlier
    ''' criteria are dropped.
    ''' </summary>
    Protected Sub ClearSearchPanel()
        glkPONo.EditValue = Nothing
        glkPONo.EditValue = String.Empty
        glkSearchSupplier.EditValue = Nothing
        glkSearchSupplier.EditValue = String.Empty
        gcTxnList.DataSource = Nothing
        m_objResultAdvancedSearch = New clsResultAdvancedSearchPurchase
    End Sub
    ''' <summary>
    ''' Applies the numeric mask gs_Numeric_Mask_With_Precision to the grid's repository text editor
    ''' and to the net amount box. The mask also formats their display, and the net amount is
    ''' right-aligned and gets a key-press handler.
    ''' </summary>
    Protected Sub AddRestrictKeyStroke()
        'grid
        Me.RepTextEdit.Mask.EditMask = gs_Numeric_Mask_With_Precision
        Me.RepTextEdit.Mask.UseMaskAsDisplayFormat = True
        Me.RepTextEdit.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric

        AddHandler Me.txtNetAmount.KeyPress, AddressOf NumericKeyPress
        Me.txtNetAmount.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtNetAmount.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtNetAmount.Properties.Mask.EditMask = gs_Numeric_Mask_With_Precision
        Me.txtNetAmount.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtNetAmount.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric

    End Sub
    ''' <summary>
    ''' Binds the lookups to the grid, then sets control states with an empty argument.
    ''' </summary>
    Protected Sub InitData()
        BindLookupToGrid()

        EnableControl(String.Empty)
    End Sub

    ''' <summary>
    ''' Each part of the form is reset in turn; ClearGridDetail creates the master dataset that
    ''' later supplier selection writes the bill-to address into.
    ''' </summary>
    Protected Sub ClearScreen()


        ' Restores the link captions, which may have been changed by earlier use.
        HyperLinkEditAttachment.EditValue = "Attachment"

        HyperLinkAddMoreInfo.EditValue = "Add More Info"

        lycMain.OptionsCustomizationForm.ShowPropertyGrid = True
        '***** Clear Item UOM *******
        CreateItemUOMTableStyle()

        '*****Clear LHS Grid*****
        CreateLHSGridTableStyle()

        '*****Clear the supplier information*****
        ClearSupplierInfo()

        ClearReserveColValue()

        ClearGridDetail()

        ClearTxn()

        ClearSearchPanel()

        AddRestrictKeyStroke()


    End Sub

    ''' <summary>
    ''' Unbinds the grid before its datasets are replaced. The master dataset is set to Nothing and
    ''' then read through Tables(0) right after the scheme call, so that call is relied on to create
    ''' it.
    ''' </summary>
    Protected Sub ClearGridDetail()
        gc.DataSource = Nothing

        m_dsPurchaseOrderMaster = Nothing
        clsNewPurchaseOrder.FillPurchaseOrderMasterScheme(m_dsPurchaseOrderMaster)

        ' Gives the master table exactly one row: all fields DBNull, AutoRowNo empty and
        ' IsNewRecord False.
        Dim dr As DataRow = m_dsPurchaseOrderMaster.Tables(0).NewRow
        Common.AddDBNullValueIntoDataRow(dr)
        dr(TableMaster.ColName.AutoRowNo) = String.Empty
        dr("IsNewRecord") = False
        m_dsPurchaseOrderMaster.Tables(0).Rows.Add(dr)


        ' Unlike the master, the detail dataset is created here before its scheme is filled, so it
        ' starts empty.
        m_dsPurchaseOrderDetail = Nothing
        m_dsPurchaseOrderDetail = New DataSet
        clsNewPurchaseOrder.FillPurchaseOrderDetailScheme(m_dsPurchaseOrderDetail)

        AddFormatToGridColumn()
    End Sub

    ''' <summary>
    ''' For each live attachment row with a non-null FileNewName, DeleteFile is called with its
    ''' AttachmentNo. The rows themselves remain in the table, and a Nothing table is ignored.
    ''' </summary>
    Protected Sub RemoveAttachment(ByVal attachment As DataTable)
        If attachment IsNot Nothing Then
            For Each dr As DataRow In attachment.Rows
                If dr.RowState <> DataRowState.Deleted Then
                    If Not Convert.IsDBNull(dr("FileNewName")) Then
                        DeleteFile(dr("AttachmentNo"))
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Clears the item and service lookups by setting Nothing and then an empty string.
    ''' </summary>
    Protected Sub ResetGridLookup()

        glkItem.EditValue = Nothing
        glkItem.EditValue = String.Empty

        glkServices.EditValue = Nothing
        glkServices.EditValue = String.Empty

    End Sub

End Class
