Partial Class XtraUserctrlGC
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents cbRange As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents cmdSuppFilter As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdAreaFilter As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cboArea As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents cmdTxnNoFilter As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cboEventCode As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents cmdLctFilter As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cboCommon As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents cmdSrNoFilter As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cboTxnNo As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridLookUpEdit1View As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents radGroup As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents cboLctCode As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents cboSerialNo As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents cboSuppCust As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents txtDay As DevExpress.XtraEditors.TextEdit
    Friend WithEvents monthEdit As DevExpress.XtraScheduler.UI.MonthEdit
    Friend WithEvents ItemLookupEdit As DevExpress.XtraEditors.GridLookUpEdit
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
End Class
