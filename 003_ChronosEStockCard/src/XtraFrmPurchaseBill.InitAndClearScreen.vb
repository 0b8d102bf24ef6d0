' Fills the purchase bill form's header from a supplier lookup, resets it to new-transaction
' defaults, loads a saved bill for viewing, and rebuilds empty master and detail datasets.
' ClearScreen runs the whole reset: grid styles, supplier info, reserve columns, grids,
' transaction fields, search panel, then amount masks. InitDefaultValue resets the transaction
' fields through InitNewTransactionValue, and InitScreenMode later overwrites m_strTxnNo for view
' mode. The master dataset built in ClearGridDetail is the same one that GetSelectedSuppllierInfo
' hands to SalesComm with the ship-to text.
Imports LibCPMControl.clsControl
Imports LibCPMControl.clsControlBLL
Imports DevExpress.XtraEditors.Repository

Partial Public Class XtraFrmPurchaseBill
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Declaration"
    ''' <summary>
    ''' Master dataset, rebuilt by ClearGridDetail as an empty schema plus one blank row; it also
    ''' receives the supplier's ship-to text.
    ''' </summary>
    Dim m_dsPurchaseBill As DataSet
    ''' <summary>
    ''' Used in InitScreenMode only as a row template, so its first table must exist before a bill
    ''' is opened in view mode.
    ''' </summary>
    Dim m_dsOrigPurchaseBillDetail As DataSet
    ''' <summary>
    ''' Empty for a new transaction; set from InitScreenInfo when a saved bill is viewed.
    ''' </summary>
    Dim m_strTxnNo As String
    ''' <summary>
    ''' Kept across resets until its AlreadyConvert flag is True; InitDefaultValue then replaces it
    ''' with a fresh instance.
    ''' </summary>
    Dim m_PurchaseModuleConvertToInfo As PurchaseModuleConvertToInfo

#End Region

#Region "Method"

    ''' <summary>
    ''' A blank code returns at once and leaves every control as it was. Otherwise only the first
    ''' row of the lookup result is used, and a missing row clears the header instead.
    ''' </summary>
    Protected Sub GetSelectedSuppllierInfo(ByVal SupplierCode As String)
        If SupplierCode.Trim.Equals(String.Empty) Then Exit Sub

        Dim ds As New DataSet
        ds = Common.LookupSupplier(CommonClass.clsCommon.g_DBsetting, CStr(CommonClass.clsCommon.g_iCompID), SupplierCode)
        If ds IsNot Nothing AndAlso ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
            Dim txt As New DevExpress.XtraEditors.TextEdit
            ' Each custom editor reads the column named "Cust" plus its Tag, e.g. Tag "3" reads
            ' "Cust3", so every editor in txtCustom needs a Tag.
            For Each txt In txtCustom
                txt.EditValue = ds.Tables(0).Rows(0)("Cust" & txt.Tag.ToString)
            Next

            ' Phone and fax are only written when the supplier has a non-blank value, so a blank
            ' one leaves whatever the control already showed.
            If Not System.Convert.IsDBNull(ds.Tables(0).Rows(0)("Tel1")) Then
                If ds.Tables(0).Rows(0)("Tel1").ToString.Trim <> String.Empty Then
                    Me.txtSuppTelNo.EditValue = ds.Tables(0).Rows(0)("Tel1").ToString.Trim
                End If
            End If

            If Not System.Convert.IsDBNull(ds.Tables(0).Rows(0)("FaxNo").ToString) Then
                If ds.Tables(0).Rows(0)("FaxNo").ToString.Trim <> String.Empty Then
                    Me.txtFaxNo.EditValue = ds.Tables(0).Rows(0)("FaxNo").ToString.Trim
                End If
            End If

            ' Set unconditionally here, then replaced further down by BilAttention when that
            ' column is non-empty.
            Me.cboAttentionTo.EditValue = ds.Tables(0).Rows(0)("AttentionTo").ToString

            ' Joins the non-empty billing parts with CRLF, adding a separator only once text
            ' exists. E.g. BilAddr1 empty, BilAddr2 "Lot 5", BilCity "Ipoh" gives "Lot 5" CRLF
            ' "Ipoh", with no leading blank line.
            Dim strAddress As String = ""
            If ds.Tables(0).Rows(0)("BilAddr1").ToString <> String.Empty Then
                strAddress += ds.Tables(0).Rows(0)("BilAddr1").ToString
            End If
            If ds.Tables(0).Rows(0)("BilAddr2").ToString <> String.Empty Then
                If strAddress.Trim <> String.Empty Then
                    strAddress += vbCrLf
                End If
                strAddress += ds.Tables(0).Rows(0)("BilAddr2").ToString
            End If
            If ds.Tables(0).Rows(0)("BilAddr3").ToString <> String.Empty Then
                If strAddress.Trim <> String.Empty Then
                    strAddress += vbCrLf
                End If
                strAddress += ds.Tables(0).Rows(0)("BilAddr3").ToString
            End If
            If ds.Tables(0).Rows(0)("BilAddr4").ToString <> String.Empty Then
                If strAddress.Trim <> String.Empty Then
                    strAddress += vbCrLf
                End If
                strAddress += ds.Tables(0).Rows(0)("BilAddr4").ToString
            End If
            If ds.Tables(0).Rows(0)("BilCity").ToString <> String.Empty Then
                If strAddress.Trim <> String.Empty Then
                    strAddress += vbCrLf
                End If
                strAddress += ds.Tables(0).Rows(0)("BilCity").ToString
            End If
            If ds.Tables(0).Rows(0)("BilPCode").ToString <> String.Empty Then
                If strAddress.Trim <> String.Empty Then
                    strAddress += vbCrLf
                End If
                strAddress += ds.Tables(0).Rows(0)("BilPCode").ToString
            End If
            If ds.Tables(0).Rows(0)("BilState").ToString <> String.Empty Then
                If strAddress.Trim <> String.Empty Then
                    strAddress += vbCrLf
                End If
                strAddress += ds.Tables(0).Rows(0)("BilState").ToString
            End If
            If ds.Tables(0).Rows(0)("BilCountry").ToString <> String.Empty Then
                If strAddress.Trim <> String.Empty Then
                    strAddress += vbCrLf
                End If
                strAddress += ds.Tables(0).Rows(0)("BilCountry").ToString
            End If
            If ds.Tables(0).Rows(0)("BilAttention").ToString <> String.Empty Then
                Me.cboAttentionTo.EditValue = ds.Tables(0).Rows(0)("BilAttention").ToString
            End If
            ' Currency and payment term change only when the supplier defines them; otherwise the
            ' previous selection stays.
            If ds.Tables(0).Rows(0)("SuppCurr").ToString <> String.Empty Then
                Me.glkCurrency.EditValue = ds.Tables(0).Rows(0)("SuppCurr").ToString
            End If
            If ds.Tables(0).Rows(0)("Term").ToString <> String.Empty Then
                Me.glkPaymentTerm.EditValue = ds.Tables(0).Rows(0)("Term").ToString
            End If

            ' Built the same way as the billing address, but also appends the delivery attention
            ' and phone as extra lines.
            Dim strShipTo As String = ""
            If ds.Tables(0).Rows(0)("DelAddr1").ToString <> String.Empty Then
                strShipTo += ds.Tables(0).Rows(0)("DelAddr1").ToString
            End If
            If ds.Tables(0).Rows(0)("DelAddr2").ToString <> String.Empty Then
                If strShipTo.Trim <> String.Empty Then
                    strShipTo += vbCrLf
                End If
                strShipTo += ds.Tables(0).Rows(0)("DelAddr2").ToString
            End If
            If ds.Tables(0).Rows(0)("DelAddr3").ToString <> String.Empty Then
                If strShipTo.Trim <> String.Empty Then
                    strShipTo += vbCrLf
                End If
                strShipTo += ds.Tables(0).Rows(0)("DelAddr3").ToString
            End If
            If ds.Tables(0).Rows(0)("DelAddr4").ToString <> String.Empty Then
                If strShipTo.Trim <> String.Empty Then
                    strShipTo += vbCrLf
                End If
                strShipTo += ds.Tables(0).Rows(0)("DelAddr4").ToString
            End If
            If ds.Tables(0).Rows(0)("DelCity").ToString <> String.Empty Then
                If strShipTo.Trim <> String.Empty Then
                    strShipTo += vbCrLf
                End If
                strShipTo += ds.Tables(0).Rows(0)("DelCity").ToString
            End If
            If ds.Tables(0).Rows(0)("DelPCode").ToString <> String.Empty Then
                If strShipTo.Trim <> String.Empty Then
                    strShipTo += vbCrLf
                End If
                strShipTo += ds.Tables(0).Rows(0)("DelPCode").ToString
            End If
            If ds.Tables(0).Rows(0)("DelState").ToString <> String.Empty Then
                If strShipTo.Trim <> String.Empty Then
                    strShipTo += vbCrLf
                End If
                strShipTo += ds.Tables(0).Rows(0)("DelState").ToString
            End If
            If ds.Tables(0).Rows(0)("DelCountry").ToString <> String.Empty Then
                If strShipTo.Trim <> String.Empty Then
                    strShipTo += vbCrLf
                End If
                strShipTo += ds.Tables(0).Rows(0)("DelCountry").ToString
            End If
            If ds.Tables(0).Rows(0)("DelAttention").ToString <> String.Empty Then
                If strShipTo.Trim <> String.Empty Then
                    strShipTo += vbCrLf
                End If
                strShipTo += ds.Tables(0).Rows(0)("DelAttention").ToString
            End If
            If ds.Tables(0).Rows(0)("DelTelNo").ToString <> String.Empty Then
                If strShipTo.Trim <> String.Empty Then
                    strShipTo += vbCrLf
                End If
                strShipTo += ds.Tables(0).Rows(0)("DelTelNo").ToString
            End If
            Me.MemoAddress.EditValue = strAddress
            ' The ship-to text goes into the master dataset through SalesComm rather than into a
            ' control on this form.
            SalesComm.UpdateShippingAddress(Me.m_dsPurchaseBill, strShipTo)
        Else
            ' cannot locate any supplier details
            Me.MemoAddress.EditValue = Nothing
            ' When no supplier row is found these fields are cleared, but currency falls back to
            ' the global default currency instead of being emptied.
            Me.txtSuppTelNo.EditValue = Nothing
            Me.txtFaxNo.EditValue = Nothing
            Me.cboAttentionTo.EditValue = Nothing
            Me.glkPaymentTerm.EditValue = Nothing
            Me.glkCurrency.EditValue = CommonClass.clsCommon.g_strCurrency
        End If
        ' Unchecked in both branches, so the ship-to address is never assumed to equal the billing
        ' address after a supplier change.
        Me.ChkShipSameBill.Checked = False

        ' The PO lookup is refilled from glkSupplier's current value, not from the SupplierCode
        ' argument.
        ResourceCommon.PopulatePurchaseOrderForBillLookup(CommonClass.clsCommon.g_DBsetting _
            , CommonClass.clsCommon.g_iCompID _
            , Common.GetString(Me.glkSupplier.EditValue) _
            , Me.glkPO)
    End Sub


    ''' <summary>
    ''' A revision number of -1 marks a bill that has no saved revision; InitScreenMode loads
    ''' nothing when it sees -1.
    ''' </summary>
    Protected Sub InitNewTransactionValue()
        m_strTxnNo = "" 'default
        m_iRevTxnNo = -1 'default
        m_strDefaultRevNo = "01"
        Me.txtRevision.Text = m_strDefaultRevNo
        Me.txtTxnNo.Text = String.Empty
        Me.txtStatus.Text = String.Empty
        Me.dtTxnDate.EditValue = Today
    End Sub

    ''' <summary>
    ''' Stamps the current user as creator and resets the transaction fields for a new entry.
    ''' </summary>
    Protected Sub InitDefaultValue()
        Me.txtCreatedBy.EditValue = CommonClass.clsCommon.g_UserInfo.UserID

        ' Guarded because setting SelectedIndex 0 on a combo with no items would fail.
        If Me.cmbSearchBy.Properties.Items.Count > 0 Then
            Me.cmbSearchBy.SelectedIndex = 0
        End If
        InitNewTransactionValue()

        ' Conversion info survives a reset until it has been used; once AlreadyConvert is True a
        ' new empty instance replaces it.
        If Me.m_PurchaseModuleConvertToInfo Is Nothing Then
            Me.m_PurchaseModuleConvertToInfo = New PurchaseModuleConvertToInfo
        Else
            If Me.m_PurchaseModuleConvertToInfo.AlreadyConvert = True Then
                Me.m_PurchaseModuleConvertToInfo = Nothing
                Me.m_PurchaseModuleConvertToInfo = New PurchaseModuleConvertToInfo
            End If
        End If

    End Sub

    ''' <summary>
    ''' Acts only in View mode with a non-null InitScreenInfo. It copies the transaction keys into
    ''' the form, loads the master row, then switches controls to the view layout.
    ''' </summary>
    Public Sub InitScreenMode(ByVal ScreenMode As ScreenMode, ByVal InitScreenInfo As InitScreenInfo)
        If ScreenMode = ScreenMode.View AndAlso Not InitScreenInfo Is Nothing Then
            m_strTxnNo = InitScreenInfo.TxnNo
            m_iRevTxnNo = InitScreenInfo.RevTxnNo
            ' Compares against a string of two apostrophes, so only that exact value skips the
            ' load.
            If m_strTxnNo.Trim <> "''" Then
                If m_iRevTxnNo <> -1 Then
                    ' The new row only carries the TxnNo and RevTxnNo keys to GetTxnMasterRow; it
                    ' is never added to the table.
                    Dim row As DataRow = Me.m_dsOrigPurchaseBillDetail.Tables(0).NewRow
                    row("TxnNo") = m_strTxnNo
                    row("RevTxnNo") = m_iRevTxnNo
                    GetTxnMasterRow(row)
                    row = Nothing
                    EnableControl("TransactionView")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Empties both search lookups and the result grid, and starts a fresh advanced-search result
    ''' object.
    ''' </summary>
    Protected Sub ClearSearchPanel()
        Me.glkBillNo.EditValue = Nothing
        Me.glkBillNo.EditValue = String.Empty
        Me.glkSearchSupplier.EditValue = Nothing
        Me.glkSearchSupplier.EditValue = String.Empty
        Me.gcTxnList.DataSource = Nothing

        m_ResultAdvancedSearchPurchase = New clsResultAdvancedSearchPurchase
    End Sub

    ''' <summary>
    ''' Right-aligns amounts and applies the global numeric amount mask as the display format. The
    ''' settings go on the grid's repository editor and on the balance, paid and bill amount
    ''' editors, which also get the numeric KeyPress filter.
    ''' </summary>
    Protected Sub AddRestrictKeyStroke()

        Me.RepTextEdit.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.RepTextEdit.Mask.UseMaskAsDisplayFormat = True
        Me.RepTextEdit.Mask.EditMask = CommonClass.clsCommon.g_strAmountMask
        Me.RepTextEdit.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric

        AddHandler TxtBalance.KeyPress, AddressOf clsNumeric.KeyPress
        Me.TxtBalance.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.TxtBalance.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.TxtBalance.Properties.Mask.EditMask = CommonClass.clsCommon.g_strAmountMask
        Me.TxtBalance.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric


        AddHandler txtPaidAmount.KeyPress, AddressOf clsNumeric.KeyPress
        Me.txtPaidAmount.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtPaidAmount.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtPaidAmount.Properties.Mask.EditMask = CommonClass.clsCommon.g_strAmountMask
        Me.txtPaidAmount.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric

        AddHandler txtBillAmount.KeyPress, AddressOf clsNumeric.KeyPress
        Me.txtBillAmount.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtBillAmount.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtBillAmount.Properties.Mask.EditMask = CommonClass.clsCommon.g_strAmountMask
        Me.txtBillAmount.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric

    End Sub

    ''' <summary>
    ''' Binds lookups into the grid before EnableControl with an empty mode sets control states.
    ''' </summary>
    Protected Sub InitData()
        BindLookupToGrid()
        EnableControl(String.Empty)
    End Sub

    ''' <summary>
    ''' Resets the entire form; the table styles are created before ClearGridDetail rebinds the
    ''' grids.
    ''' </summary>
    Protected Sub ClearScreen()

        ' Link captions return to their prompt text, so any earlier attachment or extra-info
        ' caption is discarded.
        Me.HyperLinkEditAttachment.EditValue = "Add Attachment..."
        Me.HyperLinkAddMoreInfo.EditValue = "Add more information..."

        Me.lycMain.OptionsCustomizationForm.ShowPropertyGrid = True


        CreateItemUOMTableStyle()
        CreateLHSGridTableStyle()
        '  Create GridTableStyle("UOM") for LHS grid (grid master) before bind the data.

        ClearSupplierInfo()

        Call ClearReserveColValue()

        Call ClearGridDetail()

        Call ClearTxn()

        Call ClearSearchPanel()

        Call AddRestrictKeyStroke()

    End Sub

    ''' <summary>
    ''' Throws away both datasets and recreates them from their schemas, losing any unsaved grid
    ''' rows.
    ''' </summary>
    Protected Sub ClearGridDetail()
        ' --- Detail Grid
        Me.gc.DataSource = Nothing

        ' Create dataset for binding the master (Left-Hand-Side, LHS) grid
        ' then bind to the grid
        ' ====================================================================
        m_dsPurchaseBill = Nothing
        ' Code below reads Tables(0) right after this call, so it must leave m_dsPurchaseBill
        ' holding a dataset with at least one table.
        clsPurchaseBill.FillPurchaseBillMasterScheme(Me.m_dsPurchaseBill)

        ' Added a blank row, this allow user to add master detail right away
        ' ------------------------------------------------------------------
        Dim row As DataRow = m_dsPurchaseBill.Tables(0).NewRow
        ' Every column starts as DBNull; SuppCode and IsEdit are then given non-null starting
        ' values.
        Common.AddDBNullValueIntoDataRow(row)
        row("SuppCode") = String.Empty
        row("IsEdit") = False
        m_dsPurchaseBill.Tables(0).Rows.Add(row)
        ' ------------------------------------------------------------------

        ' Create dataset for binding the detail grid 
        ' then bind to the detail grid
        ' ====================================================================
        m_dsPurchaseBillDetail = Nothing
        ' Unlike the master, the detail dataset is created here before its schema is filled, and
        ' it gets no blank row.
        m_dsPurchaseBillDetail = New DataSet
        clsPurchaseBill.FillPurchaseBillDetailScheme(Me.m_dsPurchaseBillDetail)
        ' Column formats are applied after the new detail schema exists.
        Me.AddFormatToGridColumn()
    End Sub

    ''' <summary>
    ''' A null table is ignored. Deleted rows are skipped because reading their values throws, and
    ''' rows without a SeqNo are skipped; every other row's SeqNo goes to clsReTxn.ChangeFileState
    ''' as a Long.
    ''' </summary>
    Protected Sub RemoveAttachment(ByVal attachment As DataTable)
        If Not attachment Is Nothing Then
            For Each rowAttachment As DataRow In attachment.Rows
                If rowAttachment.RowState <> DataRowState.Deleted Then
                    If Not IsDBNull(rowAttachment("SeqNo")) Then
                        clsReTxn.ChangeFileState(CType(rowAttachment("SeqNo"), Long))
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Clears the PO lookup in two steps, first to Nothing and then to an empty string, the same
    ''' pattern ClearSearchPanel uses.
    ''' </summary>
    Protected Sub ResetGridLookup()
        Me.glkPO.EditValue = Nothing
        Me.glkPO.EditValue = String.Empty
    End Sub

#End Region

End Class
