' The resource centre's screens the main window keeps one of each (created on first open, each in
' its tab page), and the helpers its tree uses.
Partial Public Class XtraFrmMain

    ' Grid maintenance screens (XtraUserCtrlGeneralViewer) and their tab pages.
    Private frmCstmrMaint As XtraUserCtrlGeneralViewer
    Private tbCstmrMaint As DevExpress.XtraTab.XtraTabPage
    Private frmCtrgMaintenance As XtraUserCtrlGeneralViewer
    Private tbCtgrMaint As DevExpress.XtraTab.XtraTabPage
    Private frmCtrlShipper As XtraUserCtrlGeneralViewer
    Private tbShipperMint As DevExpress.XtraTab.XtraTabPage
    Private frmCtrlTerm As XtraUserCtrlGeneralViewer
    Private tbTerm As DevExpress.XtraTab.XtraTabPage
    Private frmItemGroupMint As XtraUserCtrlGeneralViewer
    Private tbItemGroupMint As DevExpress.XtraTab.XtraTabPage
    Private frmMajorProductSetup As XtraUserCtrlGeneralViewer
    Private TbProductMasterSetup As DevExpress.XtraTab.XtraTabPage
    Private frmOperationTaskMaint As XtraUserCtrlGeneralViewer
    Private tbOpTaskMaint As DevExpress.XtraTab.XtraTabPage
    Private frmPackingMaintenance As XtraUserCtrlGeneralViewer
    Private tbPackingMaintenance As DevExpress.XtraTab.XtraTabPage
    Private frmPriceGroupSetup As XtraUserCtrlGeneralViewer
    Private tbPriceGroupSetup As DevExpress.XtraTab.XtraTabPage
    Private frmProductPriceView As XtraUserCtrlGeneralViewer
    Private tbProductPriceView As DevExpress.XtraTab.XtraTabPage
    Private frmReasnMaint As XtraUserCtrlGeneralViewer
    Private tbReasn As DevExpress.XtraTab.XtraTabPage
    Private frmSupplierMaint As XtraUserCtrlGeneralViewer
    Private tbSupplierMaint As DevExpress.XtraTab.XtraTabPage
    Private frmUOMMaint As XtraUserCtrlGeneralViewer
    Private tbUOMMaint As DevExpress.XtraTab.XtraTabPage
    Private frmUserCtrlCustomer As XtraUserCtrlGeneralViewer
    Private tbCustomer As DevExpress.XtraTab.XtraTabPage

    ' Price lists, system setting, user manager and alert configuration, and their tab pages.
    Private frmPriceMaint As XtraFrmProductPrice
    Private tbPriceMaint As DevExpress.XtraTab.XtraTabPage
    Private frmPriceMaintViewer As XtraFrmProductPrice
    Private tbPriceMaintViewer As DevExpress.XtraTab.XtraTabPage
    Private frmSysSetting As XtraFrmSystemSetting
    Private tbSysSetting As DevExpress.XtraTab.XtraTabPage
    Private tbUserManager As DevExpress.XtraTab.XtraTabPage
    Private frmAlertConfiguration As XtraFrmAlertConfiguration
    Private tbAlertConfiguration As DevExpress.XtraTab.XtraTabPage

    ''' <summary>Prefix of the product price viewer's tab header (none).</summary>
    Private Const gPriceLabel As String = ""

    ''' <summary>The edition's feature locks.</summary>
    Private ReadOnly Property gObjProductEditionLockControl As ProductEditionLimitControl
        Get
            Return g_ProductArray
        End Get
    End Property

    ''' <summary>The connection the company list is read through.</summary>
    Private ReadOnly Property p_ErrorMessage As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    ''' <summary>Shows the clicked resource-centre node as the selected one.</summary>
    Private Sub MarkAsSelectedNode(ByVal node As TreeNode)
        Me.tvRC.SelectedNode = node
    End Sub

End Class
