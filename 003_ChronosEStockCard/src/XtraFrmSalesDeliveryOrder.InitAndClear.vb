' Fills and resets a sales delivery order form: loading a customer copies its contact, currency,
' payment term, sales-in-charge, bill-to text and delivery address into the editors, while the
' clearing routines rebuild the empty master and detail datasets, the lookups and the search
' panel. ClearScreen runs the resets in a fixed order, and ClearGridDetail must run before
' GetSelectedCustomerInfo because the latter writes the shipping address into the master dataset
' that ClearGridDetail creates. InitNewTransactionValue marks an unsaved document with
' NEW_TRANSACTION and revision -1, and InitScreenMode only loads a stored revision when neither
' marker is present. ConvertToInfo is kept across clears until its AlreadyConvert flag is set, and
' only then replaced.
Partial Public Class XtraFrmSalesDeliveryOrder
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Declaration "
    Private m_dsSalesDeliveryOrderMaster As DataSet
    Private m_dsSalesInCharge As DataSet
    Private m_dsSearchCust As DataSet
    Private m_dsSalesDeliveryOrderList As DataSet
    Private m_dsCust As DataSet

    Private m_nCurrentRevTxnNo As Integer
    Private m_strCurrentTxnNo As String
    Private m_strCurrentTitleBarText As String
    Private m_clsResultAdvancedSalesSearch As clsResultAdvancedSearchSales
    Private ConvertToInfo As SalesModuleConvertToInfo

#End Region

