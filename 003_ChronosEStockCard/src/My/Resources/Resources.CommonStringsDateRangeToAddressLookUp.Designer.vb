Option Strict On
Option Explicit On


Namespace My.Resources

    Partial Friend Module Resources

        Friend ReadOnly Property String_COM_cbRange_yesterday_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cbRange_yesterday_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_CheckBox1_CustFormText() As String
            Get
                Return ResourceManager.GetString("String_COM_CheckBox1_CustFormText", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_CheckBox2_CustFormText() As String
            Get
                Return ResourceManager.GetString("String_COM_CheckBox2_CustFormText", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_CheckBox2_CustFormText1() As String
            Get
                Return ResourceManager.GetString("String_COM_CheckBox2_CustFormText1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_chkAll_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_chkAll_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_chkShipTo_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_chkShipTo_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdAccept_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdAccept_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdAccept2_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdAccept2_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdAddItem_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdAddItem_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdAdjust_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdAdjust_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdAgain_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdAgain_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdAgain2_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdAgain2_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdBack_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdBack_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdBack2_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdBack2_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdBrowse_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdBrowse_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdBuy_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdBuy_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdCancel_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdCancel_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdCancel2_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdCancel2_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdchronossearch_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdchronossearch_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdClear_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdClear_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdClear2_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdClear2_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdClose_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdClose_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdClose2_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdClose2_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdClose3_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdClose3_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdConfirm_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdConfirm_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdConfirm2_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdConfirm2_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdCopy_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdCopy_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdCopy2_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdCopy2_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdDelete_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdDelete_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdDriverInfo_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdDriverInfo_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdEdit_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdEdit_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdEditColName_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdEditColName_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdFind_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdFind_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdFinish_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdFinish_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdHelp_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdHelp_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdHistory_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdHistory_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdModify_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdModify_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdModify2_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdModify2_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdNew_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdNew_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdNew2_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdNew2_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdNext_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdNext_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdOK_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdOK_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdOK2_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdOK2_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdOpen_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdOpen_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdPreview_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdPreview_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdPreview2_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdPreview2_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdPrint_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdPrint_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdPrint2_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdPrint2_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdPrintLbl_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdPrintLbl_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdPrintList_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdPrintList_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdPrintList2_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdPrintList2_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdRefresh_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdRefresh_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdRemove_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdRemove_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdRemoveLoc_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdRemoveLoc_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdReprint_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdReprint_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdReprint2_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdReprint2_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdReset_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdReset_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdReset2_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdReset2_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdReuse_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdReuse_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdSave_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdSave_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdSave2_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdSave2_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdSearch_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdSearch_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdSearch2_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdSearch2_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdSelect_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdSelect_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdShowCustForm_ToolTip() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdShowCustForm_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdShowCustForm1_ToolTip() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdShowCustForm1_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdVoid_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdVoid_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cmdVoid2_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cmdVoid2_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_create_datetime_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_create_datetime_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_Customer_ID_CustFormText() As String
            Get
                Return ResourceManager.GetString("String_COM_Customer_ID_CustFormText", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_Customer_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_Customer_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_CustomerInvoiceNo_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_CustomerInvoiceNo_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_Customization_Layout_ToolTip() As String
            Get
                Return ResourceManager.GetString("String_COM_Customization_Layout_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_DateTime1_CustFormText() As String
            Get
                Return ResourceManager.GetString("String_COM_DateTime1_CustFormText", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_DateTime2_CustFormText() As String
            Get
                Return ResourceManager.GetString("String_COM_DateTime2_CustFormText", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_DO_No_CustFormText() As String
            Get
                Return ResourceManager.GetString("String_COM_DO_No_CustFormText", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_dpnlSearchby_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_dpnlSearchby_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_Email_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_Email_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_EStockCardSerialNo_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_EStockCardSerialNo_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_ExpireDate_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_ExpireDate_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_Filter_by_SuperTipTitle() As String
            Get
                Return ResourceManager.GetString("String_COM_Filter_by_SuperTipTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_Fixed_Item_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_Fixed_Item_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_GridLookUpEdit_Address_1_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_GridLookUpEdit_Address_1_Caption", resourceCulture)
            End Get
        End Property

    End Module
End Namespace
