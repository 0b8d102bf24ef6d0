Partial Class XtraUserCtrlMonthEnd
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents monthEdit As DevExpress.XtraScheduler.UI.MonthEdit
    Friend WithEvents cboItemCode As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents updEndDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents updStartDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents cmdItemFilter As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cboUnitCost As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents cmdFind As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lygfilter As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lycRange As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycStartDate As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycEndDate As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycExpiryDay As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycDays As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents lycMonth As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycTxnNo As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycSuppCust As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycTxnNoFilter As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycSuppCustFilter As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycItemCode As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycSerialNo As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycLct As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycCommon As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycAlertEvent As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycItemFilter As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycSerialNoFilter As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycLctFilter As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycArea As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycAreaFilter As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycGrouping As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycUnitCost As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycStatus As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycPayment As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents lycFind As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents NvInventoryReport As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents nvItemMaster As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents nvItemPurchasePrice As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents nvItemSellPrice As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents nvCustomer As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents nvSupplier As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents nvItemGroup As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents nvItemCategory As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents nvSrTxnType As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents nvPacking As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents nvUOM As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents nvSystemSetting As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents nvCompanyProfile As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents nvLocation As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents nvAlertConfig As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NvUserManager As DevExpress.XtraNavBar.NavBarItem

End Class
