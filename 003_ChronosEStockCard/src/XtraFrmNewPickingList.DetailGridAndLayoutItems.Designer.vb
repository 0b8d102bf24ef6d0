Partial Class XtraFrmNewPickingList
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents gv As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Repcheck As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepcmdDelete As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepDate As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents RepUOM As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents RepositoryItemGridLookUpEdit1View As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents lycR14 As DevExpress.XtraLayout.LayoutControlItem

    Friend WithEvents lycR13 As DevExpress.XtraLayout.LayoutControlItem

    Friend WithEvents lycR12 As DevExpress.XtraLayout.LayoutControlItem

    Friend WithEvents lycR7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycR6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycR5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycR4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycR3 As DevExpress.XtraLayout.LayoutControlItem

    Friend WithEvents lycR2 As DevExpress.XtraLayout.LayoutControlItem

    Friend WithEvents lycR1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LycSetGridColumnName As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycR8 As DevExpress.XtraLayout.LayoutControlItem

    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lycClear As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycPrint As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycPickConfirm As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycSaveLock As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycCustName As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem27 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem31 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem8 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem32 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem34 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem26 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem36 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem29 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem38 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycVoid As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycConvertTo As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycClose As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem37 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem43 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem44 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem45 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycItemMemoRemark As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycAutoPick As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents BarAndDockingController1 As DevExpress.XtraBars.BarAndDockingController
    Friend WithEvents sccQuotation As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents lycSearch As DevExpress.XtraLayout.LayoutControl
End Class