#Region " Private Methods "

    Protected Sub GetSelectedCustomerInfo(ByVal CustomerCode As String)
        If CustomerCode.Trim.Equals(String.Empty) Then
            Return
        End If
        Dim DsCustInfo As New DataSet
        DsCustInfo = LookupCustomer(gDBSetting, CStr(gnCompanyID), CustomerCode)

        Dim strAddress1, strAddress2 As String
        If Not DsCustInfo Is Nothing AndAlso DsCustInfo.Tables.Count > 0 AndAlso DsCustInfo.Tables(0).Rows.Count > 0 Then
            Dim txt As New DevExpress.XtraEditors.TextEdit
            For Each txt In txtCustom

                ' Each editor in txtCustom names its source column through its Tag, prefixed with
                ' "Customer"; a Tag of X reads column CustomerX, so every Tag must match a column
                ' in the lookup result or the row indexer throws.
                txt.EditValue = DsCustInfo.Tables(0).Rows(0)("Customer" & txt.Tag.ToString)
            Next

            If Not Convert.IsDBNull(DsCustInfo.Tables(0).Rows(0)("phone_no_1_contact")) Then
                If DsCustInfo.Tables(0).Rows(0)("phone_no_1_contact").ToString.Trim <> String.Empty Then
                    Me.txtCustTelNo.EditValue = DsCustInfo.Tables(0).Rows(0)("phone_no_1_contact").ToString.Trim
                End If
            End If
            If Not Convert.IsDBNull(DsCustInfo.Tables(0).Rows(0)("fax_no_1_contact").ToString) Then
                If DsCustInfo.Tables(0).Rows(0)("fax_no_1_contact").ToString.Trim <> String.Empty Then
                    Me.txtFaxNo.EditValue = DsCustInfo.Tables(0).Rows(0)("fax_no_1_contact").ToString.Trim
                End If
            End If
            ' Contact person is set here unconditionally and set again further down only when it
            ' is non-empty, so the later assignment never blanks what this one wrote.
            Me.cboAttentionTo.EditValue = DsCustInfo.Tables(0).Rows(0)("contact_person").ToString

            ' The bill-to text joins Address1 to Address5, City, State and Country in that order,
            ' skipping empty parts and putting vbCrLf only between parts. For Address1 "12 Main
            ' St", Address2 empty and City "Springfield" the result is "12 Main St", a line break,
            ' then "Springfield". Because the check trims, a whitespace-only earlier part gets no
            ' separator after it.
            strAddress2 = ""
            If DsCustInfo.Tables(0).Rows(0)("Address1").ToString <> String.Empty Then
                strAddress2 &= DsCustInfo.Tables(0).Rows(0)("Address1").ToString
            End If
            If DsCustInfo.Tables(0).Rows(0)("Address2").ToString <> String.Empty Then
                If strAddress2.Trim <> String.Empty Then
                    strAddress2 &= vbCrLf
                End If
                strAddress2 &= DsCustInfo.Tables(0).Rows(0)("Address2").ToString
            End If
            If DsCustInfo.Tables(0).Rows(0)("Address3").ToString <> String.Empty Then
                If strAddress2.Trim <> String.Empty Then
                    strAddress2 &= vbCrLf
                End If
                strAddress2 &= DsCustInfo.Tables(0).Rows(0)("Address3").ToString
            End If
            If DsCustInfo.Tables(0).Rows(0)("Address4").ToString <> String.Empty Then
                If strAddress2.Trim <> String.Empty Then
                    strAddress2 &= vbCrLf
                End If
                strAddress2 &= DsCustInfo.Tables(0).Rows(0)("Address4").ToString
            End If
            If DsCustInfo.Tables(0).Rows(0)("Address5").ToString <> String.Empty Then
                If strAddress2.Trim <> String.Empty Then
                    strAddress2 &= vbCrLf
                End If
                strAddress2 &= DsCustInfo.Tables(0).Rows(0)("Address5").ToString
            End If
            If DsCustInfo.Tables(0).Rows(0)("City").ToString <> String.Empty Then
                If strAddress2.Trim <> String.Empty Then
                    strAddress2 &= vbCrLf
                End If
                strAddress2 &= DsCustInfo.Tables(0).Rows(0)("City").ToString
            End If
            If DsCustInfo.Tables(0).Rows(0)("State").ToString <> String.Empty Then
                If strAddress2.Trim <> String.Empty Then
                    strAddress2 &= vbCrLf
                End If
                strAddress2 &= DsCustInfo.Tables(0).Rows(0)("State").ToString
            End If
            If DsCustInfo.Tables(0).Rows(0)("Country").ToString <> String.Empty Then
                If strAddress2.Trim <> String.Empty Then
                    strAddress2 &= vbCrLf
                End If
                strAddress2 &= DsCustInfo.Tables(0).Rows(0)("Country").ToString
            End If

            ' Currency and payment term are only overwritten when the customer has a value, so an
            ' empty customer field keeps whatever the lookup already showed.
            If DsCustInfo.Tables(0).Rows(0)("Currency").ToString <> String.Empty Then
                Me.glkCurrency.EditValue = DsCustInfo.Tables(0).Rows(0)("Currency").ToString
            End If

            If DsCustInfo.Tables(0).Rows(0)("contact_person").ToString <> String.Empty Then
                Me.cboAttentionTo.EditValue = DsCustInfo.Tables(0).Rows(0)("contact_person").ToString
            End If


            If DsCustInfo.Tables(0).Rows(0)("terms").ToString <> String.Empty Then
                Me.glkPaymentTerm.EditValue = DsCustInfo.Tables(0).Rows(0)("terms").ToString
            End If

            ' Sales-in-charge is assigned unconditionally through GetString, so an empty or null
            ' value on the customer replaces the current choice.
            Me.glkSalesInCharge.EditValue = GetString(DsCustInfo.Tables(0).Rows(0)("SalesInCharge"))

            ' The delivery address is built the same way from the DelAddress, DelCity, DelState,
            ' DelCountry, DelAdditionalInfo and DelPostCode columns, with the post code last.
            strAddress1 = ""
            If DsCustInfo.Tables(0).Rows(0)("DelAddress1").ToString <> String.Empty Then
                strAddress1 &= DsCustInfo.Tables(0).Rows(0)("DelAddress1").ToString
            End If
            If DsCustInfo.Tables(0).Rows(0)("DelAddress2").ToString <> String.Empty Then
                If strAddress1.Trim <> String.Empty Then
                    strAddress1 &= vbCrLf
                End If
                strAddress1 &= DsCustInfo.Tables(0).Rows(0)("DelAddress2").ToString
            End If
            If DsCustInfo.Tables(0).Rows(0)("DelAddress3").ToString <> String.Empty Then
                If strAddress1.Trim <> String.Empty Then
                    strAddress1 &= vbCrLf
                End If
                strAddress1 &= DsCustInfo.Tables(0).Rows(0)("DelAddress3").ToString
            End If
            If DsCustInfo.Tables(0).Rows(0)("DelAddress4").ToString <> String.Empty Then
                If strAddress1.Trim <> String.Empty Then
                    strAddress1 &= vbCrLf
                End If
                strAddress1 &= DsCustInfo.Tables(0).Rows(0)("DelAddress4").ToString
            End If
            If DsCustInfo.Tables(0).Rows(0)("DelAddress5").ToString <> String.Empty Then
                If strAddress1.Trim <> String.Empty Then
                    strAddress1 &= vbCrLf
                End If
                strAddress1 &= DsCustInfo.Tables(0).Rows(0)("DelAddress5").ToString
            End If
            If DsCustInfo.Tables(0).Rows(0)("DelCity").ToString <> String.Empty Then
                If strAddress1.Trim <> String.Empty Then
                    strAddress1 &= vbCrLf
                End If
                strAddress1 &= DsCustInfo.Tables(0).Rows(0)("DelCity").ToString
            End If
            If DsCustInfo.Tables(0).Rows(0)("DelState").ToString <> String.Empty Then
                If strAddress1.Trim <> String.Empty Then
                    strAddress1 &= vbCrLf
                End If
                strAddress1 &= DsCustInfo.Tables(0).Rows(0)("DelState").ToString
            End If
            If DsCustInfo.Tables(0).Rows(0)("DelCountry").ToString <> String.Empty Then
                If strAddress1.Trim <> String.Empty Then
                    strAddress1 &= vbCrLf
                End If
                strAddress1 &= DsCustInfo.Tables(0).Rows(0)("DelCountry").ToString
            End If
            If DsCustInfo.Tables(0).Rows(0)("DelAdditionalInfo").ToString <> String.Empty Then
                If strAddress1.Trim <> String.Empty Then
                    strAddress1 &= vbCrLf
                End If
                strAddress1 &= DsCustInfo.Tables(0).Rows(0)("DelAdditionalInfo").ToString
            End If
            If DsCustInfo.Tables(0).Rows(0)("DelPostCode").ToString <> String.Empty Then
                If strAddress1.Trim <> String.Empty Then
                    strAddress1 &= vbCrLf
                End If
                strAddress1 &= DsCustInfo.Tables(0).Rows(0)("DelPostCode").ToString
            End If

            Me.MemoBillto.EditValue = strAddress2
            ' The delivery text goes into the master dataset rather than an editor, so
            ' m_dsSalesDeliveryOrderMaster must already hold its table, as ClearGridDetail
            ' guarantees.
            UpdateShippingAddress(Me.m_dsSalesDeliveryOrderMaster, strAddress1)
        Else
            ' No customer row found: every customer-derived editor is blanked so nothing from a
            ' previous customer remains; the custom text editors are left as they are.
            Me.MemoBillto.EditValue = Nothing
            Me.txtCustTelNo.EditValue = Nothing
            Me.txtFaxNo.EditValue = Nothing
            Me.cboAttentionTo.EditValue = Nothing

            Me.glkCurrency.EditValue = Nothing
            Me.glkPaymentTerm.EditValue = Nothing
            Me.glkSalesInCharge.EditValue = Nothing
        End If
        ' Cleared on both paths, so after any customer change the shipping address stays apart
        ' from the bill-to until the user ticks the box again.
        Me.ChkShipSameBill.Checked = False
    End Sub

    Protected Sub InitNewTransactionValue()
        Me.m_strCurrentTxnNo = NEW_TRANSACTION
        ' -1 means no stored revision; InitScreenMode checks for this value to decide that nothing
        ' has to be loaded.
        Me.m_nCurrentRevTxnNo = -1
        Me.m_strCurrentTitleBarText = REVISION_RECALLED_INFO_TEXT
        Me.txtRevision.Text = m_strCurrentTitleBarText
        Me.txtTxnNo.Text = String.Empty
        Me.txtStatus.Text = String.Empty
        Me.dtTxnDate.EditValue = Today
    End Sub

    Protected Sub InitDefaultValue()
        If Me.cmbSearchBy.Properties.Items.Count > 0 Then
            Me.cmbSearchBy.SelectedIndex = 0
        End If
        InitNewTransactionValue()

        ' An existing conversion context is reused unless AlreadyConvert is true, in which case a
        ' fresh one replaces it.
        If Me.ConvertToInfo Is Nothing Then
            Me.ConvertToInfo = New SalesModuleConvertToInfo
        ElseIf Me.ConvertToInfo.AlreadyConvert = True Then
            Me.ConvertToInfo = Nothing
            Me.ConvertToInfo = New SalesModuleConvertToInfo
        End If
    End Sub

    Public Sub InitScreenMode(ByVal ScreenMode As ScreenMode, ByVal InitScreenInfo As InitScreenInfo)
        ' Only View mode with a supplied info object, a number other than NEW_TRANSACTION and a
        ' revision other than -1 loads anything; every other call leaves the form as it is.
        If ScreenMode = ScreenMode.View Then
            If InitScreenInfo IsNot Nothing Then
                Me.m_strCurrentTxnNo = InitScreenInfo.TxnNo
                Me.m_nCurrentRevTxnNo = InitScreenInfo.RevTxnNo
                If Me.m_strCurrentTxnNo.Trim <> NEW_TRANSACTION Then
                    If Me.m_nCurrentRevTxnNo <> -1 Then
                        ' The row is created from the list table only to carry the transaction
                        ' number, revision and looked-up SO number into GetTxnMasterRow; it is
                        ' never added to the table. m_dsSalesDeliveryOrderList must already hold a
                        ' table with these columns.
                        Dim drNewRevRow As DataRow = Me.m_dsSalesDeliveryOrderList.Tables(0).NewRow
                        drNewRevRow(TXN_NO_FIELD) = Me.m_strCurrentTxnNo
                        drNewRevRow(REVISION_TXN_NO_FIELD) = Me.m_nCurrentRevTxnNo
                        drNewRevRow(SO_TXN_NO_FIELD) = GetSOForParticularTxn(gDBSetting, Me.m_strCurrentTxnNo, Me.m_nCurrentRevTxnNo.ToString)
                        Me.GetTxnMasterRow(drNewRevRow)
                        drNewRevRow = Nothing
                        EnableControl("N")
                    End If
                End If
            End If
        End If
    End Sub

    Protected Sub ClearSearchPanel()
        Me.txtSearchSONo.Text = String.Empty
        Me.glkDoNoList.EditValue = Nothing
        ' Both lookups are set to Nothing and then to an empty string, so each ends with
        ' String.Empty as its value.
        Me.glkDoNoList.EditValue = String.Empty
        Me.glkSearchCustomer.EditValue = Nothing
        Me.glkSearchCustomer.EditValue = String.Empty
        Me.gcTxnList.DataSource = Nothing
        ' A new result object drops any advanced search criteria held from the previous search.
        m_clsResultAdvancedSalesSearch = New clsResultAdvancedSearchSales
    End Sub

    Protected Sub AddRestrictKeyStroke()

    End Sub

    Protected Sub InitData()
        BindLookupToGrid()
        EnableControl(String.Empty)
    End Sub

    Protected Sub ClearScreen()
        Me.HyperLinkEditAttachment.EditValue = STR_ATTACHMENT
        Me.HyperLinkAddMoreInfo.EditValue = STR_ADD_INFO
        Me.lycMain.OptionsCustomizationForm.ShowPropertyGrid = True
        ' Order matters: the grid styles come first, the master and detail datasets are rebuilt by
        ' ClearGridDetail, and only then are the search panel and its lookups reset.
        CreateItemUOMTableStyle()
        CreateLHSGridTableStyle()
        ClearCustomerInfo()
        ClearReserveColValue()

        ClearGridDetail()
        ClearTxn()

        ClearSearchPanel()
        AddRestrictKeyStroke()
    End Sub

    Protected Sub ClearGridDetail()
        Me.gc.DataSource = Nothing

        ' The field is set to Nothing and the Fill call is relied on to leave it holding a dataset
        ' with the master table, since the next line reads Tables(0) straight away.
        Me.m_dsSalesDeliveryOrderMaster = Nothing

        Dim drNew As DataRow

        clsNewSalesDeliveryOrder.FillSalesDeliveryOrderMasterScheme(Me.m_dsSalesDeliveryOrderMaster)
        ' Exactly one master row is added, with DBNull in every column except contact (empty
        ' string) and the capitalize flag (False); later code such as UpdateShippingAddress writes
        ' into this row.
        drNew = Me.m_dsSalesDeliveryOrderMaster.Tables(0).NewRow
        AddDBNullValueIntoDataRow(drNew)
        drNew(CONTACT_FIELD) = String.Empty
        drNew(CAPITALIZE_FIELD) = False
        Me.m_dsSalesDeliveryOrderMaster.Tables(0).Rows.Add(drNew)

        Me.m_dsSalesDeliveryOrderDetail = Nothing
        Me.m_dsSalesDeliveryOrderDetail = New DataSet
        ' The detail dataset is new and holds the schema only, with no rows, so the grid starts
        ' empty.
        clsNewSalesDeliveryOrder.FillSalesDeliveryOrderDetailScheme(Me.m_dsSalesDeliveryOrderDetail)
        AddFormatToGridColumn()
    End Sub

    Protected Sub RemoveAttachment(ByVal attachment As DataTable)
        If attachment Is Nothing Then Exit Sub

        For Each drAtt As DataRow In attachment.Rows
            ' Rows already marked Deleted are skipped because reading their fields throws in
            ' ADO.NET; rows with a null file name are skipped too, and the rest are removed by
            ' their ROWID converted to Long.
            If Not drAtt.RowState = DataRowState.Deleted Then
                If Not Convert.IsDBNull(drAtt(ATTACHMENT_FILENAME)) Then
                    DeleteAttachment(CLng(drAtt(ROWID)))
                End If
            End If
        Next
    End Sub

    Protected Sub ResetGridLookup()
        Me.glkServices.EditValue = Nothing
        Me.glkServices.EditValue = String.Empty
    End Sub

    Protected Sub BindLookupToGrid()
        ' Services are loaded with ItemType.NonInventoryAndServices, so the lookup lists only
        ' those item types.
        PopulateServicesLookup(gDBSetting, 1, gnCompanyID, Me.glkServices, ItemType.NonInventoryAndServices)
        PopulateCurrencyLookup(gDBSetting, Me.glkCurrency)
        PopulateSalesInChargeLookup(gDBSetting, gnCompanyID, Me.glkSalesInCharge, Me.m_dsSalesInCharge)
        PopulatePaymentTermLookup(gDBSetting, Me.glkPaymentTerm)
        ' The customer lookup is filled twice, with True for the entry editor and False for the
        ' search editor, each keeping its own dataset in m_dsCust and m_dsSearchCust.
        PopulateCustomerLookup(gDBSetting, gnCompanyID, Me.glkCustomer, Me.m_dsCust, True)
        PopulateSalesDeliveryOrderLookup(gDBSetting, gnCompanyID, Me.glkDoNoList)
        PopulateCustomerLookup(gDBSetting, gnCompanyID, Me.glkSearchCustomer, Me.m_dsSearchCust, False)
    End Sub

    Protected Sub ClearTxn()
        Me.MemoRemark.Text = String.Empty
    End Sub

#End Region

End Class
