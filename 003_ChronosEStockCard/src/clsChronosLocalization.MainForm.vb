' Applies the current culture's resource strings to the main form's navigation menu. It sets the
' captions of the NavBar groups and items, the Text and ToolTipText of nodes in the operation,
' report, utilities and reference trees, and the text of three command buttons. The single method
' reaches each tree node by fixed position, such as Nodes(4).Nodes(2), rather than by name. It
' therefore depends on the designer having built each tree with exactly the expected order and
' number of children. Each My.Resources property is read at call time, so the text follows the
' culture in effect then; after all texts are set, the form's control collection goes to
' clsUpgradePadding.ChangeToParentOption.
Imports System.Reflection.Assembly
Imports System.Resources

Partial Public Class clsChronosLocalization
#Region "Foreign Form"
    ''' <summary>
    ''' Sets the form's localizable strings in one pass, tree by tree: operation group, report
    ''' group, utilities group, reference group, then software-info items and buttons. Each node is
    ''' reached as Nodes(i).Nodes(j). If a tree has fewer children than an index used here, the
    ''' indexer throws, every later assignment is skipped, and the caller gets an exception rather
    ''' than a return value.
    ''' </summary>
    Protected Function localizeMainFrm(ByRef frm As XtraFrmMain, ByVal b_rename As Boolean) As Boolean
        'Operation menu
        frm.NavBarGroupOperation.Caption = My.Resources.String_COM_Operation_Caption   'Operation()
        'tvOperation_ndStockLock
        frm.tvOperation.Nodes(0).Nodes(0).Text = My.Resources.String_FrmMain_tvOperation_ndStockLock_Text
        ' Text and ToolTipText usually get the same resource string, so the tooltip repeats the
        ' label. All operation entries are children of the tree's first root, index 0, whose own
        ' Text is not assigned here.
        frm.tvOperation.Nodes(0).Nodes(0).ToolTipText = My.Resources.String_FrmMain_tvOperation_ndStockLock_Text
        'tvOperation_ndStockUnlock
        frm.tvOperation.Nodes(0).Nodes(1).Text = My.Resources.String_FrmMain_tvOperation_ndStockUnlock_Text
        frm.tvOperation.Nodes(0).Nodes(1).ToolTipText = My.Resources.String_FrmMain_tvOperation_ndStockUnlock_Text
        'tvOperation_ndStockAdjust
        frm.tvOperation.Nodes(0).Nodes(2).Text = My.Resources.String_FrmMain_tvOperation_ndStockAdjust_Text
        frm.tvOperation.Nodes(0).Nodes(2).ToolTipText = My.Resources.String_FrmMain_tvOperation_ndStockAdjust_Text
        'tvOperation_ndAlert
        frm.tvOperation.Nodes(0).Nodes(3).Text = My.Resources.string_alert_event
        ' Index 3 takes a resource whose key does not follow the String_FrmMain_tvOperation
        ' pattern. Only the position links this node to its string, not the key name.
        frm.tvOperation.Nodes(0).Nodes(3).ToolTipText = My.Resources.string_alert_event
        'tvOperation_ndSalesOrder
        frm.tvOperation.Nodes(0).Nodes(4).Text = My.Resources.String_COM_SalesOrder_Text
        ' Sales order uses a shared String_COM resource. String_COM_Customer_Text below is
        ' likewise reused by both the report and reference trees, so editing such a string changes
        ' several labels at once.
        frm.tvOperation.Nodes(0).Nodes(4).ToolTipText = My.Resources.String_COM_SalesOrder_Text
        'tvOperation_ndPickingList
        frm.tvOperation.Nodes(0).Nodes(5).Text = My.Resources.String_COM_PickingList_Text
        ' Index 5 is the last operation child assigned. A child added after it in the designer
        ' keeps its designer text, and inserting one before it would shift every label below it by
        ' one.
        frm.tvOperation.Nodes(0).Nodes(5).ToolTipText = My.Resources.String_COM_PickingList_Text
        'Report()
        frm.NavBarGroupReport.Caption = My.Resources.String_FrmMain_NavBarGroupReport_Caption
        'tvReport_Node0
        frm.tvreport.Nodes(0).Text = My.Resources.String_FrmMain_tvReport_Node0_Text
        'tvReport_Node0_nd26
        frm.tvreport.Nodes(0).Nodes(0).Text = My.Resources.String_FrmMain_tvReport_Node0_nd26_Text
        ' The report tree's first root has eleven children set here, indices 0 through 10. The
        ' numbers in the keys (26 to 31, 073, 52, 53, 58) are not positions, so sorting by key
        ' would mislabel nodes.
        frm.tvreport.Nodes(0).Nodes(0).ToolTipText = My.Resources.String_FrmMain_tvReport_Node0_nd26_Text
        'tvReport_Node0_nd27
        frm.tvreport.Nodes(0).Nodes(1).Text = My.Resources.String_FrmMain_tvReport_Node0_nd27_Text
        frm.tvreport.Nodes(0).Nodes(1).ToolTipText = My.Resources.String_FrmMain_tvReport_Node0_nd27_Text
        'tvReport_Node0_nd28
        frm.tvreport.Nodes(0).Nodes(2).Text = My.Resources.String_FrmMain_tvReport_Node0_nd28_Text
        frm.tvreport.Nodes(0).Nodes(2).ToolTipText = My.Resources.String_FrmMain_tvReport_Node0_nd28_Text
        'tvReport_Node0_nd29
        frm.tvreport.Nodes(0).Nodes(3).Text = My.Resources.String_FrmMain_tvReport_Node0_nd29_Text
        frm.tvreport.Nodes(0).Nodes(3).ToolTipText = My.Resources.String_FrmMain_tvReport_Node0_nd29_Text
        'tvReport_Node0_nd30
        frm.tvreport.Nodes(0).Nodes(4).Text = My.Resources.String_FrmMain_tvReport_Node0_nd30_Text
        frm.tvreport.Nodes(0).Nodes(4).ToolTipText = My.Resources.String_FrmMain_tvReport_Node0_nd30_Text
        'tvReport_Node0_nd31
        frm.tvreport.Nodes(0).Nodes(5).Text = My.Resources.String_FrmMain_tvReport_Node0_nd31_Text
        frm.tvreport.Nodes(0).Nodes(5).ToolTipText = My.Resources.String_FrmMain_tvReport_Node0_nd31_Text
        'tvReport_Node0_Nd073
        frm.tvreport.Nodes(0).Nodes(6).Text = My.Resources.String_FrmMain_tvReport_Node0_Nd073_Text
        ' Index 6 takes the Nd073 string although by key number it would fall after nd58. This
        ' again shows that only the designer's node order ties a node to its string.
        frm.tvreport.Nodes(0).Nodes(6).ToolTipText = My.Resources.String_FrmMain_tvReport_Node0_Nd073_Text
        'tvReport_Node0_nd52
        frm.tvreport.Nodes(0).Nodes(7).Text = My.Resources.String_FrmMain_tvReport_Node0_nd52_Text
        frm.tvreport.Nodes(0).Nodes(7).ToolTipText = My.Resources.String_FrmMain_tvReport_Node0_nd52_Text
        'tvReport_Node0_nd53
        frm.tvreport.Nodes(0).Nodes(8).Text = My.Resources.String_FrmMain_tvReport_Node0_nd53_Text
        frm.tvreport.Nodes(0).Nodes(8).ToolTipText = My.Resources.String_FrmMain_tvReport_Node0_nd53_Text
        'tvReport_Node0_nd58
        frm.tvreport.Nodes(0).Nodes(9).Text = My.Resources.String_FrmMain_tvReport_Node0_nd58_Text
        ' The last child of root 0 gets only Text; its ToolTipText is left as the designer set it,
        ' unlike its siblings.
        frm.tvreport.Nodes(0).Nodes(9).ToolTipText = My.Resources.String_FrmMain_tvReport_Node0_nd58_Text
        'tvReport_Node0_ShelfLife
        frm.tvreport.Nodes(0).Nodes(10).Text = My.Resources.String_COM_Item_Shelf_Life_Text
        'tvReport_Node1_nd32
        frm.tvreport.Nodes(1).Nodes(0).Text = My.Resources.String_FrmMain_tvReport_Node1_nd32_Text
        ' Root 1's own Text is never assigned in this method, only its first child's, so that root
        ' label stays as built in the designer.
        frm.tvreport.Nodes(1).Nodes(0).ToolTipText = My.Resources.String_FrmMain_tvReport_Node1_nd32_Text
        'tvReport_Node2
        frm.tvreport.Nodes(2).Text = My.Resources.String_FrmMain_tvReport_Node2_Text
        'tvReport_Node2_nd33
        frm.tvreport.Nodes(2).Nodes(0).Text = My.Resources.String_FrmMain_tvReport_Node2_nd33_Text
        ' Root 2's Text is set just above. Its three children are nd33, nd34 and nd63, at
        ' positions 0, 1 and 2.
        frm.tvreport.Nodes(2).Nodes(0).ToolTipText = My.Resources.String_FrmMain_tvReport_Node2_nd33_Text
        'tvReport_Node2_nd34
        frm.tvreport.Nodes(2).Nodes(1).Text = My.Resources.String_FrmMain_tvReport_Node2_nd34_Text
        frm.tvreport.Nodes(2).Nodes(1).ToolTipText = My.Resources.String_FrmMain_tvReport_Node2_nd34_Text
        'tvReport_Node2_nd63
        frm.tvreport.Nodes(2).Nodes(2).Text = My.Resources.String_FrmMain_tvReport_Node2_nd63_Text
        frm.tvreport.Nodes(2).Nodes(2).ToolTipText = My.Resources.String_FrmMain_tvReport_Node2_nd63_Text
        'tvReport_Node3
        frm.tvreport.Nodes(3).Text = My.Resources.String_FrmMain_tvReport_Node3_Text
        'tvReport_Node3_nd35
        frm.tvreport.Nodes(3).Nodes(0).Text = My.Resources.String_FrmMain_tvReport_Node3_nd35_Text
        ' Root 3 has four children set here, indices 0 to 3. The fourth reuses the alert details
        ' string rather than a Node3 key.
        frm.tvreport.Nodes(3).Nodes(0).ToolTipText = My.Resources.String_FrmMain_tvReport_Node3_nd35_Text
        'tvReport_Node3_nd36
        frm.tvreport.Nodes(3).Nodes(1).Text = My.Resources.String_FrmMain_tvReport_Node3_nd36_Text
        frm.tvreport.Nodes(3).Nodes(1).ToolTipText = My.Resources.String_FrmMain_tvReport_Node3_nd36_Text
        'tvReport_Node3_nd37
        frm.tvreport.Nodes(3).Nodes(2).Text = My.Resources.String_FrmMain_tvReport_Node3_nd37_Text
        ' The next line assigns root 3's Text a second time. The alert details string replaces the
        ' Node3 caption set earlier, and because it runs later it is the one shown.
        frm.tvreport.Nodes(3).Nodes(2).ToolTipText = My.Resources.String_FrmMain_tvReport_Node3_nd37_Text
        'alert details
        frm.tvreport.Nodes(3).Text = My.Resources.String_tv_alert_details
        'tvReport_Node3_nd38
        frm.tvreport.Nodes(3).Nodes(3).Text = My.Resources.String_tv_alert_details
        ' Child 3 of root 3 uses the same alert details string for Text and tooltip, matching the
        ' root's final label.
        frm.tvreport.Nodes(3).Nodes(3).ToolTipText = My.Resources.String_tv_alert_details
        'tvReport_Node4_nd39
        frm.tvreport.Nodes(4).Nodes(0).Text = My.Resources.String_FrmMain_tvReport_Node4_nd39_Text
        ' This tooltip keeps the nd39 resource string, but the node's Text is overwritten a few
        ' lines below with a fixed English literal. In a non-English culture, the label and
        ' tooltip of this node can therefore differ.
        frm.tvreport.Nodes(4).Nodes(0).ToolTipText = My.Resources.String_FrmMain_tvReport_Node4_nd39_Text
        'tvReport_ndCustomer()
        frm.tvreport.Nodes(4).Text = My.Resources.String_COM_Customer_Text
        ' Root 4's Text and tooltip use the shared customer string, which tvRC.Nodes(3) also uses
        ' for its Text.
        frm.tvreport.Nodes(4).ToolTipText = My.Resources.String_COM_Customer_Text
        'tvReport_ndCustomer_nd038()
        frm.tvreport.Nodes(4).Nodes(0).Text = "Ranking (Frequency)"
        'tvReport_ndCustomer_nd039()
        frm.tvreport.Nodes(4).Nodes(1).Text = "Ranking (Amount)"
        'tvReport_ndCustomer_nd040()
        frm.tvreport.Nodes(4).Nodes(2).Text = "Recency"
        'tvReport_ndCustomer_nd058()
        frm.tvreport.Nodes(4).Nodes(3).Text = "Customer Analysis by Day"
        'tvReport_ndCustomer_nd48()
        frm.tvreport.Nodes(4).Nodes(4).Text = My.Resources.String_FrmMain_tvReport_ndCustomer_nd48_Text
        ' Children 0 to 3 above get fixed English text that no culture changes, and keep the
        ' tooltips they already had. From index 4 on, the customer children again take resource
        ' strings for both Text and tooltip.
        frm.tvreport.Nodes(4).Nodes(4).ToolTipText = My.Resources.String_FrmMain_tvReport_ndCustomer_nd48_Text
        'tvReport_ndCustomer_nd066
        frm.tvreport.Nodes(4).Nodes(5).Text = My.Resources.String_FrmMain_tvReport_ndCustomer_nd066_Text
        frm.tvreport.Nodes(4).Nodes(5).ToolTipText = My.Resources.String_FrmMain_tvReport_ndCustomer_nd066_Text
        'tvReport_ndCustomer_nd067
        frm.tvreport.Nodes(4).Nodes(6).Text = My.Resources.String_FrmMain_tvReport_ndCustomer_nd067_Text
        frm.tvreport.Nodes(4).Nodes(6).ToolTipText = My.Resources.String_FrmMain_tvReport_ndCustomer_nd067_Text
        'tvReport_ndCustomer_nd068
        frm.tvreport.Nodes(4).Nodes(7).Text = My.Resources.String_FrmMain_tvReport_ndCustomer_nd068_Text
        frm.tvreport.Nodes(4).Nodes(7).ToolTipText = My.Resources.String_FrmMain_tvReport_ndCustomer_nd068_Text
        'tvReport_ndCustomer_nd069
        frm.tvreport.Nodes(4).Nodes(8).Text = My.Resources.String_FrmMain_tvReport_ndCustomer_nd069_Text
        frm.tvreport.Nodes(4).Nodes(8).ToolTipText = My.Resources.String_FrmMain_tvReport_ndCustomer_nd069_Text
        'tvReport_ndCustomer_Nd071
        frm.tvreport.Nodes(4).Nodes(9).Text = My.Resources.String_FrmMain_tvReport_ndCustomer_Nd071_Text
        frm.tvreport.Nodes(4).Nodes(9).ToolTipText = My.Resources.String_FrmMain_tvReport_ndCustomer_Nd071_Text
        'tvReport_ndCustomer_Nd072
        frm.tvreport.Nodes(4).Nodes(10).Text = My.Resources.String_FrmMain_tvReport_ndCustomer_Nd072_Text
        ' Index 10 is the last customer child assigned. The keys nd48, nd066 to nd069, Nd071 and
        ' Nd072 map in order onto positions 4 through 10.
        frm.tvreport.Nodes(4).Nodes(10).ToolTipText = My.Resources.String_FrmMain_tvReport_ndCustomer_Nd072_Text
        'tvReport_NdSupplier
        frm.tvreport.Nodes(5).Text = My.Resources.String_FrmMain_tvReport_NdSupplier_Text
        ' The supplier root sits at index 5, directly after the customer root. Its two children,
        ' nd45 and nd46, are the only supplier entries set.
        frm.tvreport.Nodes(5).ToolTipText = My.Resources.String_FrmMain_tvReport_NdSupplier_Text
        'tvReport_NdSupplier_nd45
        frm.tvreport.Nodes(5).Nodes(0).Text = My.Resources.String_FrmMain_tvReport_NdSupplier_nd45_Text
        frm.tvreport.Nodes(5).Nodes(0).ToolTipText = My.Resources.String_FrmMain_tvReport_NdSupplier_nd45_Text
        'tvReport_NdSupplier_nd46
        frm.tvreport.Nodes(5).Nodes(1).Text = My.Resources.String_FrmMain_tvReport_NdSupplier_nd46_Text
        frm.tvreport.Nodes(5).Nodes(1).ToolTipText = My.Resources.String_FrmMain_tvReport_NdSupplier_nd46_Text
        'tvReport_Node5 'report ASN and POS
        frm.tvreport.Nodes(6).Text = My.Resources.String_FrmMain_tvReport_Node5_Text
        'tvReport_Node5_nd40
        frm.tvreport.Nodes(6).Nodes(0).Text = My.Resources.String_FrmMain_tvReport_Node5_nd40_Text
        ' The key says Node5, but this is root index 6, because the customer and supplier roots
        ' occupy positions 4 and 5. The same shift of one holds for Node6 at index 7, so key names
        ' cannot be used to find positions.
        frm.tvreport.Nodes(6).Nodes(0).ToolTipText = My.Resources.String_FrmMain_tvReport_Node5_nd40_Text
        'tvReport_Node5_nd41
        frm.tvreport.Nodes(6).Nodes(1).Text = My.Resources.String_FrmMain_tvReport_Node5_nd41_Text
        frm.tvreport.Nodes(6).Nodes(1).ToolTipText = My.Resources.String_FrmMain_tvReport_Node5_nd41_Text
        'tvReport_Node5_nd42
        frm.tvreport.Nodes(6).Nodes(2).Text = My.Resources.String_FrmMain_tvReport_Node5_nd42_Text
        frm.tvreport.Nodes(6).Nodes(2).ToolTipText = My.Resources.String_FrmMain_tvReport_Node5_nd42_Text
        'tvReport_Node5_nd43
        frm.tvreport.Nodes(6).Nodes(3).Text = My.Resources.String_FrmMain_tvReport_Node5_nd43_Text
        frm.tvreport.Nodes(6).Nodes(3).ToolTipText = My.Resources.String_FrmMain_tvReport_Node5_nd43_Text
        'tvReport_Node5_nd44
        frm.tvreport.Nodes(6).Nodes(4).Text = My.Resources.String_FrmMain_tvReport_Node5_nd44_Text
        frm.tvreport.Nodes(6).Nodes(4).ToolTipText = My.Resources.String_FrmMain_tvReport_Node5_nd44_Text
        'tvReport_Node5_nd47
        frm.tvreport.Nodes(6).Nodes(5).Text = My.Resources.String_FrmMain_tvReport_Node5_nd47_Text
        frm.tvreport.Nodes(6).Nodes(5).ToolTipText = My.Resources.String_FrmMain_tvReport_Node5_nd47_Text
        'tvReport_Node5_nd49
        frm.tvreport.Nodes(6).Nodes(6).Text = My.Resources.String_FrmMain_tvReport_Node5_nd49_Text
        frm.tvreport.Nodes(6).Nodes(6).ToolTipText = My.Resources.String_FrmMain_tvReport_Node5_nd49_Text
        'tvReport_Node5_nd50
        frm.tvreport.Nodes(6).Nodes(7).Text = My.Resources.String_FrmMain_tvReport_Node5_nd50_Text
        ' Index 7 is the last of root 6's eight children, nd40 through nd50. Positions follow key
        ' order here, with gaps in the numbering at 45, 46 and 48.
        frm.tvreport.Nodes(6).Nodes(7).ToolTipText = My.Resources.String_FrmMain_tvReport_Node5_nd50_Text
        'tvReport_Node6 'report FG & UOM
        frm.tvreport.Nodes(7).Text = My.Resources.String_FrmMain_tvReport_Node6_Text
        'tvReport_Node6_nd51
        frm.tvreport.Nodes(7).Nodes(0).Text = My.Resources.String_FrmMain_tvReport_Node6_nd51_Text
        ' Root 7 carries the Node6 strings. Its five children are set below at positions 0 to 4.
        frm.tvreport.Nodes(7).Nodes(0).ToolTipText = My.Resources.String_FrmMain_tvReport_Node6_nd51_Text
        'tvReport_Node6_nd54
        frm.tvreport.Nodes(7).Nodes(1).Text = My.Resources.String_FrmMain_tvReport_Node6_nd54_Text
        frm.tvreport.Nodes(7).Nodes(1).ToolTipText = My.Resources.String_FrmMain_tvReport_Node6_nd54_Text
        'tvReport_Node6_nd55
        frm.tvreport.Nodes(7).Nodes(2).Text = My.Resources.String_FrmMain_tvReport_Node6_nd55_Text
        frm.tvreport.Nodes(7).Nodes(2).ToolTipText = My.Resources.String_FrmMain_tvReport_Node6_nd55_Text
        'tvReport_Node6_nd56
        frm.tvreport.Nodes(7).Nodes(3).Text = My.Resources.String_FrmMain_tvReport_Node6_nd56_Text
        frm.tvreport.Nodes(7).Nodes(3).ToolTipText = My.Resources.String_FrmMain_tvReport_Node6_nd56_Text
        'tvReport_Node6_nd57
        frm.tvreport.Nodes(7).Nodes(4).Text = My.Resources.String_FrmMain_tvReport_Node6_nd57_Text
        frm.tvreport.Nodes(7).Nodes(4).ToolTipText = My.Resources.String_FrmMain_tvReport_Node6_nd57_Text
        'tvReport_NodeCustRpt
        frm.tvreport.Nodes(8).Text = My.Resources.String_FrmMain_tvReport_NodeCustRpt_Text
        ' Root 8 is the last report root assigned. Only its own Text and tooltip are set, none of
        ' its children.
        frm.tvreport.Nodes(8).ToolTipText = My.Resources.String_FrmMain_tvReport_NodeCustRpt_Text
        'Utilities()
        frm.NavBarGroupUtilities.Caption = My.Resources.String_FrmMain_NavBarGroupUtilities_Caption
        'tvUtil_ndLabel
        frm.tvUtil.Nodes(0).Text = My.Resources.String_COM_Label_Text
        'tvUtil_ndBarcode
        frm.tvUtil.Nodes(1).Nodes(0).Text = My.Resources.String_FrmMain_tvUtil_ndBarcode_nd20_Text
        ' No utilities node gets a tooltip here. Root 1's own label is not assigned either, only
        ' its two children's, so that root keeps its designer text.
        frm.tvUtil.Nodes(1).Nodes(1).Text = My.Resources.String_FrmMain_tvUtil_ndBarcode_nd23_Text
        'tvUtil_ndData
        frm.tvUtil.Nodes(2).Text = My.Resources.String_FrmMain_tvUtil_ndData_Text
        ' The data root at index 2 has three children, whose keys nd21, nd22 and nd25 map to
        ' positions 0, 1 and 2.
        frm.tvUtil.Nodes(2).Nodes(0).Text = My.Resources.String_FrmMain_tvUtil_ndData_nd21_Text
        frm.tvUtil.Nodes(2).Nodes(1).Text = My.Resources.String_FrmMain_tvUtil_ndData_nd22_Text
        frm.tvUtil.Nodes(2).Nodes(2).Text = My.Resources.String_FrmMain_tvUtil_ndData_nd25_Text
        'tvUtil_ndDocumentTool
        frm.tvUtil.Nodes(3).Text = My.Resources.String_FrmMain_tvUtil_ndDocumentTool_Text
        ' The document tool root gets Text for itself and for its single child at index 0.
        frm.tvUtil.Nodes(3).Nodes(0).Text = My.Resources.String_FrmMain_tvUtil_ndDocumentTool_ndDocumentDesigner_Text
        'Rc()
        frm.NavBarGroupRc.Caption = My.Resources.String_FrmMain_NavBarGroupRc_Caption
        'tvUtil_ndItem
        frm.tvRC.Nodes(0).Text = My.Resources.String_FrmMain_tvRC_ndItem_Text
        ' The comments in this section use tvUtil names, but every line writes to tvRC. Root 0 has
        ' seven children, set as positions 0 through 6.
        frm.tvRC.Nodes(0).ToolTipText = My.Resources.String_FrmMain_tvRC_ndItem_Text
        'tvRC_ndItem_nd08()
        frm.tvRC.Nodes(0).Nodes(0).Text = My.Resources.String_FrmMain_tvRC_ndItem_nd08_Text
        frm.tvRC.Nodes(0).Nodes(0).ToolTipText = My.Resources.String_FrmMain_tvRC_ndItem_nd08_Text
        'tvUtil_ndItem_nd09
        frm.tvRC.Nodes(0).Nodes(1).Text = My.Resources.String_FrmMain_tvRC_ndItem_nd09_Text
        frm.tvRC.Nodes(0).Nodes(1).ToolTipText = My.Resources.String_FrmMain_tvRC_ndItem_nd09_Text
        'tvUtil_ndItem_nd10
        frm.tvRC.Nodes(0).Nodes(2).Text = My.Resources.String_FrmMain_tvRC_ndItem_nd10_Text
        frm.tvRC.Nodes(0).Nodes(2).ToolTipText = My.Resources.String_FrmMain_tvRC_ndItem_nd10_Text
        'tvUtil_ndItem_nd11()
        frm.tvRC.Nodes(0).Nodes(3).Text = My.Resources.String_FrmMain_tvRC_ndItem_nd11_Text
        frm.tvRC.Nodes(0).Nodes(3).ToolTipText = My.Resources.String_FrmMain_tvRC_ndItem_nd11_Text
        'tvUtil_ndItem_nd12
        frm.tvRC.Nodes(0).Nodes(4).Text = My.Resources.String_FrmMain_tvRC_ndItem_nd12_Text
        frm.tvRC.Nodes(0).Nodes(4).ToolTipText = My.Resources.String_FrmMain_tvRC_ndItem_nd12_Text
        'tvUtil_ndItem_nd14
        frm.tvRC.Nodes(0).Nodes(5).Text = My.Resources.String_FrmMain_tvRC_ndItem_nd14_Text
        frm.tvRC.Nodes(0).Nodes(5).ToolTipText = My.Resources.String_FrmMain_tvRC_ndItem_nd14_Text
        ' Index 6 follows nd14 at 5 and uses the shared packing string for both Text and tooltip.
        ' It is the last of root 0's children assigned.
        frm.tvRC.Nodes(0).Nodes(6).Text = My.Resources.String_COM_Packing_Text
        frm.tvRC.Nodes(0).Nodes(6).ToolTipText = My.Resources.String_COM_Packing_Text
        'tvUtil_ndItem_Location
        frm.tvRC.Nodes(1).Text = My.Resources.String_COM_Location_Text
        'frmmain_tvUtil_nd07
        frm.tvRC.Nodes(1).ToolTipText = My.Resources.String_FrmMain_tvRC_nd07_ToolTipText
        'tvUtil_nd60_Text()
        frm.tvRC.Nodes(2).Text = My.Resources.String_FrmMain_tvRC_nd60_Text
        ' The tooltips for roots 2, 3 and 4 come from tab header strings rather than from the
        ' node's Text string, so the label and tooltip may read differently. Root 1 likewise takes
        ' its tooltip from a separate nd07 key.
        frm.tvRC.Nodes(2).ToolTipText = My.Resources.String_FrmMain_strTabHeader_SupplierMaintenance_Text
        'tvUtil_nd15()
        frm.tvRC.Nodes(3).Text = My.Resources.String_COM_Customer_Text
        frm.tvRC.Nodes(3).ToolTipText = My.Resources.String_FrmMain_strTabHeader_CustomerMaintenance_Text
        'tvUtil_nd15()
        frm.tvRC.Nodes(4).Text = My.Resources.String_FrmMain_tvRC_nd15_Text
        frm.tvRC.Nodes(4).ToolTipText = My.Resources.String_FrmMain_strTabHeader_OperationTaskMaintenance_Text
        'COM_Payment_Term_Text
        frm.tvRC.Nodes(5).Text = My.Resources.String_COM_Payment_Term_Text
        ' Root 5 uses the shared payment term string for both properties, with no children set.
        frm.tvRC.Nodes(5).ToolTipText = My.Resources.String_COM_Payment_Term_Text
        'tvRC_ndSYS
        frm.tvRC.Nodes(6).Text = My.Resources.String_FrmMain_tvRC_ndSYS_Text
        ' The system root has its own ToolTipText resource, separate from its Text key. Its three
        ' children, at indices 0 to 2, repeat their Text as tooltip.
        frm.tvRC.Nodes(6).ToolTipText = My.Resources.String_FrmMain_tvRC_ndSYS_ToolTipText
        'tvRC_ndSYS_nd17()
        frm.tvRC.Nodes(6).Nodes(0).Text = My.Resources.String_FrmMain_tvRC_ndSYS_nd17_Text
        frm.tvRC.Nodes(6).Nodes(0).ToolTipText = My.Resources.String_FrmMain_tvRC_ndSYS_nd17_Text
        'tvRC_ndSYS_nd18()
        frm.tvRC.Nodes(6).Nodes(1).Text = My.Resources.String_FrmMain_tvRC_ndSYS_nd18_Text
        frm.tvRC.Nodes(6).Nodes(1).ToolTipText = My.Resources.String_FrmMain_tvRC_ndSYS_nd18_Text
        'tvRC_ndSYS_nd19()
        frm.tvRC.Nodes(6).Nodes(2).Text = My.Resources.String_FrmMain_tvRC_ndSYS_nd19_Text
        frm.tvRC.Nodes(6).Nodes(2).ToolTipText = My.Resources.String_FrmMain_tvRC_ndSYS_nd19_Text
        'alert 
        frm.tvRC.Nodes(7).Text = My.Resources.String_Alert
        ' The alert root at index 7 takes a short String_Alert label and a separate tooltip key.
        ' It is the last tvRC root assigned, and its two children are set below.
        frm.tvRC.Nodes(7).ToolTipText = My.Resources.String_FrmMain_tvRC_ndAlert_ToolTipText
        'tvRC_ndAlert_nd16
        frm.tvRC.Nodes(7).Nodes(0).Text = My.Resources.String_FrmMain_tvRC_ndAlert_nd16_Text
        frm.tvRC.Nodes(7).Nodes(0).ToolTipText = My.Resources.String_FrmMain_tvRC_ndAlert_nd16_Text
        'tvRC_ndAlert_nd24
        frm.tvRC.Nodes(7).Nodes(1).Text = My.Resources.String_FrmMain_tvRC_ndAlert_nd24_Text
        frm.tvRC.Nodes(7).Nodes(1).ToolTipText = My.Resources.String_FrmMain_tvRC_ndAlert_nd24_Text
        ' From here the targets are NavBar items and buttons, which get a Caption or Text but no
        ' tooltip.
        frm.NavBarGroupSoftwareInfo.Caption = My.Resources.String_FrmMain_NavBarGroupSoftwareInfo_Caption
        'Tutorial()
        frm.nvTutorial.Caption = My.Resources.String_FrmMain_nvTutorial_Caption
        'About()
        frm.nvAboutDialog.Caption = My.Resources.String_FrmMain_nvAboutDialog_Caption
        'Help()
        frm.nvHelp.Caption = My.Resources.String_FrmMain_nvHelp_Caption
        'Product Register()
        frm.nvProductRegister.Caption = My.Resources.String_FrmMain_nvProductRegister_Caption
        'Check for update()
        frm.nvCheckForUpdate.Caption = My.Resources.String_FrmMain_nvCheckForUpdate_Caption
        'Upgrade()
        frm.nvUpgradeProduct.Caption = My.Resources.String_FrmMain_nvUpgradeProduct
        'Refresh
        frm.cmdRefresh.Text = My.Resources.String_COM_cmdRefresh_Text
        'Preview
        frm.cmdPreview.Text = My.Resources.String_COM_cmdPreview_Text
        'Close
        frm.cmdClose.Text = My.Resources.String_COM_cmdClose_Text
        '20090812 add
        clsUpgradePadding.ChangeToParentOption(frm.Controls)
        ' This line is reached only if every index above exists, so True is the only value this
        ' method returns. The call just before it receives frm.Controls after all texts in the
        ' method have been assigned.
        Return True
    End Function
#End Region
End Class
