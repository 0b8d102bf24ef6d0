Partial Class XtraFrmGoodsReturn
    Inherits DevExpress.XtraEditors.XtraForm
#Region " Windows Form Designer generated code "

    Friend WithEvents GridColumn18 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents DockPanelSearch As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents sccQuotation As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents lycSearch As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents txtSearchGrnNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmdASearch As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSearch As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cboStatus As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents glkSearchSupplier As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridView4 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lycitemSearchCust As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycItemSearchStatus As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycItembtnSearch As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycItemBtnASearch As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycItemSearchPO As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycListing As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents EmptySpaceItem7 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem28 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup5 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup6 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup7 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lycMain As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents cmdMultiScan As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents MemoRemark As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents txtFaxNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ChkShipSameBill As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblLine As DevExpress.XtraEditors.LabelControl
    Friend WithEvents glkSerial As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridView5 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents cmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents dtTxnDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents txtStatus As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtTxnNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtPoNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents MemoAddress As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents txtSuppTelNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents spnReserveCol12 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents spnReserveCol11 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents dtpReserveCol10 As DevExpress.XtraEditors.DateEdit
    Friend WithEvents txtReserveCol8 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtReserveCol7 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtReserveCol6 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtReserveCol5 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmdEditColName As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtReserveCol4 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtReserveCol3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtReserveCol2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtReserveCol1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmdConfirm As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdVoid As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager


#End Region

End Class
