Namespace My.Resources

    Partial Friend Module Resources

        Friend ReadOnly Property String_FrmCheckProductActivation_lblTitle_Activation_Completed_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(520966), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmCheckProductActivation_lblTitle_Activation_options_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(521104), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmCheckProductActivation_lblTitle_Registration_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(521238), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmCheckProductActivation_lblTitle_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(521360), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmCompanyProfile_GrpctrlLogo_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(521456), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmCompanyProfile_GrpctrlMainCompany_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(521542), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmCompanyProfile_lblCompCode_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(521642), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmCustomer_cmdCustPurchased_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(521728), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmCustomer_GrpctrlMainCustomer_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(521812), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmCustomer_GrpCtrlSellingItem_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(521902), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmCustomer_lblCustomerCode_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(521990), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmCustomer_lblCustomerGroup_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(522072), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmCustomer_lblCustomerName_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(522156), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmDataTask_cmdNext_backup_now_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(522238), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmDataTask_cmdNext_restore_now_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(522326), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmDataTask_cmdNext_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(522416), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmEnterReportName_LabelControl1_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(522482), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmExport_chkActive_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(522574), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmExport_chkHeader_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(522640), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmExport_chkVoid_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(522706), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmExport_gcSetting_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(522768), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmExport_LabelControl1_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(522834), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmExport_LabelControl3_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(522908), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmExport_LabelControl4_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(522982), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmExport_LabelControl5_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(523056), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmExport_lblBanner_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(523130), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmExport_lblExportPath_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(523196), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmGenDOAndInvoice_LabelControl1_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(523270), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmGenDOAndInvoice_LabelControl2_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(523362), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmGenDOAndInvoice_LayoutControlGroup5_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(523454), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmGenDOAndInvoice_LayoutControlItem17_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(523558), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmGenDOAndInvoice_LayoutControlItem18_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(523662), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmGenDOAndInvoice_LayoutControlItem20_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(523766), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmGenDOAndInvoice_LayoutControlItem21_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(523870), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmGenDOAndInvoice_LayoutControlItem22_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(523974), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmGenDOAndInvoice_LayoutControlItem8_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(524078), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmGenDOAndInvoice_lycAddAmount1_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(524180), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmGenDOAndInvoice_lycAddAmount2_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(524272), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmGenDOAndInvoice_lycDeductAmount1_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(524364), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmGenDOAndInvoice_lycDeductAmount2_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(524462), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmGenDOAndInvoice_lycDepositAmount_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(524560), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmGenDOAndInvoice_lycShippingCost_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(524658), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmGeneralEditor_grpBox_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(524754), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmGeneralEditor_ItemCategory_Code_Desc_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(524828), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmGeneralEditor_ItemGrp_Code_Desc_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(524934), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmGeneralEditor_LayoutControlItem12_CustFormText() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(525030), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmGeneralEditor_lblCode_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(525146), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmGeneralEditor_lbldesc_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(525222), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmGeneralEditor_Modify_Entry_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(525298), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmGeneralEditor_New_Entry_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(525384), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmGeneralEditor_Packing_Code_Desc_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(525464), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmGeneralEditor_PaymentTerm_Code_Desc_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(525560), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmGeneralEditor_Reuse_Entry_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(525664), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmGeneralEditor_Txn_Task_Desc_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(525748), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmGeneralEditor_UOM_Code_Desc_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(525836), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmImport_chkErrorFile_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(525924), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmImport_chkHeader_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(525996), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmImport_cmdMap_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(526062), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmImport_cTableField_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(526122), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmImport_cTextField_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(526192), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmImport_gcSetting_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(526260), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmImport_LabelControl1_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(526326), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmImport_LabelControl2_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(526400), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmImport_LabelControl3_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(526474), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmImport_LabelControl4_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(526548), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmImport_LabelControl5_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(526622), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmImport_LabelControl6_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(526696), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmImport_LabelControl7_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(526770), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmImport_LabelControl8_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(526844), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmImport_LabelControl9_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(526918), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmImport_lblBanner_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(526992), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmImport_lblExportPath_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(527058), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmInvoiceSearch_cmdOK_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(527132), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmInvoiceSearch_gv_check_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(527204), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmInvoiceSearch_gv_create_datetime_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(527282), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmInvoiceSearch_gv_do_no_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(527380), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmInvoiceSearch_gv_sales_person_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(527458), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLabelDesigner_cmbOrientationitem_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(527550), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLabelDesigner_cmdRemovePic_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(527648), resourceCulture)
            End Get
        End Property
    End Module
End Namespace
