' Sets up and resets the goods-receiving screen: it fills lookups, clears grids and search fields,
' rebuilds the empty master and detail datasets, and loads the chosen supplier's details into the
' header controls. ClearScreen runs the reset steps in sequence, and ClearGridDetail is the step
' that recreates mdsTxn and m_dsGoodsReceivingDetail. GetSelectedSuppllierInfo later writes the
' supplier's delivery address into mdsTxn, so a screen clear has to come before it. InitScreenMode
' reuses the key fields set by InitNewTransactionValue, where a revision of -1 means no saved
' transaction, to recall a stored transaction in view mode.
Imports Chronos.EStockCard.Common
Imports Chronos.EStockCard.Classes
Imports Chronos.EStockCard.SystemConst

Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors

Partial Public Class XtraFrmGoodsReceiving
    Inherits DevExpress.XtraEditors.XtraForm

#Region " General Routine "

    ''' <summary>
    ''' Reads the first row of the supplier lookup into the header controls, joins two multi-line
    ''' addresses from it, and unticks ChkShipSameBill. Callers must pass a non-Nothing code,
    ''' because .Trim is called on it directly.
    ''' </summary>
    Protected Sub GetSelectedSuppllierInfo(ByVal SupplierCode As String)
        ' A blank or whitespace-only code leaves every control unchanged, ChkShipSameBill
        ' included.
        If SupplierCode.Trim.Equals(String.Empty) Then Exit Sub
        Dim ds As New DataSet
        ds = Common.LookupSupplier(myDBSetting, SysAdmin.LangCode, SupplierCode)
        If ds IsNot Nothing AndAlso ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
            Dim txtCtrl As New TextEdit
            ' Each custom TextEdit names its source column through its Tag; the value comes from
            ' the column called prefixFieldName followed by that Tag.
            For Each txtCtrl In txtCustom
                txtCtrl.EditValue = ds.Tables(0).Rows(0)(Common.SysConst.prefixFieldName & txtCtrl.Tag.ToString)
            Next
            ' The telephone number is copied only when the supplier's attention-to value is
            ' non-null and non-empty; otherwise txtSuppTelNo keeps whatever it held before.
            If Not IsDBNull(ds.Tables(0).Rows(0)(Common.SysConst.prefixFieldName & Common.DataSupplier.SuppAttentionTo)) Then
                If ds.Tables(0).Rows(0)(Common.SysConst.prefixFieldName & Common.DataSupplier.SuppAttentionTo).ToString.Trim <> String.Empty Then
                    txtSuppTelNo.EditValue = ds.Tables(0).Rows(0)(Common.SysConst.prefixFieldName & Common.DataSupplier.SuppTelephone_1).ToString.Trim
                End If
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)(Common.SysConst.prefixFieldName & Common.DataSupplier.SuppFaxNo).ToString) Then
                If ds.Tables(0).Rows(0)(Common.SysConst.prefixFieldName & Common.DataSupplier.SuppFaxNo).ToString.Trim <> String.Empty Then
                    txtFaxNo.EditValue = ds.Tables(0).Rows(0)(Common.SysConst.prefixFieldName & Common.DataSupplier.SuppFaxNo).ToString.Trim
                End If
            End If
            ' This value can be replaced further down by a non-empty DelAttentionTo.
            cboAttentionTo.EditValue = ds.Tables(0).Rows(0)(Common.SysConst.prefixFieldName & Common.DataSupplier.SuppAttentionTo).ToString

            ' Each non-empty part is appended, with a line break added only when the text built so
            ' far is non-blank after trimming. For example, DelAddr1 "A", DelAddr2 "" and DelCity
            ' "C" give "A", a newline, then "C". A whitespace-only DelAddr1 is kept, but no break
            ' follows it.
            Dim strAddress As String = ""
            If ds.Tables(0).Rows(0)("DelAddr1").ToString <> String.Empty Then
                strAddress = strAddress & ds.Tables(0).Rows(0)("DelAddr1").ToString
            End If

            If ds.Tables(0).Rows(0)("DelAddr2").ToString <> String.Empty Then
                If strAddress.Trim <> String.Empty Then
                    strAddress = strAddress & vbNewLine
                End If
                strAddress = strAddress & ds.Tables(0).Rows(0)("DelAddr2").ToString
            End If

            If ds.Tables(0).Rows(0)("DelAddr3").ToString <> String.Empty Then
                If strAddress.Trim <> String.Empty Then
                    strAddress = strAddress & vbNewLine
                End If
                strAddress = strAddress & ds.Tables(0).Rows(0)("DelAddr3").ToString
            End If

            If ds.Tables(0).Rows(0)("DelAddr4").ToString <> String.Empty Then
                If strAddress.Trim <> String.Empty Then
                    strAddress = strAddress & vbNewLine
                End If
                strAddress = strAddress & ds.Tables(0).Rows(0)("DelAddr4").ToString
            End If

            If ds.Tables(0).Rows(0)("DelCity").ToString <> String.Empty Then
                If strAddress.Trim <> String.Empty Then
                    strAddress = strAddress & vbNewLine
                End If
                strAddress = strAddress & ds.Tables(0).Rows(0)("DelCity").ToString
            End If

            If ds.Tables(0).Rows(0)("DelPostcode").ToString <> String.Empty Then
                If strAddress.Trim <> String.Empty Then
                    strAddress = strAddress & vbNewLine
                End If
                strAddress = strAddress & ds.Tables(0).Rows(0)("DelPostcode").ToString
            End If

            If ds.Tables(0).Rows(0)("DelState").ToString <> String.Empty Then
                If strAddress.Trim <> String.Empty Then
                    strAddress = strAddress & vbNewLine
                End If
                strAddress = strAddress & ds.Tables(0).Rows(0)("DelState").ToString
            End If

            If ds.Tables(0).Rows(0)("DelCountry").ToString <> String.Empty Then
                If strAddress.Trim <> String.Empty Then
                    strAddress = strAddress & vbNewLine
                End If
                strAddress = strAddress & ds.Tables(0).Rows(0)("DelCountry").ToString
            End If
            ' A non-empty delivery attention-to replaces the supplier attention-to set above.
            If ds.Tables(0).Rows(0)("DelAttentionTo").ToString <> String.Empty Then
                cboAttentionTo.EditValue = ds.Tables(0).Rows(0)("DelAttentionTo").ToString
            End If

            ' Built the same way as strAddress, but from the Deliv* columns, which include two
            ' extra address lines.
            Dim strDelAddress As String = ""
            If ds.Tables(0).Rows(0)("DelivAddr1").ToString <> String.Empty Then
                strDelAddress = strDelAddress & ds.Tables(0).Rows(0)("DelivAddr1").ToString
            End If
            If ds.Tables(0).Rows(0)("DelivAddr2").ToString <> String.Empty Then
                If strDelAddress.Trim <> String.Empty Then
                    strDelAddress = strDelAddress & vbNewLine
                End If
                strDelAddress = strDelAddress & ds.Tables(0).Rows(0)("DelivAddr2").ToString
            End If
            If ds.Tables(0).Rows(0)("DelivAddr3").ToString <> String.Empty Then
                If strDelAddress.Trim <> String.Empty Then
                    strDelAddress = strDelAddress & vbNewLine
                End If
                strDelAddress = strDelAddress & ds.Tables(0).Rows(0)("DelivAddr3").ToString
            End If
            If ds.Tables(0).Rows(0)("DelivAddr4").ToString <> String.Empty Then
                If strDelAddress.Trim <> String.Empty Then
                    strDelAddress = strDelAddress & vbNewLine
                End If
                strDelAddress = strDelAddress & ds.Tables(0).Rows(0)("DelivAddr4").ToString
            End If
            If ds.Tables(0).Rows(0)("DelivAddr5").ToString <> String.Empty Then
                If strDelAddress.Trim <> String.Empty Then
                    strDelAddress = strDelAddress & vbNewLine
                End If
                strDelAddress = strDelAddress & ds.Tables(0).Rows(0)("DelivAddr5").ToString
            End If
            If ds.Tables(0).Rows(0)("DelivAddr6").ToString <> String.Empty Then
                If strDelAddress.Trim <> String.Empty Then
                    strDelAddress = strDelAddress & vbNewLine
                End If
                strDelAddress = strDelAddress & ds.Tables(0).Rows(0)("DelivAddr6").ToString
            End If
            If ds.Tables(0).Rows(0)("DelivCity").ToString <> String.Empty Then
                If strDelAddress.Trim <> String.Empty Then
                    strDelAddress = strDelAddress & vbNewLine
                End If
                strDelAddress = strDelAddress & ds.Tables(0).Rows(0)("DelivCity").ToString
            End If
            If ds.Tables(0).Rows(0)("DelivPostcode").ToString <> String.Empty Then
                If strDelAddress.Trim <> String.Empty Then
                    strDelAddress = strDelAddress & vbNewLine
                End If
                strDelAddress = strDelAddress & ds.Tables(0).Rows(0)("DelivPostcode").ToString
            End If
            If ds.Tables(0).Rows(0)("DelivState").ToString <> String.Empty Then
                If strDelAddress.Trim <> String.Empty Then
                    strDelAddress = strDelAddress & vbNewLine
                End If
                strDelAddress = strDelAddress & ds.Tables(0).Rows(0)("DelivState").ToString
            End If
            If ds.Tables(0).Rows(0)("DelivCountry").ToString <> String.Empty Then
                If strDelAddress.Trim <> String.Empty Then
                    strDelAddress = strDelAddress & vbNewLine
                End If
                strDelAddress = strDelAddress & ds.Tables(0).Rows(0)("DelivCountry").ToString
            End If

            ' The first address is shown on the form, while the second is not put in any control
            ' and is written into the transaction dataset instead.
            MemoAddress.EditValue = strAddress
            ' mdsTxn must already exist here, since ClearGridDetail is what creates it.
            SalesComm.UpdateShippingAddress(mdsTxn, strDelAddress)
        Else
            MemoAddress.EditValue = Nothing
            txtSuppTelNo.EditValue = Nothing
            txtFaxNo.EditValue = Nothing
            cboAttentionTo.EditValue = Nothing
        End If

        ChkShipSameBill.Checked = False
    End Sub

    ''' <summary>
    ''' Sets the key fields for an unsaved transaction; -1 is the revision value that InitScreenMode
    ''' treats as "nothing to recall".
    ''' </summary>
    Protected Sub InitNewTransactionValue()
        CurrentTxnNo = NEW_TXN_NO
        CurrentRevNo = -1
        CurrentRevisionText = INIT_REVISION_NO
        txtRevision.Text = CurrentRevisionText
        txtTxnNo.Text = String.Empty
        txtStatus.Text = String.Empty
        dtTxnDate.EditValue = Today
        ' A new list is created for each new transaction, so item-code columns collected earlier
        ' are dropped.
        arrItemCodeColumns = New ArrayList

    End Sub

    ''' <summary>
    ''' Picks the first search option when one exists, resets the transaction keys, and prepares the
    ''' conversion info.
    ''' </summary>
    Protected Sub InitDefaultValue()
        If cmbSearchBy.Properties.Items.Count > 0 Then
            cmbSearchBy.SelectedIndex = 0
        End If
        InitNewTransactionValue()
        ' An existing conversion object is replaced only once it is marked as converted, so a
        ' pending conversion survives this reset; a missing one is created.
        If Not PurchaseConvertInfo Is Nothing Then
            If PurchaseConvertInfo.AlreadyConvert = True Then

                PurchaseConvertInfo = Nothing
                PurchaseConvertInfo = New PurchaseModuleConvertToInfo
            End If
        Else
            PurchaseConvertInfo = New PurchaseModuleConvertToInfo
        End If
    End Sub

    ''' <summary>
    ''' Only view mode with a non-Nothing info object and a saved transaction, meaning the number
    ''' differs from NEW_TXN_NO and the revision is not -1, loads data; every other call changes
    ''' nothing.
    ''' </summary>
    Public Sub InitScreenMode(ByVal ScreenMode As ScreenMode, ByVal InitScreenInfo As InitScreenInfo)
        If ScreenMode = Chronos.EStockCard.ScreenMode.View AndAlso Not InitScreenInfo Is Nothing Then
            CurrentTxnNo = InitScreenInfo.TxnNo
            CurrentRevNo = InitScreenInfo.RevTxnNo
            If CurrentTxnNo.Trim <> NEW_TXN_NO AndAlso CurrentRevNo <> -1 Then
                ' The row only carries the keys into GetTxnMasterRow and is never added to
                ' dsTxnListSource.Tables(0).
                Dim dr As DataRow = dsTxnListSource.Tables(0).NewRow
                dr("TxnSchemeNo") = CurrentTxnNo
                dr("TxnSchemeRevisionNo") = CurrentRevNo
                ' The PO number is looked up by passing the revision number as text.
                dr("POTxnNo") = PurchaseComm.GetPOForParticularTxn(myDBSetting, SysAdmin.LangCode, CurrentRevNo.ToString)
                GetTxnMasterRow(dr)
                dr = Nothing
                ' After the master row has loaded, controls are switched to the recall state.
                EnableControl(EnableType.Recall)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resets the search inputs, unbinds the result grid, and starts a fresh advanced-search result
    ''' object.
    ''' </summary>
    Protected Sub ClearSearchPanel()
        txtSearchPoNo.Text = String.Empty
        glkGRNNo.EditValue = Nothing
        glkGRNNo.EditValue = String.Empty
        glkSearchSupplier.EditValue = Nothing
        glkSearchSupplier.EditValue = String.Empty
        gcTxnList.DataSource = Nothing
        myAdvancedSearchResult = New clsResultAdvancedSearchPurchase
    End Sub

    Protected Sub AddRestrictKeyStroke()
    End Sub
    ''' <summary>
    ''' Lookups are filled before EnableControl runs, with an empty argument.
    ''' </summary>
    Protected Sub InitData()
        BindLookupToGrid()
        EnableControl(String.Empty)
    End Sub

    ''' <summary>
    ''' The order matters: the grid styles are rebuilt first, and ClearGridDetail recreates the
    ''' datasets before the transaction and search fields are reset.
    ''' </summary>
    Protected Sub ClearScreen()
        HyperLinkEditAttachment.EditValue = "Attachment to others.docx"
        HyperLinkAddMoreInfo.EditValue = "Special Request for special"

        ' Lets the layout customization form display its property grid.
        lycMain.OptionsCustomizationForm.ShowPropertyGrid = True
        'clear style format for grid
        CreateItemUOMTableStyle()
        CreateLHSGridTableStyle()
        ClearSupplierInfo()

        ClearReserveColValue()
        ClearGridDetail()
        ClearTxn()
        ClearSearchPanel()
        AddRestrictKeyStroke()

    End Sub

    ''' <summary>
    ''' The grids are unbound before their datasets are replaced, so they never show the discarded
    ''' data.
    ''' </summary>
    Protected Sub ClearGridDetail()

        gc.DataSource = Nothing
        gcNonInventory.DataSource = Nothing

        mdsTxn = Nothing
        ' mdsTxn is Nothing when passed, so the next line depends on this call to create the
        ' dataset and its tables.
        clsNewGoodsReceiving.FillGoodsReceivingMasterScheme(mdsTxn)
        ' A single blank master row is added, with every field set to DBNull except POTxnNo, set
        ' to an empty string, and HoldSupplierCode, set to False.
        Dim newDR As DataRow = mdsTxn.Tables(0).NewRow
        Common.AddDBNullValueIntoDataRow(newDR)

        newDR(DataGoodsReceivingMaster.POTxnNo) = String.Empty 'to initialize	
        newDR("HoldSupplierCode") = False

        mdsTxn.Tables(0).Rows.Add(newDR)


        ' In contrast to the master dataset, the detail dataset is created here and then passed to
        ' the fill call to receive its schema.
        m_dsGoodsReceivingDetail = Nothing
        m_dsGoodsReceivingDetail = New DataSet
        clsNewGoodsReceiving.FillGoodsReceivingDetailScheme(m_dsGoodsReceivingDetail)

        ' Column formats are reapplied because both grids were just unbound.
        AddFormatToGridColumn()

        AddFormatToGridNonInventoryColumn()

    End Sub

    ''' <summary>
    ''' A Nothing table is ignored. Deleted rows are skipped because reading their fields would
    ''' throw, and every other row with a non-null AttDelFlag is removed by its AttachId, whatever
    ''' the flag's value.
    ''' </summary>
    Protected Sub RemoveAttachment(ByVal attachment As DataTable)
        If Not attachment Is Nothing Then
            For Each dr As DataRow In attachment.Rows
                If dr.RowState <> DataRowState.Deleted AndAlso Not IsDBNull(dr("AttDelFlag")) Then
                    clsAttachment.RemoveAttachment(CLng(dr("AttachId")))
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Clears the item and service lookups in the grid by setting Nothing first, then an empty
    ''' string.
    ''' </summary>
    Protected Sub ResetGridLookup()
        glkItem.EditValue = Nothing
        glkItem.EditValue = String.Empty
        glkServices.EditValue = Nothing
        glkServices.EditValue = String.Empty
    End Sub

    '---- Enter Validation for Glk In grid
    Private Sub GridLookupEdit_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        '--- Refresh The collection
        If TypeOf sender Is DevExpress.XtraEditors.GridLookUpEdit Then
            ' Lookups backed by a server collection source are reloaded on entry, so the list
            ' reflects current data.
            If (TryCast(sender, DevExpress.XtraEditors.GridLookUpEdit).Properties.DataSource IsNot Nothing) Then
                If TypeOf (TryCast(sender, DevExpress.XtraEditors.GridLookUpEdit).Properties.DataSource) Is DevExpress.Xpo.XPServerCollectionSource Then
                    TryCast(TryCast(sender, DevExpress.XtraEditors.GridLookUpEdit).Properties.DataSource, DevExpress.Xpo.XPServerCollectionSource).Reload()
                End If
            End If
        End If
        ' Item entry needs a supplier; without one, an error is shown and focus moves back to the
        ' supplier lookup.
        If Me.glkSupplier.EditValue Is Nothing OrElse _
           Me.glkSupplier.EditValue.ToString.Trim = String.Empty Then
            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, _
                                                       "Please select supplier", _
                                                       My.Resources.Resources.Msg_Title_ERR, _
                                                       MessageBoxButtons.OK, _
                                                       MessageBoxIcon.Error)
            Me.glkSupplier.Focus()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Fills every lookup on the form, loads the company info, product stages and packing, and
    ''' attaches the grid lookups' Enter check.
    ''' </summary>
    Protected Sub BindLookupToGrid()
        ' The inventory lookup and the non-inventory-and-services lookup are filled by the same
        ' routine and differ only in the item type passed.
        ItemLookupCommon.PopulateItemLookup(myDBSetting, 1, SysAdmin.LangCode, glkItem, ItemType.Inventory)
        ItemLookupCommon.PopulateItemLookup(myDBSetting, 1, SysAdmin.LangCode, glkServices, ItemType.NonInventoryAndServices)

        ' Both grid lookups share the Enter handler, which reloads their data and checks that a
        ' supplier is selected.
        AddHandler glkItem.Enter, AddressOf GridLookupEdit_Enter
        AddHandler glkServices.Enter, AddressOf GridLookupEdit_Enter

        ResourceCommon.PopulateOperationUserLookup(myDBSetting, SysAdmin.LangCode, glkReceiveBy)

        ' The same supplier routine fills both the entry lookup and the search lookup, each with
        ' its own view and a different final flag.
        ResourceCommon.PopulateSupplierLookup(myDBSetting, SysAdmin.LangCode, glkSupplier, GridLookupEditSupplierView, True)
        ResourceCommon.PopulateGRNLookup(myDBSetting, SysAdmin.LangCode, glkGRNNo)
        ResourceCommon.PopulateSupplierLookup(myDBSetting, SysAdmin.LangCode, glkSearchSupplier, GridLookupEditSearchSupplierView, False)
        ResourceCommon.PopulateOperationTaskLookup(myDBSetting, SysAdmin.LangCode, glkOperationTask)
        ' Company info is loaded here alongside the lookups, before product stages and packing.
        CompanyInfoVar = Common.getCompanyInfo(myDBSetting, SysAdmin.LangCode.ToString)
        LoadProductStage()
        LoadPacking()

    End Sub

#End Region


End Class
