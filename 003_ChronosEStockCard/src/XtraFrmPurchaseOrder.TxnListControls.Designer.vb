Imports DevExpress
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.DXErrorProvider
Partial Class XtraFrmPurchaseOrder
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem27 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LycPaymentTerm As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem8 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem32 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem34 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem26 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem36 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem29 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem38 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycNetAmount As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem23 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem6 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem11 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem40 As XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem37 As XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem43 As XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem44 As XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem45 As XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem46 As XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem11 As XtraLayout.LayoutControlItem
    Friend WithEvents gcSuppPartNo As XtraGrid.Columns.GridColumn
    Friend WithEvents gcReceivedQty As XtraGrid.Columns.GridColumn
    Friend WithEvents EmptySpaceItem4 As XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem5 As XtraLayout.EmptySpaceItem
    Friend WithEvents cmbSearchBy As XtraEditors.ComboBoxEdit
    Friend WithEvents lycItemSearchBy As XtraLayout.LayoutControlItem
    Friend WithEvents gcTxnList As XtraGrid.GridControl
    Friend WithEvents GridViewTxnList As XtraGrid.Views.Grid.GridView
    Friend WithEvents gcTxnNo As XtraGrid.Columns.GridColumn
    Friend WithEvents gcTSONO As XtraGrid.Columns.GridColumn
    Friend WithEvents gcStatus As XtraGrid.Columns.GridColumn
    Friend WithEvents gcTxnDateTime As XtraGrid.Columns.GridColumn
    Friend WithEvents gcRevTxnNo As XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit2 As XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemButtonEdit2 As XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepositoryItemDateEdit2 As XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents RepositoryItemGridLookUpEdit2 As XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents GridView7 As XtraGrid.Views.Grid.GridView
    Friend WithEvents lycItemGridTxnList As XtraLayout.LayoutControlItem
    Friend WithEvents HyperLinkAddMoreInfo As DevExpress.XtraEditors.HyperLinkEdit
    Friend WithEvents lycItemHyperLinkAddInfo As XtraLayout.LayoutControlItem
    Friend WithEvents glkShipTerm As XtraEditors.GridLookUpEdit
    Friend WithEvents GridView6 As XtraGrid.Views.Grid.GridView
    Friend WithEvents glkShipMethod As XtraEditors.GridLookUpEdit
    Friend WithEvents GridView3 As XtraGrid.Views.Grid.GridView
    Friend WithEvents glkCostCenter As XtraEditors.GridLookUpEdit
    Friend WithEvents GridView2 As XtraGrid.Views.Grid.GridView
End Class
