Namespace My.Resources

    Partial Friend Module Resources

        Friend ReadOnly Property String_UserCtrlMonthEnd_gv_GoodsRejecttoSupplier_Caption() As String
            Get
                Return ResourceManager.GetString("String_UserCtrlMonthEnd_gv_GoodsRejecttoSupplier_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserCtrlMonthEnd_gv_GoodsReturnedfromCustomer_Caption() As String
            Get
                Return ResourceManager.GetString("String_UserCtrlMonthEnd_gv_GoodsReturnedfromCustomer_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserCtrlMonthEnd_gv_OpeningStock_Caption() As String
            Get
                Return ResourceManager.GetString("String_UserCtrlMonthEnd_gv_OpeningStock_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserCtrlMonthEnd_gv_Picking_Caption() As String
            Get
                Return ResourceManager.GetString("String_UserCtrlMonthEnd_gv_Picking_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserCtrlRestoreDatabase_ColumnHeader1_Text() As String
            Get
                Return ResourceManager.GetString("String_UserCtrlRestoreDatabase_ColumnHeader1_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserCtrlRestoreDatabase_ColumnHeader2_Text() As String
            Get
                Return ResourceManager.GetString("String_UserCtrlRestoreDatabase_ColumnHeader2_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserCtrlRestoreDatabase_ColumnHeader3_Text() As String
            Get
                Return ResourceManager.GetString("String_UserCtrlRestoreDatabase_ColumnHeader3_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserCtrlRestoreDatabase_GCBackupFileList_Text() As String
            Get
                Return ResourceManager.GetString("String_UserCtrlRestoreDatabase_GCBackupFileList_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserCtrlRestoreDatabase_lblBackupPlan_Text() As String
            Get
                Return ResourceManager.GetString("String_UserCtrlRestoreDatabase_lblBackupPlan_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserCtrlRestoreDatabase_lblBanner_Text() As String
            Get
                Return ResourceManager.GetString("String_UserCtrlRestoreDatabase_lblBanner_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserctrlStkTake_BandOriginal_Caption() As String
            Get
                Return ResourceManager.GetString("String_UserctrlStkTake_BandOriginal_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserctrlStkTake_BandVerified_Caption() As String
            Get
                Return ResourceManager.GetString("String_UserctrlStkTake_BandVerified_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserctrlStkTake_gv_AdjustedBy_Caption() As String
            Get
                Return ResourceManager.GetString("String_UserctrlStkTake_gv_AdjustedBy_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserctrlStkTake_gv_CreatedBy_Caption() As String
            Get
                Return ResourceManager.GetString("String_UserctrlStkTake_gv_CreatedBy_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserctrlStkTake_gv_Rank_Caption() As String
            Get
                Return ResourceManager.GetString("String_UserctrlStkTake_gv_Rank_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserctrlStkTake_gv_Txn_Status_Caption() As String
            Get
                Return ResourceManager.GetString("String_UserctrlStkTake_gv_Txn_Status_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserctrlStkTake_gv_TxnDatetime_Caption() As String
            Get
                Return ResourceManager.GetString("String_UserctrlStkTake_gv_TxnDatetime_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserctrlStkTake_gv_TxnNo_Caption() As String
            Get
                Return ResourceManager.GetString("String_UserctrlStkTake_gv_TxnNo_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserctrlStkTake_gv_VrfStatus_Caption() As String
            Get
                Return ResourceManager.GetString("String_UserctrlStkTake_gv_VrfStatus_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserMultipleSRScan_GrpControlMultipleScan_Text() As String
            Get
                Return ResourceManager.GetString("String_UserMultipleSRScan_GrpControlMultipleScan_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserMultipleSRScan_lblMultipleScan_Text() As String
            Get
                Return ResourceManager.GetString("String_UserMultipleSRScan_lblMultipleScan_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_XtraFrmAbout_Text() As String
            Get
                Return ResourceManager.GetString("String_XtraFrmAbout_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_XtraFrmAddCustomInfo_Text() As String
            Get
                Return ResourceManager.GetString("String_XtraFrmAddCustomInfo_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_XtraFrmAddLocationCode_Text() As String
            Get
                Return ResourceManager.GetString("String_XtraFrmAddLocationCode_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_XtraFrmAddNewUser_lblNotice_Text() As String
            Get
                Return ResourceManager.GetString("String_XtraFrmAddNewUser_lblNotice_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_XtraFrmAddRemoveList_Text() As String
            Get
                Return ResourceManager.GetString("String_XtraFrmAddRemoveList_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_XtraFrmAlertAdressBook_Text() As String
            Get
                Return ResourceManager.GetString("String_XtraFrmAlertAdressBook_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_XtraFrmAlertConfiguration_Text() As String
            Get
                Return ResourceManager.GetString("String_XtraFrmAlertConfiguration_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_XtraFrmAlertEvent_Text() As String
            Get
                Return ResourceManager.GetString("String_XtraFrmAlertEvent_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_XtraFrmAlertMessageViewer_Text() As String
            Get
                Return ResourceManager.GetString("String_XtraFrmAlertMessageViewer_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_XtraFrmAlertModule_Text() As String
            Get
                Return ResourceManager.GetString("String_XtraFrmAlertModule_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_XtrafrmBrowseNetworkPlace_Text() As String
            Get
                Return ResourceManager.GetString("String_XtrafrmBrowseNetworkPlace_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_XtrafrmCallBack_Text() As String
            Get
                Return ResourceManager.GetString("String_XtrafrmCallBack_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_XtraFrmChangeGridName_Text() As String
            Get
                Return ResourceManager.GetString("String_XtraFrmChangeGridName_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_XtraFrmCheckProductActivation_Text() As String
            Get
                Return ResourceManager.GetString("String_XtraFrmCheckProductActivation_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_XtraFrmCommonSearch_Text() As String
            Get
                Return ResourceManager.GetString("String_XtraFrmCommonSearch_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_XtraFrmCompanyProfile_Modify_Company_Profile_Text() As String
            Get
                Return ResourceManager.GetString("String_XtraFrmCompanyProfile_Modify_Company_Profile_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_XtraFrmCompanyProfile_New_Company_Profile_Text() As String
            Get
                Return ResourceManager.GetString("String_XtraFrmCompanyProfile_New_Company_Profile_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_XtraFrmCompanyProfile_Reuse_Company_Profile_Text() As String
            Get
                Return ResourceManager.GetString("String_XtraFrmCompanyProfile_Reuse_Company_Profile_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_XtraFrmCompanyProfile_Text() As String
            Get
                Return ResourceManager.GetString("String_XtraFrmCompanyProfile_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_XtraFrmCustomer_Modify_Customer_Text() As String
            Get
                Return ResourceManager.GetString("String_XtraFrmCustomer_Modify_Customer_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_XtraFrmCustomer_New_Customer_Text() As String
            Get
                Return ResourceManager.GetString("String_XtraFrmCustomer_New_Customer_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_XtraFrmCustomer_Reuse_Customer_Text() As String
            Get
                Return ResourceManager.GetString("String_XtraFrmCustomer_Reuse_Customer_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_XtraFrmDataTask_Text() As String
            Get
                Return ResourceManager.GetString("String_XtraFrmDataTask_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_XtraFrmDriverInfo_Text() As String
            Get
                Return ResourceManager.GetString("String_XtraFrmDriverInfo_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_XtraFrmEditColumnName_Text() As String
            Get
                Return ResourceManager.GetString("String_XtraFrmEditColumnName_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_XtraFrmEnterReportName_Text() As String
            Get
                Return ResourceManager.GetString("String_XtraFrmEnterReportName_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_XtraFrmExport_Text() As String
            Get
                Return ResourceManager.GetString("String_XtraFrmExport_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_XtraFrmGenDOAndInvoice_Text() As String
            Get
                Return ResourceManager.GetString("String_XtraFrmGenDOAndInvoice_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_XtraFrmGeneralEditor_Text() As String
            Get
                Return ResourceManager.GetString("String_XtraFrmGeneralEditor_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_XtraFrmGeneralViewer_Text() As String
            Get
                Return ResourceManager.GetString("String_XtraFrmGeneralViewer_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_XtraFrmImport_Text() As String
            Get
                Return ResourceManager.GetString("String_XtraFrmImport_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_XtraFrmInvoiceSearch_Text() As String
            Get
                Return ResourceManager.GetString("String_XtraFrmInvoiceSearch_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_XtraFrmItemMovDef_Text() As String
            Get
                Return ResourceManager.GetString("String_XtraFrmItemMovDef_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_XtraFrmLabelDesigner_Text() As String
            Get
                Return ResourceManager.GetString("String_XtraFrmLabelDesigner_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_XtraFrmLabelSummary_Text() As String
            Get
                Return ResourceManager.GetString("String_XtraFrmLabelSummary_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_XtraFrmLocationMaintenance_Text() As String
            Get
                Return ResourceManager.GetString("String_XtraFrmLocationMaintenance_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_XtraFrmLocationProperties_Text() As String
            Get
                Return ResourceManager.GetString("String_XtraFrmLocationProperties_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_XtraFrmLocationRackEditing_Text() As String
            Get
                Return ResourceManager.GetString("String_XtraFrmLocationRackEditing_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_XtraFrmLogin_Text() As String
            Get
                Return ResourceManager.GetString("String_XtraFrmLogin_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_XtraFrmPDACenter() As String
            Get
                Return ResourceManager.GetString("String_XtraFrmPDACenter", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_XtraFrmPrintOptions_Text() As String
            Get
                Return ResourceManager.GetString("String_XtraFrmPrintOptions_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_XtraFrmProduct_Text() As String
            Get
                Return ResourceManager.GetString("String_XtraFrmProduct_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_XtraFrmQuestion_Text() As String
            Get
                Return ResourceManager.GetString("String_XtraFrmQuestion_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_XtraFrmReconnect_Text() As String
            Get
                Return ResourceManager.GetString("String_XtraFrmReconnect_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_XtraFrmReportViewer_Text() As String
            Get
                Return ResourceManager.GetString("String_XtraFrmReportViewer_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_XtraFrmResetPW_Text() As String
            Get
                Return ResourceManager.GetString("String_XtraFrmResetPW_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_XtraFrmRetrieve_Text() As String
            Get
                Return ResourceManager.GetString("String_XtraFrmRetrieve_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_XtraFrmRptDesign_Text() As String
            Get
                Return ResourceManager.GetString("String_XtraFrmRptDesign_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_XtraFrmSalesOrder_Text() As String
            Get
                Return ResourceManager.GetString("String_XtraFrmSalesOrder_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_XtraFrmSalesOrderSearch_Text() As String
            Get
                Return ResourceManager.GetString("String_XtraFrmSalesOrderSearch_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_XtraFrmSearchItem_Text() As String
            Get
                Return ResourceManager.GetString("String_XtraFrmSearchItem_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_XtraFrmSearchLocation_Text() As String
            Get
                Return ResourceManager.GetString("String_XtraFrmSearchLocation_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_XtraFrmSearchStock_Text() As String
            Get
                Return ResourceManager.GetString("String_XtraFrmSearchStock_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_XtraFrmSetupforFirst_Text() As String
            Get
                Return ResourceManager.GetString("String_XtraFrmSetupforFirst_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_XtraFrmStkReserve_Text() As String
            Get
                Return ResourceManager.GetString("String_XtraFrmStkReserve_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_XtraFrmStockRelease_Text() As String
            Get
                Return ResourceManager.GetString("String_XtraFrmStockRelease_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_XtraFrmStockTake_Text() As String
            Get
                Return ResourceManager.GetString("String_XtraFrmStockTake_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_XtraFrmStockTakeLock_Text() As String
            Get
                Return ResourceManager.GetString("String_XtraFrmStockTakeLock_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_XtraFrmStorage_Text() As String
            Get
                Return ResourceManager.GetString("String_XtraFrmStorage_Text", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
