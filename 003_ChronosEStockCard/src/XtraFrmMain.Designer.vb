Partial Class XtraFrmMain
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents NavBarControl As DevExpress.XtraNavBar.NavBarControl
    Friend WithEvents NavBarGroupRc As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents nvItemMaster As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents nvItemCategory As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents nvItemGroup As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents nvItemSellPrice As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents nvItemPurchasePrice As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents nvCustomer As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents nvPacking As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents nvUOM As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents nvSupplier As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents nvSrTxnType As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents nvLocation As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents nvSystemSetting As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents nvCompanyProfile As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents nvAlertConfig As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NvUserManager As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents SideSplitter As DevExpress.XtraEditors.SplitterControl
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarSubItem1 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarListItem1 As DevExpress.XtraBars.BarListItem
    Friend WithEvents BarListItem2 As DevExpress.XtraBars.BarListItem
    Friend WithEvents BarListItem3 As DevExpress.XtraBars.BarListItem
    Friend WithEvents nvLabelDesigner As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NvLabelListing As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NavBarGroupReport As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents NvInventoryReport As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NvAlertViewer As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NavBarGroupUtilities As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents nvDataArchive As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NvImport As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NavGroupSoftwareInfo As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents nvCheckForUpdate As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents nvUpgradeProduct As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents nvProductRegister As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents nvHelp As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NavBarGroupSoftwareInfo As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents nvExport As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NavBarGrpContainerRC As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents tvRC As System.Windows.Forms.TreeView
    Friend WithEvents imgRC As System.Windows.Forms.ImageList
    Friend WithEvents NavBarGrpContainerUtil As DevExpress.XtraNavBar.NavBarGroupControlContainer
End Class
