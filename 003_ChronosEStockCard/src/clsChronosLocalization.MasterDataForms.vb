' Applies localized captions to the stock-card master-data forms. Each Protected function takes
' one form, writes strings from My.Resources into its title, labels, group boxes, tab pages, grid
' group panels and buttons, and returns True. Labels that several forms share, such as address,
' contact, phone, save and close, read the same String_COM_ resource entries, so one resource edit
' relabels every form that uses it. Layout-group and layout-item captions are written only when
' b_rename is False; the title and buttons are written either way. Most functions end by passing
' the form's top-level Controls collection to clsUpgradePadding.ChangeToParentOption, after every
' caption has been assigned.
Partial Public Class clsChronosLocalization


    ''' <summary>
    ''' The supplier form's child controls must already exist (its InitializeComponent must have
    ''' run), or the first member access inside the With block throws a NullReferenceException. The
    ''' With block evaluates frm once, so every assignment targets that same instance.
    ''' </summary>
    Protected Function localizeSupplierFrm(ByRef frm As Chronos.EStockCard.XtraFrmSupplier, ByVal b_rename As Boolean) As Boolean
        With frm
            .Text = My.Resources.String_XtraFrmSupplier_Text
            .XtraTabPageMain.Text = My.Resources.String_COM_XtraTabPageMain_Text
            .XtraTabPageCustom.Text = My.Resources.String_COM_XtraTabPageCustom_Text
            .GrpctrlMainSupplier.Text = My.Resources.String_FrmSupplier_GrpctrlMainSupplier_Text
            .lblSuppCode.Text = My.Resources.String_FrmSupplier_lblSuppCode_Text
            .lblsuppName.Text = My.Resources.String_FrmSupplier_lblsuppName_Text
            .lblsuppGroup.Text = My.Resources.String_FrmSupplier_lblsuppGroup_Text
            .lblsuppCurrency.Text = My.Resources.String_COM_lblCurrency_Text
            ' LabelControl4 and LabelControl3 keep their designer names but hold the payment-term
            ' and post-code captions, so find them by the resource key rather than by the control
            ' name.
            .LabelControl4.Text = My.Resources.String_COM_lblPaymentTerm_Text
            .lblsuppWebURL.Text = My.Resources.String_COM_lblWebURL_Text
            .GrpctrlAddress.Text = My.Resources.String_COM_GrpctrlAddress_Text
            .lblAddress1.Text = My.Resources.String_COM_lblAddress1_Text
            .lblAddress2.Text = My.Resources.String_COM_lblAddress2_Text
            .lblAddress3.Text = My.Resources.String_COM_lblAddress3_Text
            .lblAddress4.Text = My.Resources.String_COM_lblAddress4_Text
            .lblCity.Text = My.Resources.String_COM_lblCity_Text
            .LabelControl3.Text = My.Resources.String_COM_lblPostCode_Text
            .lblCountry.Text = My.Resources.String_COM_lblCountry_Text
            .lblState.Text = My.Resources.String_COM_lblState_Text
            .GroupControl1.Text = My.Resources.String_COM_GroupControl1_Text
            .lblContactPerson.Text = My.Resources.String_COM_lblContactPerson_Text
            .lblPosition.Text = My.Resources.String_COM_lblPosition_Text
            .lblEmail.Text = My.Resources.String_COM_lblEmail_Text
            .lblPhoneNo.Text = My.Resources.String_COM_lblPhoneNo_Text
            .GrpctrlPhone.Text = My.Resources.String_COM_GrpctrlPhone_Text
            .lblFaxNo.Text = My.Resources.String_COM_lblFaxNo_Text
            .GrpCtrlPurchaseItem.Text = My.Resources.String_FrmSupplier_GrpCtrlPurchaseItem_Text
            ' The captions for the purchase-item group and its link button come from
            ' String_FrmSupplier_ keys, so only this form uses them, unlike the shared address and
            ' contact keys above.
            .cmdLinkSupplierItems.Text = My.Resources.String_FrmSupplier_cmdLinkSupplierItems_Text
            .cmdEditItemSupp.Text = My.Resources.String_COM_cmdEdit_Text
            .cmdSave.Text = My.Resources.String_COM_cmdSave2_Text
            .cmdClose.Text = My.Resources.String_COM_cmdClose2_Text

            ' This call comes after all the Text assignments, so whatever it does to the controls
            ' happens to controls that already carry their localized captions.
            clsUpgradePadding.ChangeToParentOption(.Controls)


        End With
        Return True
    End Function

    ''' <summary>
    ''' The rename-tab dialog gets its title, two labels and its accept and cancel buttons, and
    ''' nothing else. There is no padding call, so its controls are left exactly as the caption
    ''' assignments leave them.
    ''' </summary>
    Protected Function localizeRenameLocationTabCls(ByRef frm As Chronos.EStockCard.ClsRenameLocationTab, ByVal b_rename As Boolean) As Boolean

        With frm

            .Text = My.Resources.String_FrmRenameLocationTab_ClsRenameLocationTab_Text
            .LabelControl1.Text = My.Resources.String_FrmRenameLocationTab_LabelControl1_Text
            .LabelControl2.Text = My.Resources.String_FrmRenameLocationTab_LabelControl2_Text
            .cmdAccept.Text = My.Resources.String_COM_cmdAccept2_Text
            .cmdCancel.Text = My.Resources.String_COM_cmdCancel2_Text
        End With

        Return True

    End Function

    ''' <summary>
    ''' The product price form gets no window title here. Only the UOM price grid's group panel text
    ''' and three buttons change, so the title keeps whatever text the form already has.
    ''' </summary>
    Protected Function localizeProductPriceFrm(ByRef frm As Chronos.EStockCard.XtraFrmProductPrice, ByVal b_rename As Boolean) As Boolean

        With frm
            ' The grid is GridViewitemUOMPrice, but the resource key says GridViewitemPrice. Match
            ' them by this line when renaming either one.
            .GridViewitemUOMPrice.GroupPanelText = My.Resources.String_FrmProductPrice_GridViewitemPrice_GroupPanelText

            .cmdChgColName.Text = My.Resources.String_COM_cmdEditColName_Text
            .cmdClose.Text = My.Resources.String_COM_cmdClose2_Text
            .cmdSave.Text = My.Resources.String_COM_cmdSave2_Text

        End With

        Return True
    End Function

    ''' <summary>
    ''' The product form relabels its main group, item fields, stock-level fields, three grid group
    ''' panels and its link, price and edit buttons. It then applies the padding call, like the
    ''' supplier and customer forms do.
    ''' </summary>
    Protected Function localizeProductFrm(ByRef frm As Chronos.EStockCard.XtraFrmProduct, ByVal b_rename As Boolean) As Boolean

        With frm

            .Text = My.Resources.String_XtraFrmProduct_Text
            .GrpCtrlMain.Text = My.Resources.String_FrmProduct_GrpCtrlMain_Text
            .lblItemCode.Text = My.Resources.String_COM_lblItemCode_Text

            .lblitemDesc.Text = My.Resources.String_FrmProduct_lblitemDesc_Text
            .lblitemSpec.Text = My.Resources.String_FrmProduct_lblitemSpec_Text
            .lblitemCategory.Text = My.Resources.String_FrmProduct_lblitemCategory_Text
            .lblItemGroup.Text = My.Resources.String_FrmProduct_lblItemGroup_Text
            .lblitemShelflife.Text = My.Resources.String_FrmProduct_lblitemShelflife_Text
            .lblItemRetrieve.Text = My.Resources.String_FrmProduct_lblItemRetrieve_Text
            .lblItemLeadTime.Text = My.Resources.String_FrmProduct_lblItemLeadTime_Text
            .lblItemDimension.Text = My.Resources.String_FrmProduct_lblItemDimension_Text
            .Label3.Text = My.Resources.String_FrmProduct_Label3_Text
            .lblEpcCode.Text = My.Resources.String_FrmProduct_lblEpcCode_Text
            .lblMaxLevel.Text = My.Resources.String_COM_MaxLevel_Text
            .lblReorderLevel.Text = My.Resources.String_FrmProduct_lblReorderLevel_Text
            .lblReorderQty.Text = My.Resources.String_FrmProduct_lblReorderQty_Text
            .lblMinLevel.Text = My.Resources.String_COM_MinLevel_Text
            ' Setting GroupPanelText on the three grid views changes the prompt shown in each
            ' grid's grouping area. It does not touch column captions.
            .GridViewUOMMatrix.GroupPanelText = My.Resources.String_FrmProduct_GridViewUOMMatrix_GroupPanelText
            .GridViewPacking.GroupPanelText = My.Resources.String_FrmProduct_GridViewPacking_GroupPanelText
            .GridViewItemAlt.GroupPanelText = My.Resources.String_COM_Alternate_Item_Text

            .cmdSave.Text = My.Resources.String_COM_cmdSave2_Text
            .cmdClose.Text = My.Resources.String_COM_cmdClose2_Text
            .cmdLinkToRptLocation.Text = My.Resources.String_FrmProduct_cmdLinkToRptLocation_Text
            .cmdLinkToCustomer.Text = My.Resources.String_FrmProduct_cmdLinkToCustomer_Text
            .cmdLinkToSupp.Text = My.Resources.String_FrmProduct_cmdLinkToSupp_Text

            .cmdPurchasePrice.Text = My.Resources.String_FrmProduct_cmdPurchasePrice_Text
            .cmdSellPrice.Text = My.Resources.String_FrmProduct_cmdSellPrice_Text
            ' The three Edit buttons (alternate items, packing, UOM) all read
            ' String_COM_cmdEdit_Text, so they always show the same word. Changing that resource
            ' also changes the Edit buttons on the supplier and customer forms.
            .cmdEditAlt.Text = My.Resources.String_COM_cmdEdit_Text
            .cmdEditPacking.Text = My.Resources.String_COM_cmdEdit_Text
            .cmdEditUOM.Text = My.Resources.String_COM_cmdEdit_Text

            clsUpgradePadding.ChangeToParentOption(.Controls)

        End With

        Return True
    End Function

    ''' <summary>
    ''' The rack-editing form reads String_COM_cmdAccept_Text and String_COM_cmdClose_Text, not the
    ''' "2" variants used by most other forms, so editing one pair of resources leaves the other
    ''' pair unchanged.
    ''' </summary>
    Protected Function localizeLocationRackEditingFrm(ByRef frm As Chronos.EStockCard.XtraFrmLocationRackEditing, ByVal b_rename As Boolean) As Boolean

        With frm
            .Text = My.Resources.String_XtraFrmLocationRackEditing_Text
            .cmdAccept.Text = My.Resources.String_COM_cmdAccept_Text
            .cmdClose.Text = My.Resources.String_COM_cmdClose_Text
            ' For example, with b_rename False all eight layout captions here are overwritten.
            ' With b_rename True only the title and the two buttons change, and each layout group
            ' or item keeps the text it had before the call.
            If Not b_rename Then .LayoutControlGroup5.Text = My.Resources.String_FrmLocationRackEditing_LayoutControlGroup5_Text
            If Not b_rename Then .LayoutControlItem13.Text = My.Resources.String_FrmLocationRackEditing_LayoutControlItem13_Text
            If Not b_rename Then .LayoutControlItem1.Text = My.Resources.String_FrmLocationRackEditing_LayoutControlItem1_Text
            If Not b_rename Then .LayoutControlItem8.Text = My.Resources.String_FrmLocationRackEditing_LayoutControlItem8_Text
            If Not b_rename Then .LayoutControlGroup2.Text = My.Resources.String_FrmLocationRackEditing_LayoutControlGroup2_Text
            If Not b_rename Then .LayoutControlItem3.Text = My.Resources.String_FrmLocationRackEditing_LayoutControlItem3_Text
            If Not b_rename Then .LayoutControlItem12.Text = My.Resources.String_FrmLocationRackEditing_LayoutControlItem12_Text
            If Not b_rename Then .LayoutControlItem9.Text = My.Resources.String_FrmLocationRackEditing_LayoutControlItem9_Text

            clsUpgradePadding.ChangeToParentOption(.Controls)

        End With

        Return True

    End Function

    ''' <summary>
    ''' The location properties form relabels its add and remove item buttons, the three selection
    ''' radio buttons, its apply and location buttons, and its accept and cancel buttons. Its four
    ''' layout-group captions follow the b_rename rule.
    ''' </summary>
    Protected Function localizeLocationPropertiesFrm(ByRef frm As Chronos.EStockCard.XtraFrmLocationProperties, ByVal b_rename As Boolean) As Boolean

        With frm
            .Text = My.Resources.String_XtraFrmLocationProperties_Text

            .cmdAddItem.Text = My.Resources.String_COM_cmdAddItem_Text
            .cmdRemoveItem.Text = My.Resources.String_FrmLocationProperties_cmdRemoveItem_Text

            .rdByRack.Text = My.Resources.String_FrmLocationProperties_rdByRack_Text
            .rdBySelectedLocation.Text = My.Resources.String_FrmLocationProperties_rdBySelectedLocation_Text
            .rdByKeyword.Text = My.Resources.String_FrmLocationProperties_rdByKeyword_Text

            .cmdApply.Text = My.Resources.String_FrmLocationProperties_cmdApply_Text
            .cmdMoreLoc.Text = My.Resources.String_FrmLocationProperties_cmdMoreLoc_Text
            .cmdRemoveLoc.Text = My.Resources.String_COM_cmdRemoveLoc_Text

            .cmdAccept.Text = My.Resources.String_COM_cmdAccept2_Text
            ' The cancel button shows the shared close caption, String_COM_cmdClose2_Text.
            .cmdCancel.Text = My.Resources.String_COM_cmdClose2_Text

            ' LayoutControlGroup2 reuses String_COM_Fixed_Item_Text, the same entry the location
            ' maintenance form uses for its cmdFixedItem button.
            If Not b_rename Then .LayoutControlGroup2.Text = My.Resources.String_COM_Fixed_Item_Text
            If Not b_rename Then .LayoutControlGroup3.Text = My.Resources.String_FrmLocationProperties_LayoutControlGroup3_Text
            If Not b_rename Then .LayoutControlGroup5.Text = My.Resources.String_FrmLocationProperties_LayoutControlGroup5_Text
            If Not b_rename Then .LayoutControlGroup4.Text = My.Resources.String_FrmLocationProperties_LayoutControlGroup4_Text

            clsUpgradePadding.ChangeToParentOption(.Controls)
        End With



        Return True

    End Function

    ''' <summary>
    ''' The location maintenance form relabels its tab-management, location, fixed-item, print, save
    ''' and close buttons, plus the grid group panel and lblText. Only its three layout captions
    ''' depend on b_rename.
    ''' </summary>
    Protected Function localizeLocationMaintenanceFrm(ByRef frm As Chronos.EStockCard.XtraFrmLocationMaintenance, ByVal b_rename As Boolean) As Boolean

        With frm
            .Text = My.Resources.String_XtraFrmLocationMaintenance_Text
            ' The add-tab caption comes from string_add_tab_page, a key outside the
            ' String_Frm/String_COM naming pattern. Search for it under that exact name.
            .CmdAddTab.Text = My.Resources.string_add_tab_page
            .CmdRemoveTab.Text = My.Resources.String_FrmLocationMaintenance_cmdRemoveTab_Text
            .cmdRenameSelectedTab.Text = My.Resources.String_FrmLocationMaintenance_cmdRenameSelectedTab_Text
            .GridViewLocation.GroupPanelText = My.Resources.String_FrmLocationMaintenance_GridViewLocation_GroupPanelText
            .cmdRemoveLoc.Text = My.Resources.String_COM_cmdRemoveLoc_Text
            .cmdRemoveFixedItem.Text = My.Resources.String_FrmLocationMaintenance_cmdRemoveFixedItem_Text
            .cmdFixedItem.Text = My.Resources.String_COM_Fixed_Item_Text
            .cmdPrintBarCode.Text = My.Resources.String_COM_cmdPrintLbl_Text
            .cmdPrint.Text = My.Resources.String_COM_cmdPrintList2_Text
            .cmdSave.Text = My.Resources.String_COM_cmdSave2_Text
            .cmdClose.Text = My.Resources.String_COM_cmdClose2_Text
            .lblText.Text = My.Resources.String_FrmLocationMaintenance_EmptySpaceItem3_Text
            If Not b_rename Then .LayoutControlGroup2.Text = My.Resources.String_FrmLocationMaintenance_LayoutControlGroup2_Text
            ' LayoutControlItem1 takes the shared rack caption String_COM_Rack_Caption.
            If Not b_rename Then .LayoutControlItem1.Text = My.Resources.String_COM_Rack_Caption
            If Not b_rename Then .LayoutControlItem2.Text = My.Resources.String_FrmLocationMaintenance_LayoutControlItem2_Text

            clsUpgradePadding.ChangeToParentOption(.Controls)
        End With

        Return True

    End Function

    ''' <summary>
    ''' The general viewer only gets its window title. It has no b_rename branch and no padding
    ''' call.
    ''' </summary>
    Protected Function localizeGeneralViewerFrm(ByRef frm As Chronos.EStockCard.XtraFrmGeneralViewer, ByVal b_rename As Boolean) As Boolean

        With frm
            .Text = My.Resources.String_XtraFrmGeneralViewer_Text
        End With

        Return True

    End Function

    ''' <summary>
    ''' The general editor always writes its title and its save and close buttons. The group box,
    ''' the code and description labels and the remark layout item are written only when b_rename is
    ''' False, so with True they keep their current captions.
    ''' </summary>
    Protected Function localizeGeneralEditorFrm(ByRef frm As Chronos.EStockCard.XtraFrmGeneralEditor, ByVal b_rename As Boolean) As Boolean

        With frm
            .Text = My.Resources.String_XtraFrmGeneralEditor_Text
            .cmdSave.Text = My.Resources.String_COM_cmdSave2_Text
            .cmdClose.Text = My.Resources.String_COM_cmdClose2_Text
            If Not b_rename Then .grpBox.Text = My.Resources.String_FrmGeneralEditor_grpBox_Text
            If Not b_rename Then .lblCode.Text = My.Resources.String_FrmGeneralEditor_lblCode_Text
            If Not b_rename Then .lbldesc.Text = My.Resources.String_FrmGeneralEditor_lbldesc_Text
            ' The remark caption comes from the shared String_COM_Remark_Text entry.
            If Not b_rename Then .LayoutControlItem12.Text = My.Resources.String_COM_Remark_Text


            clsUpgradePadding.ChangeToParentOption(.Controls)
        End With

        Return True

    End Function

    ''' <summary>
    ''' The customer form follows the supplier form's layout, and most of its labels read the same
    ''' String_COM_ keys, so address, contact and phone captions match between the two forms.
    ''' </summary>
    Protected Function localizeCustomerFrm(ByRef frm As Chronos.EStockCard.XtraFrmCustomer, ByVal b_rename As Boolean) As Boolean

        With frm
            ' The window title reads the shared String_COM_Customer_Text entry, not a
            ' form-specific XtraFrm key.
            .Text = My.Resources.String_COM_Customer_Text
            .XtraTabPageMain.Text = My.Resources.String_COM_XtraTabPageMain_Text
            .XtraTabPageCustom.Text = My.Resources.String_COM_XtraTabPageCustom_Text
            .GrpctrlMainCustomer.Text = My.Resources.String_FrmCustomer_GrpctrlMainCustomer_Text
            .lblCustomerCode.Text = My.Resources.String_COM_lblCustomerCode_Text
            .lblCustomerName.Text = My.Resources.String_FrmCustomer_lblCustomerName_Text
            .lblCustomerGroup.Text = My.Resources.String_FrmCustomer_lblCustomerGroup_Text
            .LabelControl4.Text = My.Resources.String_COM_lblPaymentTerm_Text
            .lblCustomerCurrency.Text = My.Resources.String_COM_lblCurrency_Text
            .lblCustomerWebURL.Text = My.Resources.String_COM_lblWebURL_Text
            .GrpctrlAddress.Text = My.Resources.String_COM_GrpctrlAddress_Text
            .lblAddress1.Text = My.Resources.String_COM_lblAddress1_Text
            .lblAddress2.Text = My.Resources.String_COM_lblAddress2_Text
            .lblAddress3.Text = My.Resources.String_COM_lblAddress3_Text
            .lblAddress4.Text = My.Resources.String_COM_lblAddress4_Text
            .lblCity.Text = My.Resources.String_COM_lblCity_Text
            .lblState.Text = My.Resources.String_COM_lblState_Text
            .LabelControl3.Text = My.Resources.String_COM_lblPostCode_Text
            .lblCountry.Text = My.Resources.String_COM_lblCountry_Text
            .GroupControl1.Text = My.Resources.String_COM_GroupControl1_Text
            .lblContactPerson.Text = My.Resources.String_COM_lblContactPerson_Text
            .lblPosition.Text = My.Resources.String_COM_lblPosition_Text
            .lblEmail.Text = My.Resources.String_COM_lblEmail_Text
            .GrpctrlPhone.Text = My.Resources.String_COM_GrpctrlPhone_Text
            .lblPhoneNo.Text = My.Resources.String_COM_lblPhoneNo_Text
            .lblFaxNo.Text = My.Resources.String_COM_lblFaxNo_Text
            ' GrpCtrlSellingItem is captioned from String_COM_Purchase_Item_Text.
            .GrpCtrlSellingItem.Text = My.Resources.String_COM_Purchase_Item_Text
            .cmdCustPurchased.Text = My.Resources.String_FrmCustomer_cmdCustPurchased_Text
            .cmdEditItemSell.Text = My.Resources.String_COM_cmdEdit_Text
            .cmdSave.Text = My.Resources.String_COM_cmdSave2_Text
            .cmdClose.Text = My.Resources.String_COM_cmdClose2_Text

            clsUpgradePadding.ChangeToParentOption(.Controls)

        End With

        Return True

    End Function

    ''' <summary>
    ''' The company profile form has a main tab but no custom tab, and it adds a logo group caption.
    ''' It ends without the padding call, so its controls get only the caption assignments.
    ''' </summary>
    Protected Function localizeCompanyProfileFrm(ByRef frm As Chronos.EStockCard.XtraFrmCompanyProfile, ByVal b_rename As Boolean) As Boolean

        With frm
            .Text = My.Resources.String_XtraFrmCompanyProfile_Text
            .XtraTabPageMain.Text = My.Resources.String_COM_XtraTabPageMain_Text
            .GrpctrlMainCompany.Text = My.Resources.String_FrmCompanyProfile_GrpctrlMainCompany_Text
            .lblCompCode.Text = My.Resources.String_FrmCompanyProfile_lblCompCode_Text
            .lblCompanyName.Text = My.Resources.String_COM_lblCompanyName_Text
            .lblCompanyWebURL.Text = My.Resources.String_COM_lblWebURL_Text
            .GrpctrlAddress.Text = My.Resources.String_COM_GrpctrlAddress_Text
            .lblAddress1.Text = My.Resources.String_COM_lblAddress1_Text
            .lblAddress2.Text = My.Resources.String_COM_lblAddress2_Text
            .lblAddress3.Text = My.Resources.String_COM_lblAddress3_Text
            .lblAddress4.Text = My.Resources.String_COM_lblAddress4_Text
            .lblCity.Text = My.Resources.String_COM_lblCity_Text
            .lblState.Text = My.Resources.String_COM_lblState_Text
            .LabelControl3.Text = My.Resources.String_COM_lblPostCode_Text
            .lblCountry.Text = My.Resources.String_COM_lblCountry_Text
            .GroupControl1.Text = My.Resources.String_COM_GroupControl1_Text
            .lblContactPerson.Text = My.Resources.String_COM_lblContactPerson_Text
            .lblPosition.Text = My.Resources.String_COM_lblPosition_Text
            .lblEmail.Text = My.Resources.String_COM_lblEmail_Text
            .GrpctrlPhone.Text = My.Resources.String_COM_GrpctrlPhone_Text
            .lblPhoneNo.Text = My.Resources.String_COM_lblPhoneNo_Text
            .lblFaxNo.Text = My.Resources.String_COM_lblFaxNo_Text
            .GrpctrlLogo.Text = My.Resources.String_FrmCompanyProfile_GrpctrlLogo_Text

            .cmdSave.Text = My.Resources.String_COM_cmdSave2_Text
            .cmdClose.Text = My.Resources.String_COM_cmdClose2_Text

        End With

        ' The function returns True on every path. A resource that yields Nothing still just sets
        ' that caption and does not change the result.
        Return True
    End Function

    ''' <summary>
    ''' The add/remove list form always gets its title. Its two list layout captions are written
    ''' only when b_rename is False.
    ''' </summary>
    Protected Function localizeAddRemoveListFrm(ByRef frm As Chronos.EStockCard.XtraFrmAddRemoveList, ByVal b_rename As Boolean) As Boolean

        With frm
            .Text = My.Resources.String_XtraFrmAddRemoveList_Text
            If Not b_rename Then .AlllistLayout.Text = My.Resources.String_FrmAddRemoveList_AlllistLayout_Text
            If Not b_rename Then .SelectedListLayout.Text = My.Resources.String_FrmAddRemoveList_SelectedListLayout_Text


            ' The padding call runs whatever b_rename is, so even when the layout captions are
            ' kept, the form's controls still go through ChangeToParentOption.
            clsUpgradePadding.ChangeToParentOption(.Controls)

        End With

        Return True
    End Function



End Class
