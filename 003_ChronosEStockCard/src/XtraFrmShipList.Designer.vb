Imports DevExpress.XtraEditors.Repository

Partial Public Class XtraFrmShipList
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents DockPanelLeft As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycMain As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents txtFaxNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ChkShipSameBill As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblLine As DevExpress.XtraEditors.LabelControl
    Friend WithEvents MemoRemark As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents cmdConvertTo As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents dtTxnDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents txtStatus As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtTxnNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents glkCurrency As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents txtSoNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtCustPo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents MemoBillto As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents txtCustTelNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents glkPaymentTerm As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents spnReserveCol11 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtReserveCol8 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtReserveCol7 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtReserveCol6 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtReserveCol5 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmdEditColName As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtReserveCol4 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtReserveCol3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtReserveCol2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmdConfirm As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdVoid As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdCustomerFilter As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
    Private WithEvents cmdShowCustForm As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cboAttentionTo As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cmdPrint As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents glkCustomer As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridLookUpEdit1View As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gc As DevExpress.XtraGrid.GridControl
    Friend WithEvents gv As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcDelDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcPackageNo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcTransport As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Repcheck As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepcmdDelete As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepDate As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents RepUOM As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents RepositoryItemGridLookUpEdit1View As DevExpress.XtraGrid.Views.Grid.GridView

End Class
