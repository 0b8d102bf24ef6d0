' Applies localized text from the project's string resources to five screens: a stock-take form, a
' stock-reserve form, a stock-release form, a general viewer user control and a user-manager form.
' Each method takes one already-built form and writes its Text and Caption properties one by one
' from My.Resources, which resolves each string for the resource culture in effect at the time of
' the call. Where a screen has filter buttons or combos, a SuperToolTip is built with a shared
' title and control-specific contents. A b_rename flag decides whether layout item labels are
' overwritten. Three of the methods finish by passing the form's Controls collection to
' clsUpgradePadding.ChangeToParentOption, and every method returns True.
Imports Chronos.EStockCard.Classes
Imports DevExpress.XtraReports.UserDesigner

Partial Public Class clsChronosLocalization

#Region "Method to localize control in each form (frm)"

    ''' <summary>
    ''' Relabels the stock-take form, including its buttons, grid bands and columns, and the filter
    ''' tooltips. The form is only changed through its properties and is never reassigned, so
    ''' passing it ByRef changes nothing for the caller. Strings from My.Resources are read at call
    ''' time, so the method must run again after a culture change for the new language to show.
    ''' </summary>
    Protected Function localizeStockTakeFrm(ByRef frm As XtraFrmStockTake, ByVal b_rename As Boolean) As Boolean
        With frm
            .Text = My.Resources.String_XtraFrmStockTake_Text
            .DockPanel1.Text = My.Resources.String_FrmStockTake_DockPanel1_Text
            .rbTxnNo.Text = My.Resources.String_FrmStockTake_rbTxnNo_Text
            .rbLocation.Text = My.Resources.String_COM_LocationCode_Text
            .rbItem.Text = My.Resources.String_COM_lblItemCode_Text
            .rbRandom.Text = My.Resources.String_FrmStockTake_rbRandom_Text
            .chkEmpty.Text = My.Resources.String_FrmStockTake_chkEmpty_Text
            .rbHitRank.Text = My.Resources.String_FrmStockTake_rbHitRank_Text
            .chkHigh.Text = My.Resources.String_FrmStockTake_chkHigh_Text
            .chkMedium.Text = My.Resources.String_FrmStockTake_chkMedium_Text
            .chkLower.Text = My.Resources.String_FrmStockTake_chkLower_Text
            .chkNoMove.Text = My.Resources.String_FrmStockTake_chkNoMove_Text

            ' Button captions reuse the shared COM strings, so one edit to a shared resource
            ' changes the same button on every form that uses it.
            .cmdFind.Text = My.Resources.String_COM_cmdSearch_Text
            .cmdClear.Text = My.Resources.String_COM_cmdClear2_Text
            .cmdVoid.Text = My.Resources.String_COM_cmdVoid2_Text
            .cmdSave.Text = My.Resources.String_COM_cmdSave2_Text
            .cmdPrintList.Text = My.Resources.String_COM_cmdPrintList2_Text
            .cmdPrintLbl.Text = My.Resources.String_COM_cmdPrintLbl_Text
            .cmdAdjust.Text = My.Resources.String_COM_cmdAdjust_Text
            .cmdClose.Text = My.Resources.String_COM_cmdClose2_Text

            ' The two bands split the grid into original and verified columns, and the columns
            ' under each band reuse the same captions. For example, gcolItemCode and
            ' gcolVerifyItemCode both show the item-code text, and only the band caption above
            ' them tells them apart.
            .GridBand1.Caption = My.Resources.String_FrmStockTake_gvStockTake_OriginalItems_Caption
            .GridBand2.Caption = My.Resources.String_FrmStockTake_gvStockTake_VerifyItems_Caption
            .gvStockTake.GroupPanelText = My.Resources.String_FrmStockTake_gvStockTake_GroupPanelText
            .status_desc.Caption = My.Resources.String_FrmStockTake_gvStockTake_status_desc_Caption
            .gcolLct.Caption = My.Resources.String_COM_location_code_Text
            .status.Caption = My.Resources.String_COM_gv_status_Caption

            .gcolItemCode.Caption = My.Resources.String_COM_item_code_Text
            .gcolItemDesc.Caption = My.Resources.String_COM_gv_item_desc_Caption
            .gcolQty.Caption = My.Resources.String_COM_gv_quantity_Caption
            .gcolSerialNo.Caption = My.Resources.String_COM_gv_serial_no_Caption
            .gcolUOM.Caption = My.Resources.String_COM_gv_uom_Caption

            ' The verify-side columns deliberately use the same resources as the original-side
            ' columns above, so both halves of the band stay worded the same.
            .gcolVerifySerialNo.Caption = My.Resources.String_COM_gv_serial_no_Caption
            .gcolVerifyQty.Caption = My.Resources.String_COM_gv_quantity_Caption
            .gcolVerifyUOM.Caption = My.Resources.String_COM_gv_uom_Caption

            .gcolVerifyItemCode.Caption = My.Resources.String_COM_item_code_Text
            .gcolVerifyItemDesc.Caption = My.Resources.String_COM_gv_item_desc_Caption
            .gcolRemark.Caption = My.Resources.String_COM_gv_remark_Caption

            ' Every filter tooltip shares the same "filter by" title resource, and only the
            ' contents string is specific to the control.
            Dim stSuperTootip As New DevExpress.Utils.SuperToolTipSetupArgs
            stSuperTootip.Title.Text = My.Resources.String_COM_Filter_by_SuperTipTitle
            stSuperTootip.Contents.Text = My.Resources.String_FrmStockTake_cboLctCode_SuperTipContents
            .cboLctCode.SuperTip.Setup(stSuperTootip)

            ' A new args object is built for each control, so no control is handed an object that
            ' was already used for another control's tooltip.
            stSuperTootip = New DevExpress.Utils.SuperToolTipSetupArgs
            stSuperTootip.Title.Text = My.Resources.String_COM_Filter_by_SuperTipTitle
            stSuperTootip.Contents.Text = My.Resources.String_FrmStockTake_cmdLocation_SuperTipContents
            .cmdLocation.SuperTip.Setup(stSuperTootip)

            stSuperTootip = New DevExpress.Utils.SuperToolTipSetupArgs
            stSuperTootip.Title.Text = My.Resources.String_COM_Filter_by_SuperTipTitle
            stSuperTootip.Contents.Text = My.Resources.String_FrmStockTake_cboItemCode_SuperTipContents
            .cboItemCode.SuperTip.Setup(stSuperTootip)

            stSuperTootip = New DevExpress.Utils.SuperToolTipSetupArgs
            stSuperTootip.Title.Text = My.Resources.String_COM_Filter_by_SuperTipTitle
            stSuperTootip.Contents.Text = My.Resources.String_COM_Multiple_Item_Code_SuperTipContents
            .cmdRFilter.SuperTip.Setup(stSuperTootip)

            ' When b_rename is True, these layout labels are left as they are, so any text placed
            ' on them before this call survives. Only the False case writes the default resource
            ' text.
            If b_rename = False Then
                .LayoutControlItem3.Text = My.Resources.String_FrmStockTake_LayoutControlItem3_Text
            End If
            If b_rename = False Then
                .LayoutControlItem8.Text = My.Resources.String_COM_Remark_Text
            End If

            ' Runs after all texts and tooltips have been set, and is handed the whole top-level
            ' Controls collection of the form.
            Call clsUpgradePadding.ChangeToParentOption(.Controls)
        End With

        ' The result is always True, so callers cannot use it to detect a problem. Any exception
        ' thrown while assigning a property propagates out instead.
        Return True
    End Function

    ''' <summary>
    ''' Relabels the stock-reserve form using the same pattern as the stock-take form: fixed
    ''' captions, one filter tooltip, layout labels guarded by b_rename, and then the padding call.
    ''' </summary>
    Protected Function localizeStkReserveFrm(ByRef frm As XtraFrmStkReserve, ByVal b_rename As Boolean) As Boolean
        With frm
            .Text = My.Resources.String_XtraFrmStkReserve_Text
            .dpnlReserve.Text = My.Resources.String_COM_dpnlSearchby_Text
            .cmdAdvFilter.Text = My.Resources.String_COM_AdvancedSearch_Text
            .cmdFind.Text = My.Resources.String_COM_cmdSearch_Text
            .chkAll.Text = My.Resources.String_COM_chkAll_Text
            .cmdClear.Text = My.Resources.String_COM_cmdClear2_Text
            .cmdPrintLbl.Text = My.Resources.String_COM_cmdPrintLbl_Text
            .cmdPrintList.Text = My.Resources.String_COM_cmdPrintList2_Text
            .cmdHistory.Text = My.Resources.String_COM_cmdHistory_Text
            .cmdReserve.Text = My.Resources.String_FrmStkReserve_cmdReserve_Text
            .cmdClose.Text = My.Resources.String_COM_cmdClose2_Text

            ' Most column captions come from shared COM resources, so these headers match the same
            ' columns on the stock-release form. Only the available and reserve quantity captions
            ' are specific to this form.
            .gv.GroupPanelText = My.Resources.String_FrmStkReserve_gv_GroupPanelText
            .item_code.Caption = My.Resources.String_COM_item_code_Text
            .item_desc.Caption = My.Resources.String_COM_gv_item_desc_Caption
            .serial_no.Caption = My.Resources.String_COM_gv_serial_no_Caption
            .lct_code.Caption = My.Resources.String_COM_location_code_Text
            .available_qty.Caption = My.Resources.String_FrmStkReserve_gv_available_qty_Caption
            .reserve_qty.Caption = My.Resources.String_FrmStkReserve_gv_reserve_qty_Caption
            .uom.Caption = My.Resources.String_COM_gv_uom_Caption
            .txn_task.Caption = My.Resources.String_COM_gv_txn_task_Caption
            .remark.Caption = My.Resources.String_COM_gv_remark_Caption
            .lot_no.Caption = My.Resources.String_COM_gv_lot_no_Caption
            .batch_no.Caption = My.Resources.String_COM_gv_batch_no_Caption
            .cust_po_no.Caption = My.Resources.String_COM_gv_cust_po_no_Caption
            .item_category.Caption = My.Resources.String_COM_gv_Category_Caption
            .item_group.Caption = My.Resources.String_COM_gv_item_group_Caption
            .item_epc.Caption = My.Resources.String_COM_gv_item_epc_Caption
            .item_spec.Caption = My.Resources.String_COM_gv_item_spec_Caption
            .order_no.Caption = My.Resources.String_COM_gv_order_no_Caption
            .our_do_no.Caption = My.Resources.String_COM_gv_our_do_no_Caption
            .our_invoice_no.Caption = My.Resources.String_COM_gv_our_invoice_no_Caption
            .our_po_no.Caption = My.Resources.String_COM_gv_our_po_no_Caption
            .v_do_no.Caption = My.Resources.String_COM_gv_v_do_no_Caption
            .v_invoice_no.Caption = My.Resources.String_COM_gv_v_invoice_no_Caption
            .stock_remark.Caption = My.Resources.String_COM_gv_stock_remark_Caption

            ' Only one tooltip is set here, on cmdFilter, and it uses the multiple-item-code
            ' contents that the stock-take and stock-release filter buttons also use.
            Dim stSuperTootip As New DevExpress.Utils.SuperToolTipSetupArgs
            stSuperTootip.Title.Text = My.Resources.String_COM_Filter_by_SuperTipTitle
            stSuperTootip.Contents.Text = My.Resources.String_COM_Multiple_Item_Code_SuperTipContents
            .cmdFilter.SuperTip.Setup(stSuperTootip)
            ' Each label has its own identical b_rename test. With b_rename False, all five layout
            ' items receive default text, and with True none of them are touched.
            If b_rename = False Then
                .lyItemCode.Text = My.Resources.String_COM_lblItemCode_Text
            End If
            If b_rename = False Then
                .lyLotNo.Text = My.Resources.String_COM_lyLotNo_Text
            End If
            If b_rename = False Then
                .lyRemark.Text = My.Resources.String_COM_Remark_Text
            End If
            If b_rename = False Then
                .lyiTxnNo.Text = My.Resources.String_COM_lyTxnNo_Text
            End If
            If b_rename = False Then
                .lyctlTotalQty.Text = My.Resources.String_FrmStkReserve_lyctlTotalQty_Text
            End If

            ' Called last, as on the other two stock forms, once every label has its final text.
            Call clsUpgradePadding.ChangeToParentOption(.Controls)
        End With
        Return True
    End Function

    ''' <summary>
    ''' Relabels the stock-release form. The reserve_id, reserve_no and reserve_qty columns take
    ''' their captions from "locked" and "lock" resources rather than "reserve" ones.
    ''' </summary>
    Protected Function localizeStockReleaseFrm(ByRef frm As XtraFrmStockRelease, ByVal b_rename As Boolean) As Boolean
        With frm
            .Text = My.Resources.String_XtraFrmStockRelease_Text
            .cmdRAdvFilter.Text = My.Resources.String_COM_AdvancedSearch_Text
            .cmdRFind.Text = My.Resources.String_COM_cmdSearch_Text
            .chkAll.Text = My.Resources.String_COM_chkAll_Text
            .cmdClear.Text = My.Resources.String_COM_cmdClear2_Text
            .cmdHistory.Text = My.Resources.String_COM_cmdHistory_Text
            .cmdRelease.Text = My.Resources.String_FrmStockRelease_cmdRelease_Text
            .cmdPickRls.Text = My.Resources.String_FrmStockRelease_cmdPickRls_Text
            .cmdPrintLbl.Text = My.Resources.String_COM_cmdPrintLbl_Text
            .cmdPrintList.Text = My.Resources.String_COM_cmdPrintList2_Text
            .cmdClose.Text = My.Resources.String_COM_cmdClose2_Text

            .gv.GroupPanelText = My.Resources.String_FrmStockRelease_gv_GroupPanelText
            ' The grid column names here do not match the resource names (reserve versus locked),
            ' so when a caption changes, search by the resource name rather than the column name.
            .reserve_id.Caption = My.Resources.String_FrmStockRelease_gv_locked_id_Caption
            .reserve_no.Caption = My.Resources.String_FrmStockRelease_gv_locked_no_Caption
            .item_code.Caption = My.Resources.String_COM_item_code_Text
            .item_desc.Caption = My.Resources.String_COM_gv_desc_Caption
            .serial_no.Caption = My.Resources.String_COM_gv_serial_no_Caption
            .lct_code.Caption = My.Resources.String_COM_location_code_Text
            .reserve_qty.Caption = My.Resources.String_COM_gv_lock_qty_Caption
            .unlock_qty.Caption = My.Resources.String_FrmStockRelease_gv_unlock_qty_Caption

            .uom.Caption = My.Resources.String_COM_gv_uom_Caption
            .remark.Caption = My.Resources.String_COM_gv_remark_Caption
            .txn_task.Caption = My.Resources.String_COM_gv_txn_task_Caption
            ' The generically named GridColumn1 to GridColumn14 carry the same extra stock
            ' attributes as the named columns on the reserve form. They run from batch number
            ' through stock remark, in the order given by the caption resources.
            .GridColumn1.Caption = My.Resources.String_COM_gv_batch_no_Caption
            .GridColumn2.Caption = My.Resources.String_COM_gv_lot_no_Caption
            .GridColumn3.Caption = My.Resources.String_COM_gv_cust_po_no_Caption
            .GridColumn4.Caption = My.Resources.String_COM_gv_Category_Caption
            .GridColumn5.Caption = My.Resources.String_COM_gv_item_group_Caption
            .GridColumn6.Caption = My.Resources.String_COM_gv_item_epc_Caption
            .GridColumn7.Caption = My.Resources.String_COM_gv_item_spec_Caption
            .GridColumn8.Caption = My.Resources.String_COM_gv_order_no_Caption
            .GridColumn9.Caption = My.Resources.String_COM_gv_our_do_no_Caption
            .GridColumn10.Caption = My.Resources.String_COM_gv_our_invoice_no_Caption
            .GridColumn11.Caption = My.Resources.String_COM_gv_our_po_no_Caption
            .GridColumn12.Caption = My.Resources.String_COM_gv_v_do_no_Caption
            .GridColumn13.Caption = My.Resources.String_COM_gv_v_invoice_no_Caption
            .GridColumn14.Caption = My.Resources.String_COM_gv_stock_remark_Caption

            ' The same tooltip as cmdRFilter on the stock-take form, with the same title and the
            ' same multiple-item-code contents.
            Dim stSuperTootip As New DevExpress.Utils.SuperToolTipSetupArgs
            stSuperTootip.Title.Text = My.Resources.String_COM_Filter_by_SuperTipTitle
            stSuperTootip.Contents.Text = My.Resources.String_COM_Multiple_Item_Code_SuperTipContents
            .cmdRFilter.SuperTip.Setup(stSuperTootip)
            ' Six layout labels, each guarded separately. b_rename True leaves all six unchanged,
            ' including the grand-total label.
            If b_rename = False Then
                .LayoutControlItem45.Text = My.Resources.String_FrmStockRelease_LayoutControlItem45_Text
            End If
            If b_rename = False Then
                .LayoutControlItem7.Text = My.Resources.String_COM_lblItemCode_Text
            End If

            If b_rename = False Then
                .lytxtLotNo.Text = My.Resources.String_COM_lyLotNo_Text
            End If

            If b_rename = False Then
                .lyRmk.Text = My.Resources.String_COM_Remark_Text
            End If

            If b_rename = False Then
                .lyTxnNo.Text = My.Resources.String_COM_lyTxnNo_Text
            End If

            If b_rename = False Then
                .lyGrandTotal.Text = My.Resources.String_FrmStockRelease_lyGrandTotal_Text
            End If

            ' Applied after all the text assignments, as on the other stock forms.
            Call clsUpgradePadding.ChangeToParentOption(.Controls)

        End With
        Return True
    End Function


    'util
    Protected Function localizeUserCtrlGeneralViewer(ByRef frm As XtraUserCtrlGeneralViewer, ByVal b_rename As Boolean) As Boolean

        ' Relabels the tab pages and command buttons of the general viewer. Unlike the forms
        ' above, it does not read b_rename, builds no tooltips and does not call
        ' clsUpgradePadding, so every label here is always overwritten.
        frm.XtraTabPageActiveList.Text = My.Resources.String_UserCtrlGeneralViewer_XtraTabPageActiveList_Text
        frm.XtraTabPageVoidList.Text = My.Resources.String_UserCtrlGeneralViewer_XtraTabPageVoidList_Text
        frm.XtraTabPageKIVList.Text = My.Resources.String_UserCtrlGeneralViewer_XtraTabPageKIVList_Text

        frm.cmdOpen.Text = My.Resources.String_COM_cmdOpen_Text
        frm.cmdNew.Text = My.Resources.String_COM_cmdNew2_Text
        frm.cmdModify.Text = My.Resources.String_COM_cmdModify2_Text
        frm.cmdCopy.Text = My.Resources.String_COM_cmdCopy2_Text
        frm.cmdReuse.Text = My.Resources.String_COM_cmdReuse_Text
        frm.cmdVoid.Text = My.Resources.String_COM_cmdVoid2_Text
        frm.cmdPrint.Text = My.Resources.String_COM_cmdPrint2_Text
        ' This close button uses String_COM_cmdClose_Text, while the forms above use
        ' String_COM_cmdClose2_Text, so the two resources can differ in wording.
        frm.cmdClose.Text = My.Resources.String_COM_cmdClose_Text

        ' Always True, like the other localize methods.
        Return True
    End Function

    ''' <summary>
    ''' Relabels the user-manager form's tabs, group boxes, labels, buttons and privilege tree. It
    ''' ignores b_rename and makes no padding call, so every assignment runs unconditionally each
    ''' time.
    ''' </summary>
    Protected Function localizeUserManagerFrm(ByRef frm As XtraFrmUserManager, ByVal b_rename As Boolean) As Boolean
        With frm
            .Text = My.Resources.String_XtraFrmUserManager_Text
            .XtraTabPageMain.Text = My.Resources.String_FrmUserManager_XtraTabPageMain_Text
            .XtraTabPageMainGroup.Text = My.Resources.String_FrmUserManager_XtraTabPageMainGroup_Text
            .GroupControl3.Text = My.Resources.String_FrmUserManager_GroupControl3_Text
            .cmdRemoveUser.Text = My.Resources.String_FrmUserManager_cmdRemoveUser_Text
            .XtraTabPageParticular.Text = My.Resources.String_COM_XtraTabPageParticular_Text
            .XtraTabPagePassword.Text = My.Resources.String_FrmUserManager_XtraTabPagePassword_Text
            .XtraTabPageGroup.Text = My.Resources.String_FrmUserManager_XtraTabPageGroup_Text
            .GroupControl2.Text = My.Resources.String_COM_GroupControlPanelInfo_Text
            .LabelControl5.Text = My.Resources.String_COM_lblUserID_Text
            .GroupControl4.Text = My.Resources.String_COM_lblPasword_Text
            .LabelControl3.Text = My.Resources.String_FrmUserManager_LabelControl3_Text
            .LabelControl2.Text = My.Resources.String_FrmUserManager_LabelControl2_Text
            .LabelControl1.Text = My.Resources.String_FrmUserManager_LabelControl1_Text
            .cmdSetPic.Text = My.Resources.String_FrmUserManager_cmdSetPic_Text
            .cmdRemovePic.Text = My.Resources.String_FrmUserManager_cmdRemovePic_Text
            .cmdAddUser.Text = My.Resources.String_FrmUserManager_cmdAddUser_Text
            .cmdClearUser.Text = My.Resources.String_COM_cmdClear2_Text
            .cmdClose.Text = My.Resources.String_COM_cmdClose2_Text
            .cmdSave.Text = My.Resources.String_COM_cmdSave2_Text
            .LabelControl7.Text = My.Resources.String_FrmUserManager_LabelControl7_Text
            .lblUserGroupName.Text = My.Resources.String_FrmUserManager_lblUserGroupName_Text
            .LabelControl8.Text = My.Resources.String_FrmUserManager_LabelControl8_Text
            .LabelControl12.Text = My.Resources.String_COM_lblUserID_Text
            .LabelControl11.Text = My.Resources.String_FrmUserManager_LabelControl11_Text
            .LabelControl10.Text = My.Resources.String_COM_LabelControl10_Text
            .LabelControl9.Text = My.Resources.String_COM_LabelControl9_Text
            .cmdApplyNewPass.Text = My.Resources.String_FrmUserManager_cmdApplyNewPass_Text
            .GroupControl5.Text = My.Resources.String_FrmUserManager_GroupControl5_Text
            .cmdRemoveGroup.Text = My.Resources.String_FrmUserManager_cmdRemoveGroup_Text
            .XtraTabPageGroupMain.Text = My.Resources.String_COM_XtraTabPageParticular_Text
            .XtraTabPageGroupMember.Text = My.Resources.String_FrmUserManager_XtraTabPageGroupMember_Text
            .XtraTabPageGroupPrivileges.Text = My.Resources.String_FrmUserManager_XtraTabPageGroupPrivileges_Text
            .GroupControl4.Text = My.Resources.String_COM_GroupControlPanelInfo_Text
            .LabelControl14.Text = My.Resources.String_FrmUserManager_LabelControl14_Text
            .LabelControl13.Text = My.Resources.String_FrmUserManager_LabelControl13_Text
            .cmdAddGroup.Text = My.Resources.String_FrmUserManager_cmdAddGroup_Text
            .cmdClearGroupInfo.Text = My.Resources.String_COM_cmdClear2_Text
            ' The designer's tree: one root with two children.
            .tvPrivileges.Nodes(0).Text = My.Resources.String_FrmUserManager_tvPrivileges_Node0_Text
            ' These indexers assume the root node has at least two child nodes. With fewer, the
            ' child indexing throws ArgumentOutOfRangeException. If the nodes are reordered, the
            ' texts land on the wrong nodes.
            .tvPrivileges.Nodes(0).Nodes(0).Text = My.Resources.String_FrmUserManager_tvPrivileges_Node1_Text
            .tvPrivileges.Nodes(0).Nodes(1).Text = My.Resources.String_FrmUserManager_tvPrivileges_Node2_Text
            .LabelControl16.Text = My.Resources.String_FrmUserManager_LabelControl16_Text
            .LabelControl15.Text = My.Resources.String_FrmUserManager_LabelControl15_Text
        End With

        ' Always True, even though nothing here checks that each control or node exists before
        ' writing to it.
        Return True
    End Function

#End Region

End Class
