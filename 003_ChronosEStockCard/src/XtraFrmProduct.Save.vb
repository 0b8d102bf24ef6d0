' Saves the product being edited on this form. It first rewrites the custom-info rows for the
' product. It then copies the form's controls into an item master record and queues packing,
' alternate-code, UOM and UOM-matrix child rows on objItemMaster. Finally it calls Save or Update
' on objItemMaster, depending on mstrEditType. All child rows must be queued before that call,
' because objItemMaster collects them and writes them together with the master. After a successful
' write, current inventory is rebuilt per UOM, item fields in the movement history are refreshed
' for this item code and company, and the form closes.
Imports eStockCardCustomReport.clsCustomBase
Imports clsMigrationTools
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraEditors

Partial Public Class XtraFrmProduct
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub Save(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim cmdCustomInfo As New clsCustomInfoOp
        Dim arrCustomInfo As ArrayList = New ArrayList()

        ' The custom info is deleted, then read back from the form, then reinserted. This runs
        ' before the tab check below, so it is written even when the master save is skipped.
        cmdCustomInfo.DeleteCustomInfo(DocumentTypeList.Product, Global.Chronos.EStockCard.clsPublic.OpenDatabaseConnection)
        arrCustomInfo = cmdCustomInfo.UpdateCustomInfo(DocumentTypeList.Product, Me)
        cmdCustomInfo.InsertCustomInfo(arrCustomInfo, Global.Chronos.EStockCard.clsPublic.OpenDatabaseConnection)

        '------------------------------------------------------------------------------------------
        'Save Master
        If Not SelectedTab() = -1 Then

            ' The master record is only built when SelectedTab() is not -1. Otherwise nothing
            ' below runs, including Close, and the form stays open.
            Dim drMaster As New clsItemMaster.ItemMasterTable

            With drMaster
                .strItemCode = txtItemCode.Text.Trim
                .strItemDesc = txtItemdesc.Text.Trim
                .strItemSpec = txtItemSpec.Text.Trim
                .strItemRetrieveType = cmbItemRetrieve.Text.Trim
                ' Group and category are only assigned when the lookup has a value. Otherwise the
                ' record keeps its default for these fields.
                If cmbItemGroup.EditValue IsNot Nothing Then .strItemGroup = cmbItemGroup.EditValue.ToString
                If cmbItemCategory.EditValue IsNot Nothing Then .strItemCategory = cmbItemCategory.EditValue.ToString
            End With

            '------------------------ Save Picture
            If Me.PicItem.Image IsNot Nothing Then
                Dim intImgID As Long

                ' When the loaded product already had a photo row with a non-empty PathID, the
                ' image ID is first reset to 0. CLng on ImgPathID throws if that column does not
                ' hold a number.
                If Not objBeforEditPhotoData Is Nothing AndAlso _
                   objBeforEditPhotoData.Tables.Count > 0 AndAlso _
                   objBeforEditPhotoData.Tables(0).Rows.Count > 0 Then

                    Dim strPathID As String = objBeforEditPhotoData.Tables(0).Rows(0)("PathID").ToString
                    If Not strPathID = String.Empty Then
                        Dim intOldPathID As Integer = clsPublic.ConvertOldImgPathIDToNumber(CLng(objBeforEditPhotoData.Tables(0).Rows(0)("ImgPathID").ToString))
                        drMaster.btImag = 0
                    End If
                End If

                'Saving new records - begin
                intImgID = clsPublic.SavePhotoData(clsPublic.ConvertImageToByteArray(PicItem.Image))
                If Not intImgID = -1 Then
                    drMaster.btImag = intImgID
                End If

                'Saving new records - end
            ElseIf IsEditMode And Not mstrEditType = String.Empty Then
                ' The form is in edit mode and the picture box is empty. The image ID is cleared
                ' to 0 only when a previous photo row with a PathID exists; otherwise btImag is
                ' not assigned here.
                If objBeforEditPhotoData IsNot Nothing AndAlso _
                   objBeforEditPhotoData.Tables.Count > 0 AndAlso _
                   objBeforEditPhotoData.Tables(0).Rows.Count > 0 Then

                    Dim strPathID As String = objBeforEditPhotoData.Tables(0).Rows(0)("PathID").ToString
                    If Not strPathID = String.Empty Then
                        Dim intPathID As Integer = clsPublic.ConvertOldImgPathIDToNumber(CLng(objBeforEditPhotoData.Tables(0).Rows(0)("ImgPathID").ToString))
                        drMaster.btImag = 0
                    End If

                End If
            Else
                'Nothing changed. No picture. Assign zero to master table image ID
                drMaster.btImag = 0
            End If
            '------------------------ End of Save Picture

            '------------------------------------------------------------------------------------->
            drMaster.SuppItemCode = txtSupplierPartNo.Text.Trim
            ' Lead time is only set for non-empty text. CInt throws on non-numeric input such as
            ' "abc".
            If Not txtLeadTime.Text.Trim = String.Empty Then drMaster.intLeadTime = CInt(txtLeadTime.Text.Trim)

            ' Shelf life is stored only when a retrieve type is selected and it is not exactly
            ' "Physical". For "Physical" items, any text in txtShelfLife is ignored.
            If Not cmbItemRetrieve.EditValue Is Nothing AndAlso Not cmbItemRetrieve.EditValue.ToString.Trim.Equals("Physical") Then
                If Not txtShelfLife.Text.Trim = String.Empty Then
                    drMaster.intShelfLife = CInt(txtShelfLife.Text.Trim)
                End If
            End If
            ' Each reorder or level field becomes 0 when blank and is parsed with CDbl otherwise.
            ' For example, "12.5" gives 12.5, while a non-numeric entry throws.
            If Not txtReorderQty.Text.Trim = String.Empty Then drMaster.dblItemReorderQty = CDbl(txtReorderQty.Text.Trim) Else drMaster.dblItemReorderQty = 0
            If Not txtReorderlvl.Text.Trim = String.Empty Then drMaster.SIItemReorder = CDbl(txtReorderlvl.Text.Trim) Else drMaster.SIItemReorder = 0
            If Not txtMinLevel.Text.Trim = String.Empty Then drMaster.SIItemMinLevel = CDbl(txtMinLevel.Text.Trim) Else drMaster.SIItemMinLevel = 0
            If Not txtMaxLevel.Text.Trim = String.Empty Then drMaster.SIItemMaxLevel = CDbl(txtMaxLevel.Text.Trim) Else drMaster.SIItemMaxLevel = 0

            '----------------------------------------------------------------------------------------------------
            drMaster.StrReserveCol1 = reserve_col1.Text.ToString.Trim
            drMaster.StrReserveCol2 = reserve_col2.Text.ToString.Trim
            drMaster.StrReserveCol3 = reserve_col3.Text.ToString.Trim
            drMaster.StrReserveCol4 = reserve_col4.Text.ToString.Trim
            drMaster.StrReserveCol5 = reserve_col5.Text.ToString.Trim
            drMaster.StrReserveCol6 = reserve_col6.Text.ToString.Trim
            drMaster.StrReserveCol7 = reserve_col7.Text.ToString.Trim
            drMaster.StrReserveCol8 = reserve_col8.Text.ToString.Trim
            drMaster.bReserveCol9 = reserve_col9.Checked
            drMaster.bReserveCol10 = reserve_col10.Checked

            ' Dates are stored as strings formatted with GlobalItemDateFormat. An empty editor
            ' gives String.Empty rather than a default date.
            If reserve_col11.EditValue Is Nothing Then drMaster.dtReserveCol11 = String.Empty _
                    Else drMaster.dtReserveCol11 = Format(reserve_col11.DateTime, clsPublic.GlobalItemDateFormat)
            If reserve_col12.EditValue Is Nothing Then drMaster.dtReserveCol12 = String.Empty _
            Else drMaster.dtReserveCol12 = Format(reserve_col12.DateTime, clsPublic.GlobalItemDateFormat)


            drMaster.StrReserveCol13 = reserve_col13.Value
            drMaster.StrReserveCol14 = reserve_col14.Value 'spin edit
            drMaster.StrReserveCol15 = reserve_col15.Text.ToString.Trim 'memo edit
            '------------------------------------------------------------------------------------------------------
            drMaster.strEPC = txtItemEpc.Text.Trim
            drMaster.strItemdimension = txtItemDimension.Text.Trim
            drMaster.strItemManufacturer = txtItemManufacturer.Text.Trim
            ' Every row built in this method is stamped with GlobalCompanyID, so the save is
            ' scoped to the current company.
            drMaster.intCompanyID = clsPublic.GlobalCompanyID

            ' Warranty is only stored when the text passes IsInteger. Any other non-empty text is
            ' silently dropped rather than raising an error.
            If Not txtItemWarranty.Text.Trim = String.Empty Then
                If IsInteger(txtItemWarranty.Text) Then
                    drMaster.IntItemWarranty = CInt(txtItemWarranty.Text)
                End If
            End If
            If cmbDefOUTUOM.Text.Trim = String.Empty Then
                drMaster.StrDefOUTUOM = String.Empty
            Else
                drMaster.StrDefOUTUOM = cmbDefOUTUOM.Text.Trim
            End If
            ' cmbItemType must have an EditValue here; ToString on Nothing throws before any data
            ' is saved.
            drMaster.StrItemType = cmbItemType.EditValue.ToString

            'Base unit always the active unit

            If Not DaGridUOM Is Nothing AndAlso DaGridUOM.Tables.Count > 0 Then
                ' The item's base UOM is the first non-deleted grid row whose Active flag is true.
                ' For rows PCS(inactive), BOX(active), CTN(active), strItemUOM becomes BOX. If no
                ' row is active, strItemUOM is left unset.
                For Each drUOM As DataRow In DaGridUOM.Tables(0).Rows
                    If Not drUOM.RowState = DataRowState.Deleted Then
                        If CBool(drUOM("Active")) Then
                            drMaster.strItemUOM = drUOM("strUOM").ToString
                            Exit For
                        End If
                    End If
                Next

            Else
                ' This message is informational only. Execution continues to the save below
                ' without a base UOM.
                XtraMessageBox.Show(LookAndFeel, "Item Must Have at least one UOM", My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If


            drMaster.intStatus = clsItemMaster.Status.Active

            'Item Packing UOM 
            Dim drsPacking As clsItemMaster.ItemPackingTable

            'need to first delete all the packing from item packing table after that only add the row again..(so that no dulplicate packing)
            If Not DataSetPacking Is Nothing AndAlso _
               Not DataSetPacking.Tables(DOCPacking) Is Nothing AndAlso _
               DataSetPacking.Tables(DOCPacking).Rows.Count > 0 Then
                ' Each surviving packing row is queued as Added, and rows marked Deleted are
                ' skipped. Packs removed in the grid are therefore simply not re-added.
                For Each Row As DataRow In DataSetPacking.Tables(DOCPacking).Rows
                    If Not Row.RowState = DataRowState.Deleted Then
                        drsPacking = New clsItemMaster.ItemPackingTable()
                        With drsPacking
                            .intCompanyID = clsPublic.GlobalCompanyID
                            .strItemCode = txtItemCode.Text.Trim
                            .intPackID = CInt(Row("intpackid").ToString)
                            .strType = DataSetOperation.Added
                        End With
                        objItemMaster.AddItemPackRow(drsPacking)
                    End If
                Next
            Else
                ' With no packing rows, a single Delete-typed row carrying only company and item
                ' code is queued. This lets the save clear every pack for the item.
                drsPacking = New clsItemMaster.ItemPackingTable()
                With drsPacking
                    .intCompanyID = clsPublic.GlobalCompanyID
                    .strItemCode = txtItemCode.Text.Trim
                    .strType = DataSetOperation.Delete
                End With
                objItemMaster.AddItemPackRow(drsPacking)
            End If


            'Item Alter code
            Dim drsAlternateCode As clsItemMaster.ItemAlternateTable

            If Not DataSetAlternate Is Nothing AndAlso _
               Not DataSetAlternate.Tables(DOCAlternate) Is Nothing AndAlso _
               DataSetAlternate.Tables(DOCAlternate).Rows.Count > 0 Then
                ' Alternate codes are handled in the same way as packing: non-deleted rows are
                ' queued as Added, keyed by the alternate's ItemID.
                For Each Row As DataRow In DataSetAlternate.Tables(DOCAlternate).Rows
                    If Not Row.RowState = DataRowState.Deleted Then
                        drsAlternateCode = New clsItemMaster.ItemAlternateTable()
                        With drsAlternateCode
                            .intCompanyID = clsPublic.GlobalCompanyID
                            .strItemCode = txtItemCode.Text.Trim
                            .intAltItemID = CInt(Row("ItemID").ToString)
                            .strType = DataSetOperation.Added
                        End With
                        objItemMaster.AddItemAltRow(drsAlternateCode)
                    End If
                Next
            Else
                ' With no alternate rows, one Delete marker for this item code is queued instead.
                drsAlternateCode = New clsItemMaster.ItemAlternateTable()
                With drsAlternateCode
                    .intCompanyID = clsPublic.GlobalCompanyID
                    .strItemCode = txtItemCode.Text.Trim
                    .strType = DataSetOperation.Delete
                End With
                objItemMaster.AddItemAltRow(drsAlternateCode)
            End If

            'UOM

            Dim drsUOM As clsItemMaster.ItemUOMTable

            If Not DataSetUOM Is Nothing AndAlso Not DataSetUOM.Tables(DOCUOM) Is Nothing AndAlso _
               DataSetUOM.Tables(DOCUOM).Rows.Count > 0 Then
                ' Each non-deleted UOM row is queued as Added by its strUOM, for the item code in
                ' the text box.
                For Each r As DataRow In DataSetUOM.Tables(DOCUOM).Rows
                    If Not r.RowState = DataRowState.Deleted Then
                        drsUOM = New clsItemMaster.ItemUOMTable()
                        With drsUOM
                            .intCompanyID = clsPublic.GlobalCompanyID
                            .StrItemCode = txtItemCode.Text.Trim
                            .StrItemUOM = r("strUOM").ToString
                            .strType = DataSetOperation.Added
                        End With
                        objItemMaster.AddItemUOMRow(drsUOM)
                    End If
                Next
            Else
                ' With no UOM rows, one Delete marker is queued, so the item's UOM list is cleared
                ' on save.
                drsUOM = New clsItemMaster.ItemUOMTable()
                With drsUOM
                    .intCompanyID = clsPublic.GlobalCompanyID
                    .StrItemCode = txtItemCode.Text.Trim
                    .strType = DataSetOperation.Delete
                End With
                objItemMaster.AddItemUOMRow(drsUOM)
            End If


            'Item UOM Matrix
            Dim drUOMMatrix As clsItemMaster.ItemUOMMatrixTable

            If Not DataSetUOMMatrix Is Nothing AndAlso _
                Not DataSetUOMMatrix.Tables(DOCUOMMatrix) Is Nothing AndAlso _
                DataSetUOMMatrix.Tables(DOCUOMMatrix).Rows.Count > 0 Then
                For Each Row As DataRow In DataSetUOMMatrix.Tables(DOCUOMMatrix).Rows
                    If Not Row.RowState = DataRowState.Deleted Then
                        drUOMMatrix = New clsItemMaster.ItemUOMMatrixTable()
                        With drUOMMatrix
                            .intCompanyID = clsPublic.GlobalCompanyID
                            .StrItemCode = txtItemCode.Text.Trim
                            ' CBool throws if IsDefaultUOM is DBNull. Each matrix row therefore
                            ' needs this flag set before saving.
                            If CBool(Row("IsDefaultUOM")) Then .IsDefaultUOM = True Else .IsDefaultUOM = False
                            .StrUOMY = Row("UOMY").ToString
                            .StrUOMX = Row("UOMX").ToString
                            ' Ratio is converted with CDbl and links UOMY to UOMX for this row.
                            ' For example, UOMY BOX, UOMX PCS and Ratio 12 are stored as-is.
                            .StrRatio = CDbl(Row("Ratio"))
                            .strType = DataSetOperation.Added
                        End With
                        objItemMaster.AddItemUOMMatrixRow(drUOMMatrix)

                    End If
                Next
            Else
                ' With no matrix rows, one Delete marker is queued, which clears the item's
                ' conversions.
                drUOMMatrix = New clsItemMaster.ItemUOMMatrixTable()
                With drUOMMatrix
                    .intCompanyID = clsPublic.GlobalCompanyID
                    .StrItemCode = txtItemCode.Text.Trim
                    .strType = DataSetOperation.Delete
                End With
                objItemMaster.AddItemUOMMatrixRow(drUOMMatrix)
            End If


            ' Add and Copy both insert a new master through AddRow and Save. Each failure code
            ' shows the generic failed message and exits before SetMode and Close, so the user's
            ' input stays on the form.
            If mstrEditType = EditTypeAdd Or mstrEditType = EditTypeCopy Then
                objItemMaster.AddRow(drMaster)
                Dim intCheckSaveResult As String = objItemMaster.Save
                If intCheckSaveResult = clsItemMaster.intFailed Then
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_SAVE_FAILED, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                ElseIf intCheckSaveResult = clsItemMaster.intDocumentCodeDulplicate Then
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_SAVE_FAILED, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                ElseIf intCheckSaveResult = clsItemMaster.intInvalidItemCode Then
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_SAVE_FAILED, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub

                ElseIf intCheckSaveResult = clsItemMaster.intMasterFailed Then
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_SAVE_FAILED, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub

                ElseIf intCheckSaveResult = clsItemMaster.intSaveTransFailed Then
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_SAVE_FAILED, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub

                ElseIf intCheckSaveResult = clsItemMaster.intSuccess Then
                    ' The inventory rebuild, product-count increment and group-refresh flag apply
                    ' only to the exact success code. A result matching none of the listed codes
                    ' shows no message but still reaches SetMode and Close below.
                    Call FlattheInventoryBeforeProceedToUpdateMaster()
                    clsPublic.objActivationManager.SetProductCount(1) 'increase the count of items
                    IscbGroupModified = True
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_SAVE_OK, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            ElseIf mstrEditType = EditTypeEdit Or mstrEditType = EditTypeDelete Then
                ' Edit and Delete update the existing row. The item ID comes from the currently
                ' selected record, so mdrvCurrentItem must be set for these modes.
                drMaster.intItemID = CInt(mdrvCurrentItem("ItemID").ToString)
                objItemMaster.AddUpdateRow(drMaster)
                Dim intCheckSaveResult As String = objItemMaster.Update
                If intCheckSaveResult = clsItemMaster.intFailed Then
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_SAVE_FAILED, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                ElseIf intCheckSaveResult = clsItemMaster.intMasterFailed Then
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_SAVE_FAILED, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                ElseIf intCheckSaveResult = clsItemMaster.intDocumentCodeDulplicate Then
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_SAVE_FAILED, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                ElseIf intCheckSaveResult = clsItemMaster.intInvalidItemCode Then
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_SAVE_FAILED, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                ElseIf intCheckSaveResult = clsItemMaster.intSaveTransFailed Then
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_SAVE_FAILED, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                ' In the update path, any result other than the listed failure codes is treated as
                ' success. Inventory is rebuilt and the OK message is shown.
                Call FlattheInventoryBeforeProceedToUpdateMaster()
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_SAVE_OK, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            ' SetMode, the history refresh and Close run after either branch, and also when
            ' mstrEditType matches none of the four modes.
            SetMode(mstrEditType)
            Call UpdateEStockCardOnValuationReserve()


            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Five clsOUT update calls are made, each keyed by the trimmed item code and the global
    ''' company ID. Each call receives the shared OpenDatabaseConnection. The calls run in sequence
    ''' with no error handling here, so a failure in one stops the rest.
    ''' </summary>
    Private Sub UpdateEStockCardOnValuationReserve()
        Dim clsOUT As New clsOUT


        clsOUT.UpdateSrMoveHistoryRecordItemCategory(txtItemCode.Text.Trim, _
                                                     clsPublic.GlobalCompanyID, _
                                                     Global.Chronos.EStockCard.clsPublic.OpenDatabaseConnection)
        clsOUT.UpdateSrMoveHistoryRecordItemDesc(txtItemCode.Text.Trim, _
                                                 clsPublic.GlobalCompanyID, _
                                                 Global.Chronos.EStockCard.clsPublic.OpenDatabaseConnection)
        clsOUT.UpdateSrMoveHistoryRecordItemEpc(txtItemCode.Text.Trim, _
                                                clsPublic.GlobalCompanyID, _
                                                Global.Chronos.EStockCard.clsPublic.OpenDatabaseConnection)
        clsOUT.UpdateSrMoveHistoryRecordItemGroup(txtItemCode.Text.Trim, _
                                                  clsPublic.GlobalCompanyID, _
                                                  Global.Chronos.EStockCard.clsPublic.OpenDatabaseConnection)
        clsOUT.UpdateSrMoveHistoryRecordItemSpec(txtItemCode.Text.Trim, _
                                                 clsPublic.GlobalCompanyID, _
                                                 Global.Chronos.EStockCard.clsPublic.OpenDatabaseConnection)

    End Sub

    ''' <summary>
    ''' Closes the form without saving the master. Custom info is only written by the Save handler.
    ''' </summary>
    Private Sub _Close(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Runs after a successful save or update. It calls FlattheInventoryBeforeProceedUpdate for the
    ''' item once, then ConvertCurrentInventoryDetailIntoInventory once per UOM-matrix row.
    ''' </summary>
    Private Sub FlattheInventoryBeforeProceedToUpdateMaster()
        ' The connection is opened explicitly because every call below shares the same
        ' OpenDatabaseConnection object. It is closed only after the loop finishes.
        OpenDatabaseConnection.OpenDB()

        objItemMaster.FlattheInventoryBeforeProceedUpdate(txtItemCode.Text, GlobalCompanyID, OpenDatabaseConnection)

        ' Rows with a blank UOMY are skipped. For grid rows with UOMY values BOX, blank and CTN,
        ' conversion is called twice: for BOX and for CTN.
        For intUOM As Integer = 0 To GridViewUOMMatrix.RowCount - 1
            If Not GridViewUOMMatrix.GetRowCellValue(intUOM, "UOMY").ToString.Trim = String.Empty Then
                objItemMaster.ConvertCurrentInventoryDetailIntoInventory(txtItemCode.Text, GridViewUOMMatrix.GetRowCellValue(intUOM, "UOMY").ToString, GlobalCompanyID, OpenDatabaseConnection)
            End If
        Next

        OpenDatabaseConnection.CloseDB()
    End Sub

End Class
