Namespace My.Resources

    Partial Friend Module Resources

        Friend ReadOnly Property String_FrmMain_tvReport_NdSupplier_Node0_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_NdSupplier_Node0_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_NdSupplier_Node1_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_NdSupplier_Node1_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_NdSupplier_Node2_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_NdSupplier_Node2_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_NdSupplier_Node3_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_NdSupplier_Node3_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_NdSupplier_Node4_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_NdSupplier_Node4_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_NdSupplier_Node5_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_NdSupplier_Node5_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_NdSupplier_Node6_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_NdSupplier_Node6_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_NdSupplier_Node7_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_NdSupplier_Node7_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_NdSupplier_Node8_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_NdSupplier_Node8_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_NdSupplier_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_NdSupplier_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_Node0_Nd073_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_Node0_Nd073_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_Node0_nd26_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_Node0_nd26_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_Node0_nd27_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_Node0_nd27_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_Node0_nd28_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_Node0_nd28_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_Node0_nd29_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_Node0_nd29_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_Node0_nd30_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_Node0_nd30_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_Node0_nd31_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_Node0_nd31_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_Node0_nd52_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_Node0_nd52_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_Node0_nd53_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_Node0_nd53_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_Node0_nd58_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_Node0_nd58_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_Node0_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_Node0_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_Node1_nd32_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_Node1_nd32_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_Node1_nd33_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_Node1_nd33_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_Node1_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_Node1_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_Node2_nd33_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_Node2_nd33_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_Node2_nd34_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_Node2_nd34_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_Node2_nd63_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_Node2_nd63_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_Node2_Node0_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_Node2_Node0_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_Node2_Node1_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_Node2_Node1_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_Node2_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_Node2_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_Node3_nd35_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_Node3_nd35_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_Node3_nd36_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_Node3_nd36_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_Node3_nd37_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_Node3_nd37_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_Node3_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_Node3_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_Node4_nd39_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_Node4_nd39_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_Node5_nd40_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_Node5_nd40_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_Node5_nd41_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_Node5_nd41_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_Node5_nd42_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_Node5_nd42_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_Node5_nd43_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_Node5_nd43_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_Node5_nd44_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_Node5_nd44_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_Node5_nd47_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_Node5_nd47_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_Node5_nd49_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_Node5_nd49_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_Node5_nd50_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_Node5_nd50_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_Node5_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_Node5_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_Node6_nd51_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_Node6_nd51_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_Node6_nd54_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_Node6_nd54_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_Node6_nd55_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_Node6_nd55_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_Node6_nd56_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_Node6_nd56_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_Node6_nd57_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_Node6_nd57_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_Node6_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_Node6_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_NodeCustRpt_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_NodeCustRpt_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvUtil_ndBarcode_nd20_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvUtil_ndBarcode_nd20_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvUtil_ndBarcode_nd23_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvUtil_ndBarcode_nd23_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvUtil_ndBarcode_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvUtil_ndBarcode_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvUtil_ndData_nd21_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvUtil_ndData_nd21_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvUtil_ndData_nd22_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvUtil_ndData_nd22_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvUtil_ndData_nd25_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvUtil_ndData_nd25_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvUtil_ndData_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvUtil_ndData_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvUtil_ndDocumentTool_ndDocumentDesigner_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvUtil_ndDocumentTool_ndDocumentDesigner_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvUtil_ndDocumentTool_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvUtil_ndDocumentTool_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmPickingList_cboPriority_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmPickingList_cboPriority_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmPickingList_cmdPick_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmPickingList_cmdPick_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmPickingList_cmdPropLct_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmPickingList_cmdPropLct_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmPickingList_cmdSave_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmPickingList_cmdSave_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmPickingList_GridBand1_Caption() As String
            Get
                Return ResourceManager.GetString("String_FrmPickingList_GridBand1_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmPickingList_GridBand2_Caption() As String
            Get
                Return ResourceManager.GetString("String_FrmPickingList_GridBand2_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmPickingList_GridBand4_Caption() As String
            Get
                Return ResourceManager.GetString("String_FrmPickingList_GridBand4_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmPickingList_GridBand5_Caption() As String
            Get
                Return ResourceManager.GetString("String_FrmPickingList_GridBand5_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmPickingList_GridBand6_Caption() As String
            Get
                Return ResourceManager.GetString("String_FrmPickingList_GridBand6_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmPickingList_GridBand7_Caption() As String
            Get
                Return ResourceManager.GetString("String_FrmPickingList_GridBand7_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmPickingList_GridBand8_Caption() As String
            Get
                Return ResourceManager.GetString("String_FrmPickingList_GridBand8_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmPickingList_GridBandOriginal_Caption() As String
            Get
                Return ResourceManager.GetString("String_FrmPickingList_GridBandOriginal_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmPickingList_gv_check_Caption() As String
            Get
                Return ResourceManager.GetString("String_FrmPickingList_gv_check_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmPickingList_gv_default_uom_Caption() As String
            Get
                Return ResourceManager.GetString("String_FrmPickingList_gv_default_uom_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmPickingList_gv_edit_Caption() As String
            Get
                Return ResourceManager.GetString("String_FrmPickingList_gv_edit_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmPickingList_gv_expiry_date_Caption() As String
            Get
                Return ResourceManager.GetString("String_FrmPickingList_gv_expiry_date_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmPickingList_gv_GroupPanelText() As String
            Get
                Return ResourceManager.GetString("String_FrmPickingList_gv_GroupPanelText", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmPickingList_gv_out_reserve_col1_Caption() As String
            Get
                Return ResourceManager.GetString("String_FrmPickingList_gv_out_reserve_col1_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmPickingList_gv_out_reserve_col10_Caption() As String
            Get
                Return ResourceManager.GetString("String_FrmPickingList_gv_out_reserve_col10_Caption", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
