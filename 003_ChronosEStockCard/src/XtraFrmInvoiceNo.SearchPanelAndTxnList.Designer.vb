Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraLayout
Imports DevExpress.XtraEditors

Partial Class XtraFrmInvoiceNo
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents LayoutControlItem45 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents sccQuotation As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents lycSearch As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents txtSearchSoNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmdASearch As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSearch As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cboStatus As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents glkSearchCustomer As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridView4 As GridView
    Friend WithEvents glkInvoiceNo As DevExpress.XtraEditors.GridLookUpEdit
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
    Friend WithEvents cmbSearchBy As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LayoutControlItem21 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtRevision As ButtonEdit
    Friend WithEvents LayoutControlItem10 As LayoutControlItem
    Friend WithEvents HyperLinkEditAttachment As HyperLinkEdit
    Friend WithEvents HyperLinkAddMoreInfo As HyperLinkEdit
    Friend WithEvents lycItemHyperLinkAddInfo As LayoutControlItem
    Friend WithEvents lycItemHyperLinkAttachment As LayoutControlItem
    Friend WithEvents gcTxnList As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewTxnList As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcTxnNo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcTSONO As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcStatus As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcTxnDateTime As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcRevTxnNo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit2 As RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemButtonEdit2 As RepositoryItemButtonEdit
    Friend WithEvents RepositoryItemDateEdit2 As RepositoryItemDateEdit
    Friend WithEvents RepositoryItemGridLookUpEdit2 As RepositoryItemGridLookUpEdit
    Friend WithEvents GridView7 As GridView
    Friend WithEvents lycItemGridTxnList As LayoutControlItem
    Friend WithEvents glkSalesInCharge As GridLookUpEdit
    Friend WithEvents GridView6 As GridView
    Friend WithEvents lycItemSalesPerson As LayoutControlItem
    Friend WithEvents dtpReserveCol9 As DateEdit
    Friend WithEvents LayoutControlItem1 As LayoutControlItem
    Friend WithEvents MemoReserveCol15 As MemoEdit
    Friend WithEvents spnReserveCol14 As SpinEdit
    Friend WithEvents spnReserveCol13 As SpinEdit
    Friend WithEvents LayoutControlItem15 As LayoutControlItem
    Friend WithEvents LayoutControlItem16 As LayoutControlItem
    Friend WithEvents LayoutControlItem17 As LayoutControlItem
End Class
