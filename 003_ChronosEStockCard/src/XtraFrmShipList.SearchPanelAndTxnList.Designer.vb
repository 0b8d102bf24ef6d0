Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository

Partial Class XtraFrmShipList
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents GridView2 As GridView
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lycItemSearhQuote As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycitemSearchCust As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycItemSearchStatus As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycItembtnSearch As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycItemBtnASearch As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycItemSearchSO As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycListing As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup7 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents BarAndDockingController1 As DevExpress.XtraBars.BarAndDockingController
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents cmbSearchBy As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtRevision As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents gcTxnList As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewTxnList As GridView
    Friend WithEvents gcTxnNo As GridColumn
    Friend WithEvents gcTSONO As GridColumn
    Friend WithEvents gcStatus As GridColumn
    Friend WithEvents gcTxnDateTime As GridColumn
    Friend WithEvents gcRevTxnNo As GridColumn
    Friend WithEvents RepositoryItemCheckEdit2 As RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemButtonEdit2 As RepositoryItemButtonEdit
    Friend WithEvents RepositoryItemDateEdit2 As RepositoryItemDateEdit
    Friend WithEvents RepositoryItemGridLookUpEdit2 As RepositoryItemGridLookUpEdit
    Friend WithEvents GridView7 As GridView
    Friend WithEvents LayoutControlItem20 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents dtpReserveCol9 As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lycItemDateTime9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents memoreserveCol15 As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents spnReserveCol14 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents spnReserveCol13 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents lycItemSpinEdit3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycItemSpinEdit4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents HyperLinkAddMoreInfo As DevExpress.XtraEditors.HyperLinkEdit
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents HyperLinkEditAttachment As DevExpress.XtraEditors.HyperLinkEdit
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents gcReserveCol3 As GridColumn
    Friend WithEvents gcReserveCol4 As GridColumn
    Friend WithEvents gcReserveCol5 As GridColumn
    Friend WithEvents RepShipMethod As RepositoryItemGridLookUpEdit
    Friend WithEvents GridView3 As GridView
    Friend WithEvents glkPriority As GridLookUpEdit
    Friend WithEvents GridView6 As GridView
    Friend WithEvents glkSalesInCharge As GridLookUpEdit
    Friend WithEvents GridView5 As GridView
    Friend WithEvents lycitemSalesPerson As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycItemPriority As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents dtpReserveCol10 As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtReserveCol1 As DevExpress.XtraEditors.TextEdit
End Class
