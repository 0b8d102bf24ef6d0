' Sets the visible text of several forms and user controls from the project's resource strings, so
' the screens show wording from the current resource set. Each Protected Function takes the form
' or control by reference, writes window titles, button texts, tooltips, tab titles, labels and
' grid column or band captions, and returns True on every path. The b_rename flag only gates
' layout group and layout item captions: when it is True those keep whatever text they already
' hold, and everything else is still overwritten. Methods that end with
' clsUpgradePadding.ChangeToParentOption pass it the form's Controls collection only after every
' text assignment. Many captions come from shared COM resource entries, so one entry can appear on
' several screens.
Option Strict Off
Option Explicit On

Imports System.IO.Ports
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraCharts

Partial Public Class clsChronosLocalization
#Region "Form"
    ''' <summary>
    ''' With b_rename True, only the title, the two radio buttons and the accept/cancel buttons
    ''' change, and the ten layout captions below are left untouched.
    ''' </summary>
    Protected Function localizeAddLocationCodeFrm(ByRef frm As XtraFrmAddLocationCode, ByVal b_rename As Boolean) As Boolean
        frm.Text = My.Resources.String_XtraFrmAddLocationCode_Text
        frm.RdTrue.Text = My.Resources.String_COM_RdTrue_Text
        frm.Rdfalse.Text = My.Resources.String_COM_RdFalse_Text

        frm.cmdAccept.Text = My.Resources.String_COM_cmdAccept2_Text
        frm.cmdCancel.Text = My.Resources.String_COM_cmdCancel2_Text
        ' Each layout caption carries its own b_rename test instead of sitting in one If block. A
        ' new caption added here without the test would also be overwritten during a rename.
        If Not b_rename Then frm.LayoutControlGroup2.Text = My.Resources.String_FrmAddLocationCode_LayoutControlGroup2_Text
        If Not b_rename Then frm.LayoutControlItem12.Text = My.Resources.String_FrmAddLocationCode_LayoutControlItem12_Text
        If Not b_rename Then frm.LayoutControlItem4.Text = My.Resources.String_FrmAddLocationCode_LayoutControlItem4_Text
        If Not b_rename Then frm.LayoutControlItem7.Text = My.Resources.String_FrmAddLocationCode_LayoutControlItem7_Text
        If Not b_rename Then frm.LayoutControlItem5.Text = My.Resources.String_FrmAddLocationCode_LayoutControlItem5_Text
        If Not b_rename Then frm.LayoutControlItem8.Text = My.Resources.String_FrmAddLocationCode_LayoutControlItem8_Text
        If Not b_rename Then frm.LayoutControlItem6.Text = My.Resources.String_FrmAddLocationCode_LayoutControlItem6_Text
        ' Unlike the other layout captions in this method, this group takes a common resource
        ' entry rather than one keyed to FrmAddLocationCode.
        If Not b_rename Then frm.LayoutControlGroup3.Text = My.Resources.String_COM_Mix_Serial_No_Text
        If Not b_rename Then frm.LayoutControlItem11.Text = My.Resources.String_FrmAddLocationCode_LayoutControlItem11_Text
        If Not b_rename Then frm.LayoutControlItem3.Text = My.Resources.String_FrmAddLocationCode_LayoutControlItem3_Text
        ' Runs last, after all text is in place, the same order used by every method here that
        ' makes this call.
        clsUpgradePadding.ChangeToParentOption(frm.Controls)
        Return True
    End Function
    ''' <summary>
    ''' No layout captions are set here, so every assignment runs whatever b_rename holds, and no
    ''' ChangeToParentOption call follows.
    ''' </summary>
    Protected Function localizeAddCustomInfoFrm(ByRef frm As XtraFrmAddCustomInfo, ByVal b_rename As Boolean) As Boolean
        frm.Text = My.Resources.String_XtraFrmAddCustomInfo_Text
        frm.GridColLabelName.Caption = My.Resources.String_COM_gv_LabelName_Caption
        frm.GridColExample.Caption = My.Resources.String_COM_gv_Example_Caption
        frm.GridColValue.Caption = My.Resources.String_COM_gv_Value_Caption
        frm.cmdAccept.Text = My.Resources.String_COM_cmdAccept2_Text
        frm.cmdCancel.Text = My.Resources.String_COM_cmdCancel2_Text
        Return True
    End Function
    ''' <summary>
    ''' Only captions are written, so b_rename has no effect. The two bands get distinct original
    ''' and verified captions, while many columns share common entries.
    ''' </summary>
    Protected Function localizeUserctrlStkTake(ByRef frm As XtraUserctrlStkTake, ByVal b_rename As Boolean) As Boolean
        frm.GridBand1.Caption = My.Resources.String_UserctrlStkTake_BandOriginal_Caption
        frm.GridBand3.Caption = My.Resources.String_UserctrlStkTake_BandVerified_Caption
        frm.BandedGridColumn1.Caption = My.Resources.String_UserctrlStkTake_gv_TxnDatetime_Caption
        frm.BandedGridColumn2.Caption = My.Resources.String_UserctrlStkTake_gv_TxnNo_Caption
        frm.BandedGridColumn18.Caption = My.Resources.String_COM_gv_Txn_Status_Caption
        frm.BandedGridColumn3.Caption = My.Resources.String_COM_Location_Text
        frm.BandedGridColumn4.Caption = My.Resources.String_UserctrlStkTake_gv_VrfStatus_Caption
        frm.BandedGridColumn5.Caption = My.Resources.String_COM_gv_serial_no_Caption
        frm.BandedGridColumn6.Caption = My.Resources.String_COM_gv_Item_Caption
        frm.BandedGridColumn7.Caption = My.Resources.String_COM_gv_desc_Caption
        frm.BandedGridColumn8.Caption = My.Resources.String_UserctrlStkTake_gv_Rank_Caption
        frm.BandedGridColumn9.Caption = My.Resources.String_COM_gv_uom_Caption
        frm.BandedGridColumn10.Caption = My.Resources.String_COM_gv_Qty_Caption

        ' Columns 11–13 and 14–15 receive the same common captions as columns 5–7 and 9–10. Those
        ' pairs therefore show identical headings, and column 8 (rank) has no counterpart set
        ' here.
        frm.BandedGridColumn11.Caption = My.Resources.String_COM_gv_serial_no_Caption
        frm.BandedGridColumn12.Caption = My.Resources.String_COM_gv_Item_Caption
        frm.BandedGridColumn13.Caption = My.Resources.String_COM_gv_desc_Caption

        frm.BandedGridColumn14.Caption = My.Resources.String_COM_gv_uom_Caption
        frm.BandedGridColumn15.Caption = My.Resources.String_COM_gv_Qty_Caption
        frm.BandedGridColumn17.Caption = My.Resources.String_COM_gv_CreatedBy_Caption
        frm.BandedGridColumn16.Caption = My.Resources.String_UserctrlStkTake_gv_AdjustedBy_Caption
        frm.Remark.Caption = My.Resources.String_COM_gv_remark_Caption
        Return True
    End Function
    ''' <summary>
    ''' Only band and column captions are set, so b_rename changes nothing in this method.
    ''' </summary>
    Protected Function localizeUserCtrlMonthEnd(ByRef frm As XtraUserCtrlMonthEnd, ByVal b_rename As Boolean) As Boolean
        frm.GridBand1.Caption = My.Resources.String_UserCtrlMonthEnd_Band_InBy_Caption
        frm.GridBand3.Caption = My.Resources.String_UserCtrlMonthEnd_Band_OutBy_Caption

        frm.BandedGridColumn6.Caption = My.Resources.String_COM_gv_Item_Caption
        frm.BandedGridColumn7.Caption = My.Resources.String_COM_gv_desc_Caption
        frm.BandedGridColumn12.Caption = My.Resources.String_COM_gv_item_spec_Caption
        frm.BandedGridColumn8.Caption = My.Resources.String_COM_gv_item_group_Caption
        frm.BandedGridColumn5.Caption = My.Resources.String_COM_gv_Category_Caption
        frm.BandedGridColumn9.Caption = My.Resources.String_COM_gv_uom_Caption

        frm.BandedGridColumn10.Caption = My.Resources.String_UserCtrlMonthEnd_gv_OpeningStock_Caption
        frm.BandedGridColumn11.Caption = My.Resources.String_UserCtrlMonthEnd_gv_GoodsReceived_Caption
        frm.BandedGridColumn13.Caption = My.Resources.String_UserCtrlMonthEnd_gv_GoodsReturnedfromCustomer_Caption
        ' BandedGridColumn14 and BandedGridColumn16 both take String_COM_gv_Others_Caption, so the
        ' two columns display the same heading.
        frm.BandedGridColumn14.Caption = My.Resources.String_COM_gv_Others_Caption
        frm.BandedGridColumn15.Caption = My.Resources.String_UserCtrlMonthEnd_gv_GoodsDelivery_Caption
        frm.BandedGridColumn2.Caption = My.Resources.String_COM_gv_Picking_Caption
        frm.BandedGridColumn17.Caption = My.Resources.String_UserCtrlMonthEnd_gv_GoodsRejecttoSupplier_Caption
        frm.BandedGridColumn16.Caption = My.Resources.String_COM_gv_Others_Caption
        ' This column is referenced by the name cycle_count rather than a numbered
        ' BandedGridColumn, and it takes a month-end-specific entry.
        frm.cycle_count.Caption = My.Resources.String_UserCtrlMonthEnd_gv_CycleCount_Caption
        frm.BandedGridColumn1.Caption = My.Resources.String_UserCtrlMonthEnd_gv_ClosingStock_Caption
        Return True
    End Function
    ''' <summary>
    ''' Only the remark label is set, and the result is True regardless of b_rename.
    ''' </summary>
    Protected Function localizeaUserctrlGC(ByRef frm As XtraUserctrlGC, ByVal b_rename As Boolean) As Boolean

        frm.lblRemark.Text = My.Resources.String_UserctrlGC_lblRemark_Text
        Return True
    End Function
    ''' <summary>
    ''' Tab pages 2 and 3 take common item shelf-life and item-locked entries. Only page 1 uses a
    ''' resource keyed to this control.
    ''' </summary>
    Protected Function localizeaUserctrlAlertDetails(ByRef frm As XtraUserctrlAlertDetails, ByVal b_rename As Boolean) As Boolean

        frm.XtraTabPage1.Text = My.Resources.String_UserctrlAlertDetails_tc_XtraTabPage1_Text
        frm.XtraTabPage2.Text = My.Resources.String_COM_Item_Shelf_Life_Text
        frm.XtraTabPage3.Text = My.Resources.String_COM_Item_Locked_Text
        Return True
    End Function
    ''' <summary>
    ''' Sets title, preview and close, then runs the padding call on the form's controls after those
    ''' texts are set.
    ''' </summary>
    Protected Function localizeReportSubFrm(ByRef frm As XtraFrmReportSub, ByVal b_rename As Boolean) As Boolean
        frm.Text = My.Resources.String_FrmReportSub_Text
        frm.cmdPreview.Text = My.Resources.String_COM_cmdPreview_Text
        frm.cmdClose.Text = My.Resources.String_COM_cmdClose2_Text
        clsUpgradePadding.ChangeToParentOption(frm.Controls)
        Return True
    End Function
    ''' <summary>
    ''' Here the two layout item texts are assigned without a b_rename test, so they are replaced
    ''' even when b_rename is True.
    ''' </summary>
    Protected Function localizeSearchStockFrm(ByRef frm As XtraFrmNewSearchStock, ByVal b_rename As Boolean) As Boolean
        frm.Text = My.Resources.String_XtraFrmSearchStock_Text
        frm.LayoutControlItem4.Text = My.Resources.String_COM_lblItemCode_Text
        frm.LayoutControlItem5.Text = My.Resources.String_FrmSearchStock_LayoutControlItem5_Text
        frm.cmdOk.Text = My.Resources.String_COM_cmdOK_Text
        frm.cmdCancel.Text = My.Resources.String_COM_cmdCancel_Text
        clsUpgradePadding.ChangeToParentOption(frm.Controls)
        Return True
    End Function
    ''' <summary>
    ''' Sets the group box title and its label from UserMultipleSRScan entries. No b_rename gating
    ''' applies.
    ''' </summary>
    Protected Function localizeCMultipleScan(ByRef frm As CMultipleScan, ByVal b_rename As Boolean) As Boolean
        frm.GrpControlMultipleScan.Text = My.Resources.String_UserMultipleSRScan_GrpControlMultipleScan_Text
        frm.lblMultipleScan.Text = My.Resources.String_UserMultipleSRScan_lblMultipleScan_Text
        Return True
    End Function
    ''' <summary>
    ''' Notes and the up/down buttons are always set. The two list layout captions are skipped when
    ''' b_rename is True, and the padding call follows last.
    ''' </summary>
    Protected Function localizeStorageAddInfoSetupScreenFrm(ByRef frm As XtraFrmStorageAddInfoSetupScreen, ByVal b_rename As Boolean) As Boolean
        frm.Text = My.Resources.String_XtraFrmStorageAddInfoSetupScreen_Text
        frm.lblNotes.Text = My.Resources.String_FrmStorageAddInfoSetupScreen_lblNotes_Text
        frm.cmdUp.Text = My.Resources.String_FrmStorageAddInfoSetupScreen_cmdUp_Text
        frm.cmdDown.Text = My.Resources.String_FrmStorageAddInfoSetupScreen_cmdDown_Text
        If Not b_rename Then frm.AlllistLayout.Text = My.Resources.String_FrmStorageAddInfoSetupScreen_AlllistLayout_Text
        If Not b_rename Then frm.SelectedListLayout.Text = My.Resources.String_FrmStorageAddInfoSetupScreen_SelectedListLayout_Text
        clsUpgradePadding.ChangeToParentOption(frm.Controls)
        Return True
    End Function
    ''' <summary>
    ''' The title uses String_COM_AddInfo_Text, the same entry given to the storage form's
    ''' cmdAddInfo button and the retrieve add-info title. Editing that resource changes all three.
    ''' </summary>
    Protected Function localizeStorageAddInfoFrm(ByRef frm As XtraFrmStorageAddInfo, ByVal b_rename As Boolean) As Boolean

        frm.Text = My.Resources.String_COM_AddInfo_Text
        frm.GrpCtrlPreviousInfo.Text = My.Resources.String_FrmStorageAddInfo_GrpCtrlPreviousInfo_Text
        frm.lblItem.Text = My.Resources.String_COM_lblItemCode_Text
        frm.Label5.Text = My.Resources.String_FrmStorageAddInfo_Label5_Text
        frm.Label4.Text = My.Resources.String_COM_Pack_Text
        frm.Label1.Text = My.Resources.String_FrmStorageAddInfo_Label1_Text
        frm.Label2.Text = My.Resources.String_FrmStorageAddInfo_Label2_Text
        frm.Label3.Text = My.Resources.String_FrmStorageAddInfo_Label3_Text

        ' Same common entry as LabelControl1 on the retrieve add-info form, so the two forms show
        ' matching wording there.
        frm.LabelControl1.Text = My.Resources.String_COM_LabelControl1_Text

        frm.cmdAccept.Text = My.Resources.String_COM_cmdAccept2_Text
        frm.cmdCancel.Text = My.Resources.String_COM_cmdCancel2_Text
        Return True
    End Function
    ''' <summary>
    ''' Sets button texts first, then tooltips, then the b_rename-gated layout captions, and
    ''' finishes with the padding call after all text is in place.
    ''' </summary>
    Protected Function localizeStorageFrm(ByRef frm As XtraFrmStorage, ByVal b_rename As Boolean) As Boolean

        frm.Text = My.Resources.String_XtraFrmStorage_Text
        frm.cmdAddInfo.Text = My.Resources.String_COM_AddInfo_Text
        frm.cmdsearch.Text = My.Resources.String_COM_cmdchronossearch_Text
        frm.cmdSelectLoc.Text = My.Resources.String_FrmStorage_cmdSelectLoc_Text
        frm.cmdConfirm.Text = My.Resources.String_COM_cmdConfirm2_Text
        frm.cmdReprint.Text = My.Resources.String_COM_cmdReprint2_Text
        frm.cmdAgain.Text = My.Resources.String_COM_cmdAgain2_Text
        frm.cmdClose.Text = My.Resources.String_COM_cmdClose2_Text

        frm.cmdSelectLoc.ToolTip = My.Resources.String_FrmStorage_cmdSelectLoc_ToolTip
        frm.cmdConfirm.ToolTip = My.Resources.String_FrmStorage_cmdConfirm_ToolTip
        frm.cmdReprint.ToolTip = My.Resources.String_FrmStorage_cmdReprint_ToolTip
        frm.cmdAgain.ToolTip = My.Resources.String_FrmStorage_cmdAgain_ToolTip
        frm.cmdClose.ToolTip = My.Resources.String_FrmStorage_cmdClose_ToolTip
        ' cmdMultipleItem, itemUOMLookup and TxtQty receive only tooltips here; any visible text
        ' they have is not set by this method.
        frm.cmdMultipleItem.ToolTip = My.Resources.String_FrmStorage_cmdMultipleItem_ToolTip
        frm.itemUOMLookup.ToolTip = My.Resources.String_FrmStorage_itemUOMLookup_ToolTip
        frm.TxtQty.ToolTip = My.Resources.String_FrmStorage_TxtQty_ToolTip
        frm.cmdAddInfo.ToolTip = My.Resources.String_FrmStorage_cmdAddInfo_ToolTip
        frm.cmdsearch.ToolTip = My.Resources.String_FrmStorage_cmdsearch_ToolTip

        If Not b_rename Then frm.LayoutControlGroup4.Text = My.Resources.String_FrmStorage_LayoutControlGroup4_Text
        ' The item lookup and UOM layout items reuse the item-code and pack entries that the
        ' storage add-info form assigns to lblItem and Label4.
        If Not b_rename Then frm.lycItemLookupEdit.Text = My.Resources.String_COM_lblItemCode_Text
        If Not b_rename Then frm.lycItemQty.Text = My.Resources.String_FrmStorage_LayoutControlItem10_Text
        If Not b_rename Then frm.LycItemLookupUOm.Text = My.Resources.String_COM_Pack_Text
        If Not b_rename Then frm.LayoutControlGroup2.Text = My.Resources.String_FrmStorage_LayoutControlGroup2_Text
        If Not b_rename Then frm.LayoutControlGroupFloorMap.Text = My.Resources.String_FrmStorage_LayoutControlGroupFloorMap_Text

        clsUpgradePadding.ChangeToParentOption(frm.Controls)
        Return True
    End Function

    ''' <summary>
    ''' Sets only the header, one label and the accept/cancel buttons. The strings come from
    ''' FrmSetDefaultTxnTask entries, and with no layout captions here, b_rename does not change the
    ''' result.
    ''' </summary>
    Protected Function localizeClsAssignDefaultOperationTask(ByRef frm As ClsAssignDefaultOperationTask, ByVal b_rename As Boolean) As Boolean

        frm.lblHeader.Text = My.Resources.String_FrmSetDefaultTxnTask_lblHeader_Text

        frm.LabelControl2.Text = My.Resources.String_FrmSetDefaultTxnTask_LabelControl2_Text

        frm.cmdAccept.Text = My.Resources.String_COM_cmdAccept2_Text
        frm.cmdCancel.Text = My.Resources.String_COM_cmdCancel2_Text
        Return True
    End Function
    ''' <summary>
    ''' Shares its title and LabelControl1 text with the storage add-info form. Its single layout
    ''' group caption is skipped when b_rename is True, and the padding call runs after all text is
    ''' set.
    ''' </summary>
    Protected Function localizeRetrieveAddInfoFrm(ByRef frm As XtraFrmRetrieveAddInfo, ByVal b_rename As Boolean) As Boolean
        frm.Text = My.Resources.String_COM_AddInfo_Text
        frm.LabelControl1.Text = My.Resources.String_COM_LabelControl1_Text
        frm.cmdAccept.Text = My.Resources.String_COM_cmdAccept2_Text
        frm.cmdCancel.Text = My.Resources.String_COM_cmdCancel2_Text
        If Not b_rename Then frm.LayoutControlGroup2.Text = My.Resources.String_FrmRetrieveAddInfo_LayoutControlGroup2_Text
        clsUpgradePadding.ChangeToParentOption(frm.Controls)
        Return True
    End Function
    ''' <summary>
    ''' Maps the label buttons to common command entries: cmdAddlabel takes the New text and
    ''' cmdEditLabel the Modify text, rather than label-specific strings.
    ''' </summary>
    Protected Function localizeLabelSummaryFrm(ByRef frm As XtraFrmLabelSummary, ByVal b_rename As Boolean) As Boolean
        frm.Text = My.Resources.String_XtraFrmLabelSummary_Text
        frm.cmdAddlabel.Text = My.Resources.String_COM_cmdNew_Text
        frm.cmdCopyLabel.Text = My.Resources.String_COM_cmdCopy_Text
        frm.cmdEditLabel.Text = My.Resources.String_COM_cmdModify_Text
        frm.cmdRemoveLabel.Text = My.Resources.String_COM_cmdRemove_Text
        frm.cmdPreviewLbl.Text = My.Resources.String_COM_cmdPreview_Text
        frm.cmdClose.Text = My.Resources.String_COM_cmdClose2_Text
        frm.cmdSave.Text = My.Resources.String_COM_cmdSave_Text

        ' Both group captions are skipped when b_rename is True, while every button text above is
        ' still replaced.
        If Not b_rename Then frm.LayoutControlGroup2.Text = My.Resources.String_FrmLabelSummary_LayoutControlGroup2_Text
        If Not b_rename Then frm.LayoutControlGroup3.Text = My.Resources.String_FrmLabelSummary_LayoutControlGroup3_Text
        clsUpgradePadding.ChangeToParentOption(frm.Controls)
        Return True
    End Function
#End Region
End Class
