<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XtraFrmCashSalesOrder
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents LayoutControlItem28 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem7 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlGroup4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup5 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup6 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents GridColumn18 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents NavGroupSearch As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents NavBarGroupControlContainer1 As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents cboItemCode As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridView6 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents cmdItemFilter As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents NavBarControl1 As DevExpress.XtraNavBar.NavBarControl
    Friend WithEvents NavBarGroup1 As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents NavBarGroupControlContainer2 As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdAddItem As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GridLookUpEdit1 As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents NavBarGroupControlContainer3 As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SimpleButton3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton4 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdViewQuote As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewTxn As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumnTxnNo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnDateTime As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnTxnStatus As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemButtonEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepositoryItemDateEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents RepositoryItemGridLookUpEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents GridView4 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents cmdCopySO As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents NavGroupTxn As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents GridView8 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn15 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn16 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn17 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemButtonEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepositoryItemDateEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents RepositoryItemGridLookUpEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents GridView9 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlItem36 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents dtTxnDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lycMain As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents txtFaxNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ChkShipSameBill As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblline As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtLessDeposit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtDeliveryCharges As DevExpress.XtraEditors.TextEdit
    Friend WithEvents MemoRemark As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents dtpReqDelivery As DevExpress.XtraEditors.DateEdit
    Friend WithEvents glkServices As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridView5 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents cmdDup As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdMultipleItem As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents glkItem As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridView10 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents txtStatus As DevExpress.XtraEditors.TextEdit
    Friend WithEvents glkCurrency As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents txtTxnNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtCustPo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents MemoBilLTo As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents txtCustTelNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents glkPaymentTerm As DevExpress.XtraEditors.LookUpEdit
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
    Friend WithEvents cmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdCustomerFilter As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtNetAmount As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cboAttentionTo As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cmdPrint As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents glkCustomer As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridLookUpEdit1View As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents cmdClear As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lycR14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycR13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycR12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycR8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycR7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycR6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycR5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycR4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycR3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycR2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycR1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem24 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem42 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem39 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycCustName As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem27 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LycPaymentTerm As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem31 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem8 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem32 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem34 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem26 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem29 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem38 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents lycNetAmount As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem23 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem6 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem25 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem41 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem37 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem43 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem44 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem45 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup8 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup9 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents DockPanelLeft As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents LayoutControlItem30 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents sccQuotation As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents lycSearch As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents cmdASearch As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSearch As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cboStatus As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents glkSearchCustomer As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lycitemSearchCust As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycItemSearchStatus As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycItembtnSearch As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycItemBtnASearch As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycListing As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup7 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents BarAndDockingController1 As DevExpress.XtraBars.BarAndDockingController
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents glkCashNo As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridLookUpEdit2View As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlItem46 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdMultipleServices As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtRevision As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LayoutControlItem48 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmbSearchBy As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents HyperLinkAddMoreInfo As DevExpress.XtraEditors.HyperLinkEdit
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents HyperLinkEditAttachment As DevExpress.XtraEditors.HyperLinkEdit
    Friend WithEvents LayoutControlItem22 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents gcTxnList As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewTxnList As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcTxnNo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcStatus As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcTxnDateTime As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcRevTxnNo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemButtonEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepositoryItemDateEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents RepositoryItemGridLookUpEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents GridView7 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents gc As DevExpress.XtraGrid.GridControl
    Friend WithEvents gv As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcDelete As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepcmdDelete As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents gcItem As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcItemDesc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcItemUOM As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepUOM As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents RepositoryItemGridLookUpEdit1View As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcQty As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcItemPrice As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcDiscount As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcLineTotal As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcDeliveryQty As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcReserveCol1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcReserveCol2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcReserveCol3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcReserveCol4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcReserveCol5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents dtpReserveCol9 As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LayoutControlItem35 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents spnReserveCol14 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents spnReserveCol13 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LayoutControlItem47 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem49 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents glkSalesInCharge As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridView11 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents glkTaxScheme As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridView3 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlItem21 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem33 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents glkPriceScheme As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridView12 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents lycItemPriceScheme As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents MemoReserveCol15 As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents LayoutControlItem20 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents gcLocalLineTotal As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcFromCurr As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcToCurr As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcRatio As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcTaxScheme As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gctaxAmount As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents txtTxnTaxAmount As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lycTxnTaxAmount As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents RepTaxScheme As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents RepositoryItemGridLookUpEdit4View As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcIdx As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdSaveConfirm As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem40 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem9 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents RepTextEdit As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents EmptySpaceItem10 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem11 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents gcItemType As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcMoreDesc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepMoreDesc As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents cmdEditDoc As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lycEditDoc As DevExpress.XtraLayout.LayoutControlItem

    Private m_dsCustomer As System.Data.DataSet
    Private m_dsItem As System.Data.DataSet
    Public m_dsCashSalesOrderDetail As System.Data.DataSet
    Private m_dsServices As System.Data.DataSet
    Private m_dsCurrency As System.Data.DataSet
    Private m_dsPaymentTerm As System.Data.DataSet
    Private m_dsTaxScheme As System.Data.DataSet
    Private m_dsPriceScheme As System.Data.DataSet
    Private m_dsSalesPerson As System.Data.DataSet
    Private m_TxnIdx As Integer
    Private m_TxnNo As String
    Private m_CustomerIdx As Integer
    Private m_CustomerCode As String
    Private m_TxnStatus As String
    Private m_dtLineItems As System.Data.DataTable
    Private m_ConvertFromInfo As SalesModuleConvertToInfo
    Private m_AdvancedSearchResult As clsResultAdvancedSearchSales
    Public m_InitScreenInfo As InitScreenInfo
    Private m_dsUOM As System.Data.DataSet
    Private m_dsTxnList As System.Data.DataSet
    Private m_CashSalesOrder As clsNewCashSalesOrder
    Private m_CustomLabels As System.Collections.ArrayList
    Private m_ConvertToInfo As SalesModuleConvertToInfo
    Private m_RevisionNo As Integer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.cmdShowCustForm = New DevExpress.XtraEditors.SimpleButton
        Me.LayoutControlItem28 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem7 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlGroup6 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.GridColumn18 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.NavGroupSearch = New DevExpress.XtraNavBar.NavBarGroup
        Me.NavBarGroupControlContainer1 = New DevExpress.XtraNavBar.NavBarGroupControlContainer
        Me.cboItemCode = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView6 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.cmdItemFilter = New DevExpress.XtraEditors.SimpleButton
        Me.NavBarControl1 = New DevExpress.XtraNavBar.NavBarControl
        Me.NavBarGroup1 = New DevExpress.XtraNavBar.NavBarGroup
        Me.NavBarGroupControlContainer2 = New DevExpress.XtraNavBar.NavBarGroupControlContainer
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl
        Me.cmdAddItem = New DevExpress.XtraEditors.SimpleButton
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton
        Me.GridLookUpEdit1 = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.NavBarGroupControlContainer3 = New DevExpress.XtraNavBar.NavBarGroupControlContainer
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl
        Me.SimpleButton3 = New DevExpress.XtraEditors.SimpleButton
        Me.SimpleButton4 = New DevExpress.XtraEditors.SimpleButton
        Me.cmdViewQuote = New DevExpress.XtraEditors.SimpleButton
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl
        Me.GridViewTxn = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.GridColumnTxnNo = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumnDateTime = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumnTxnStatus = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.RepositoryItemButtonEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Me.RepositoryItemDateEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
        Me.RepositoryItemGridLookUpEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
        Me.GridView4 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.cmdCopySO = New DevExpress.XtraEditors.SimpleButton
        Me.NavGroupTxn = New DevExpress.XtraNavBar.NavBarGroup
        Me.GridView8 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn17 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepositoryItemCheckEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.RepositoryItemButtonEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Me.RepositoryItemDateEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
        Me.RepositoryItemGridLookUpEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
        Me.GridView9 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.LayoutControlItem36 = New DevExpress.XtraLayout.LayoutControlItem
        Me.dtTxnDate = New DevExpress.XtraEditors.DateEdit
        Me.lycMain = New DevExpress.XtraLayout.LayoutControl
        Me.txtFaxNo = New DevExpress.XtraEditors.TextEdit
        Me.ChkShipSameBill = New DevExpress.XtraEditors.CheckEdit
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl
        Me.lblline = New DevExpress.XtraEditors.LabelControl
        Me.txtLessDeposit = New DevExpress.XtraEditors.TextEdit
        Me.txtDeliveryCharges = New DevExpress.XtraEditors.TextEdit
        Me.MemoRemark = New DevExpress.XtraEditors.MemoEdit
        Me.dtpReqDelivery = New DevExpress.XtraEditors.DateEdit
        Me.glkServices = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView5 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.cmdDup = New DevExpress.XtraEditors.SimpleButton
        Me.cmdMultipleItem = New DevExpress.XtraEditors.SimpleButton
        Me.glkItem = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView10 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.txtStatus = New DevExpress.XtraEditors.TextEdit
        Me.glkCurrency = New DevExpress.XtraEditors.LookUpEdit
        Me.txtTxnNo = New DevExpress.XtraEditors.TextEdit
        Me.txtCustPo = New DevExpress.XtraEditors.TextEdit
        Me.MemoBilLTo = New DevExpress.XtraEditors.MemoEdit
        Me.txtCustTelNo = New DevExpress.XtraEditors.TextEdit
        Me.glkPaymentTerm = New DevExpress.XtraEditors.LookUpEdit
        Me.spnReserveCol12 = New DevExpress.XtraEditors.SpinEdit
        Me.spnReserveCol11 = New DevExpress.XtraEditors.SpinEdit
        Me.dtpReserveCol10 = New DevExpress.XtraEditors.DateEdit
        Me.txtReserveCol8 = New DevExpress.XtraEditors.TextEdit
        Me.txtReserveCol7 = New DevExpress.XtraEditors.TextEdit
        Me.txtReserveCol6 = New DevExpress.XtraEditors.TextEdit
        Me.txtReserveCol5 = New DevExpress.XtraEditors.TextEdit
        Me.cmdEditColName = New DevExpress.XtraEditors.SimpleButton
        Me.txtReserveCol4 = New DevExpress.XtraEditors.TextEdit
        Me.txtReserveCol3 = New DevExpress.XtraEditors.TextEdit
        Me.txtReserveCol2 = New DevExpress.XtraEditors.TextEdit
        Me.txtReserveCol1 = New DevExpress.XtraEditors.TextEdit
        Me.cmdConfirm = New DevExpress.XtraEditors.SimpleButton
        Me.cmdVoid = New DevExpress.XtraEditors.SimpleButton
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton
        Me.cmdCustomerFilter = New DevExpress.XtraEditors.SimpleButton
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton
        Me.txtNetAmount = New DevExpress.XtraEditors.TextEdit
        Me.cboAttentionTo = New DevExpress.XtraEditors.ComboBoxEdit
        Me.cmdPrint = New DevExpress.XtraEditors.SimpleButton
        Me.glkCustomer = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.cmdClear = New DevExpress.XtraEditors.SimpleButton
        Me.lycR14 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycR13 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycR12 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycR8 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycR7 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycR6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycR5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycR4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycR3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycR2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycR1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem24 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem42 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem39 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycCustName = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem27 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LycPaymentTerm = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem31 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem8 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem32 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem34 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem26 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem29 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem38 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.lycNetAmount = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem23 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem25 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem41 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem37 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem43 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem44 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem45 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlGroup8 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup9 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanelLeft = New DevExpress.XtraBars.Docking.DockPanel
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer
        Me.LayoutControlItem30 = New DevExpress.XtraLayout.LayoutControlItem
        Me.sccQuotation = New DevExpress.XtraEditors.SplitContainerControl
        Me.lycSearch = New DevExpress.XtraLayout.LayoutControl
        Me.cmdASearch = New DevExpress.XtraEditors.SimpleButton
        Me.cmdSearch = New DevExpress.XtraEditors.SimpleButton
        Me.cboStatus = New DevExpress.XtraEditors.ComboBoxEdit
        Me.glkSearchCustomer = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.lycitemSearchCust = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycItemSearchStatus = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycItembtnSearch = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycItemBtnASearch = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycListing = New DevExpress.XtraLayout.LayoutControl
        Me.LayoutControlGroup7 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.BarAndDockingController1 = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.glkCashNo = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridLookUpEdit2View = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.LayoutControlItem46 = New DevExpress.XtraLayout.LayoutControlItem
        Me.cmdMultipleServices = New DevExpress.XtraEditors.SimpleButton
        Me.txtRevision = New DevExpress.XtraEditors.ButtonEdit
        Me.LayoutControlItem48 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem
        Me.cmbSearchBy = New DevExpress.XtraEditors.ComboBoxEdit
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem
        Me.HyperLinkAddMoreInfo = New DevExpress.XtraEditors.HyperLinkEdit
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.HyperLinkEditAttachment = New DevExpress.XtraEditors.HyperLinkEdit
        Me.LayoutControlItem22 = New DevExpress.XtraLayout.LayoutControlItem
        Me.gcTxnList = New DevExpress.XtraGrid.GridControl
        Me.GridViewTxnList = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.gcTxnNo = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcStatus = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcTxnDateTime = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcRevTxnNo = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepositoryItemCheckEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.RepositoryItemButtonEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Me.RepositoryItemDateEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
        Me.RepositoryItemGridLookUpEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
        Me.GridView7 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem
        Me.gc = New DevExpress.XtraGrid.GridControl
        Me.gv = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.gcDelete = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepcmdDelete = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Me.gcItem = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcItemDesc = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcItemUOM = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepUOM = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
        Me.RepositoryItemGridLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.gcQty = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcItemPrice = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcDiscount = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcLineTotal = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcDeliveryQty = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcReserveCol1 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcReserveCol2 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcReserveCol3 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcReserveCol4 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcReserveCol5 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.dtpReserveCol9 = New DevExpress.XtraEditors.DateEdit
        Me.LayoutControlItem35 = New DevExpress.XtraLayout.LayoutControlItem
        Me.spnReserveCol14 = New DevExpress.XtraEditors.SpinEdit
        Me.spnReserveCol13 = New DevExpress.XtraEditors.SpinEdit
        Me.LayoutControlItem47 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem49 = New DevExpress.XtraLayout.LayoutControlItem
        Me.glkSalesInCharge = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView11 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.glkTaxScheme = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem33 = New DevExpress.XtraLayout.LayoutControlItem
        Me.glkPriceScheme = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView12 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.lycItemPriceScheme = New DevExpress.XtraLayout.LayoutControlItem
        Me.MemoReserveCol15 = New DevExpress.XtraEditors.MemoEdit
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem
        Me.gcLocalLineTotal = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcFromCurr = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcToCurr = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcRatio = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcTaxScheme = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gctaxAmount = New DevExpress.XtraGrid.Columns.GridColumn
        Me.txtTxnTaxAmount = New DevExpress.XtraEditors.TextEdit
        Me.lycTxnTaxAmount = New DevExpress.XtraLayout.LayoutControlItem
        Me.RepTaxScheme = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
        Me.RepositoryItemGridLookUpEdit4View = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.gcIdx = New DevExpress.XtraGrid.Columns.GridColumn
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.cmdSaveConfirm = New DevExpress.XtraEditors.SimpleButton
        Me.LayoutControlItem40 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem9 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.RepTextEdit = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.EmptySpaceItem10 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem11 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.gcItemType = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcMoreDesc = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepMoreDesc = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Me.cmdEditDoc = New DevExpress.XtraEditors.SimpleButton
        Me.lycEditDoc = New DevExpress.XtraLayout.LayoutControlItem
        '
        'BarAndDockingController1
        '
        Me.BarAndDockingController1.PaintStyleName = "Skin"
        '
        'DockManager1
        '
        Me.DockManager1.Controller = Me.BarAndDockingController1
        Me.DockManager1.Form = Me
        Me.DockManager1.RootPanels.AddRange(New DevExpress.XtraBars.Docking.DockPanel() {Me.DockPanelLeft})
        '
        'DockPanelLeft
        '
        Me.DockPanelLeft.Controls.Add(Me.DockPanel1_Container)
        Me.DockPanelLeft.Dock = DevExpress.XtraBars.Docking.DockingStyle.Left
        Me.DockPanelLeft.Name = "DockPanelLeft"
        Me.DockPanelLeft.Options.ShowCloseButton = False
        Me.DockPanelLeft.Size = New System.Drawing.Size(260, 600)
        Me.DockPanelLeft.Text = "Cash Sales List"
        '
        'DockPanel1_Container
        '
        Me.DockPanel1_Container.Controls.Add(Me.sccQuotation)
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        '
        'sccQuotation
        '
        Me.sccQuotation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sccQuotation.Horizontal = False
        Me.sccQuotation.Name = "sccQuotation"
        Me.sccQuotation.Panel1.Controls.Add(Me.lycSearch)
        Me.sccQuotation.Panel2.Controls.Add(Me.lycListing)
        Me.sccQuotation.SplitterPosition = 190
        '
        'lycSearch
        '
        Me.lycSearch.Controls.Add(Me.cmbSearchBy)
        Me.lycSearch.Controls.Add(Me.glkCashNo)
        Me.lycSearch.Controls.Add(Me.glkSearchCustomer)
        Me.lycSearch.Controls.Add(Me.cboStatus)
        Me.lycSearch.Controls.Add(Me.cmdSearch)
        Me.lycSearch.Controls.Add(Me.cmdASearch)
        Me.lycSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lycSearch.Name = "lycSearch"
        Me.lycSearch.Root = Me.LayoutControlGroup3
        Dim lyItemcmbSearchBy As New DevExpress.XtraLayout.LayoutControlItem
        Dim lyItemglkCashNo As New DevExpress.XtraLayout.LayoutControlItem
        lyItemcmbSearchBy.Control = Me.cmbSearchBy
        lyItemcmbSearchBy.Location = New System.Drawing.Point(0, 0)
        lyItemcmbSearchBy.Name = "lyItemcmbSearchBy"
        lyItemcmbSearchBy.Size = New System.Drawing.Size(380, 24)
        lyItemcmbSearchBy.Text = "Search By"
        lyItemglkCashNo.Control = Me.glkCashNo
        lyItemglkCashNo.Location = New System.Drawing.Point(380, 0)
        lyItemglkCashNo.Name = "lyItemglkCashNo"
        lyItemglkCashNo.Size = New System.Drawing.Size(380, 24)
        lyItemglkCashNo.Text = "Cash Sales No"
        Me.lycitemSearchCust.Control = Me.glkSearchCustomer
        Me.lycitemSearchCust.Location = New System.Drawing.Point(0, 24)
        Me.lycitemSearchCust.Name = "lycitemSearchCust"
        Me.lycitemSearchCust.Size = New System.Drawing.Size(380, 24)
        Me.lycitemSearchCust.Text = "Customer"
        Me.lycItemSearchStatus.Control = Me.cboStatus
        Me.lycItemSearchStatus.Location = New System.Drawing.Point(380, 24)
        Me.lycItemSearchStatus.Name = "lycItemSearchStatus"
        Me.lycItemSearchStatus.Size = New System.Drawing.Size(380, 24)
        Me.lycItemSearchStatus.Text = "Status"
        Me.lycItembtnSearch.Control = Me.cmdSearch
        Me.lycItembtnSearch.Location = New System.Drawing.Point(0, 48)
        Me.lycItembtnSearch.Name = "lycItembtnSearch"
        Me.lycItembtnSearch.Size = New System.Drawing.Size(120, 26)
        Me.lycItembtnSearch.TextVisible = False
        Me.lycItemBtnASearch.Control = Me.cmdASearch
        Me.lycItemBtnASearch.Location = New System.Drawing.Point(120, 48)
        Me.lycItemBtnASearch.Name = "lycItemBtnASearch"
        Me.lycItemBtnASearch.Size = New System.Drawing.Size(120, 26)
        Me.lycItemBtnASearch.TextVisible = False
        Me.LayoutControlGroup3.GroupBordersVisible = False
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {lyItemcmbSearchBy, lyItemglkCashNo, Me.lycitemSearchCust, Me.lycItemSearchStatus, Me.lycItembtnSearch, Me.lycItemBtnASearch})
        Me.LayoutControlGroup3.Name = "Root"
        Me.LayoutControlGroup3.TextVisible = False
        '
        'lycListing
        '
        Me.lycListing.Controls.Add(Me.gcTxnList)
        Me.lycListing.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lycListing.Name = "lycListing"
        Me.lycListing.Root = Me.LayoutControlGroup7
        Dim lyItemgcTxnList As New DevExpress.XtraLayout.LayoutControlItem
        lyItemgcTxnList.Control = Me.gcTxnList
        lyItemgcTxnList.Location = New System.Drawing.Point(0, 0)
        lyItemgcTxnList.Name = "lyItemgcTxnList"
        lyItemgcTxnList.Size = New System.Drawing.Size(760, 300)
        lyItemgcTxnList.TextVisible = False
        Me.LayoutControlGroup7.GroupBordersVisible = False
        Me.LayoutControlGroup7.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {lyItemgcTxnList})
        Me.LayoutControlGroup7.Name = "Root"
        Me.LayoutControlGroup7.TextVisible = False
        '
        'lycMain
        '
        Me.lycMain.Controls.Add(Me.cmdShowCustForm)
        Me.lycMain.Controls.Add(Me.dtTxnDate)
        Me.lycMain.Controls.Add(Me.txtFaxNo)
        Me.lycMain.Controls.Add(Me.ChkShipSameBill)
        Me.lycMain.Controls.Add(Me.lblline)
        Me.lycMain.Controls.Add(Me.txtLessDeposit)
        Me.lycMain.Controls.Add(Me.txtDeliveryCharges)
        Me.lycMain.Controls.Add(Me.MemoRemark)
        Me.lycMain.Controls.Add(Me.dtpReqDelivery)
        Me.lycMain.Controls.Add(Me.glkServices)
        Me.lycMain.Controls.Add(Me.cmdDup)
        Me.lycMain.Controls.Add(Me.cmdMultipleItem)
        Me.lycMain.Controls.Add(Me.glkItem)
        Me.lycMain.Controls.Add(Me.txtStatus)
        Me.lycMain.Controls.Add(Me.glkCurrency)
        Me.lycMain.Controls.Add(Me.txtTxnNo)
        Me.lycMain.Controls.Add(Me.txtCustPo)
        Me.lycMain.Controls.Add(Me.MemoBilLTo)
        Me.lycMain.Controls.Add(Me.txtCustTelNo)
        Me.lycMain.Controls.Add(Me.glkPaymentTerm)
        Me.lycMain.Controls.Add(Me.spnReserveCol12)
        Me.lycMain.Controls.Add(Me.spnReserveCol11)
        Me.lycMain.Controls.Add(Me.dtpReserveCol10)
        Me.lycMain.Controls.Add(Me.txtReserveCol8)
        Me.lycMain.Controls.Add(Me.txtReserveCol7)
        Me.lycMain.Controls.Add(Me.txtReserveCol6)
        Me.lycMain.Controls.Add(Me.txtReserveCol5)
        Me.lycMain.Controls.Add(Me.cmdEditColName)
        Me.lycMain.Controls.Add(Me.txtReserveCol4)
        Me.lycMain.Controls.Add(Me.txtReserveCol3)
        Me.lycMain.Controls.Add(Me.txtReserveCol2)
        Me.lycMain.Controls.Add(Me.txtReserveCol1)
        Me.lycMain.Controls.Add(Me.cmdConfirm)
        Me.lycMain.Controls.Add(Me.cmdVoid)
        Me.lycMain.Controls.Add(Me.cmdSave)
        Me.lycMain.Controls.Add(Me.cmdCustomerFilter)
        Me.lycMain.Controls.Add(Me.cmdClose)
        Me.lycMain.Controls.Add(Me.txtNetAmount)
        Me.lycMain.Controls.Add(Me.cboAttentionTo)
        Me.lycMain.Controls.Add(Me.cmdPrint)
        Me.lycMain.Controls.Add(Me.glkCustomer)
        Me.lycMain.Controls.Add(Me.cmdClear)
        Me.lycMain.Controls.Add(Me.cmdMultipleServices)
        Me.lycMain.Controls.Add(Me.txtRevision)
        Me.lycMain.Controls.Add(Me.HyperLinkAddMoreInfo)
        Me.lycMain.Controls.Add(Me.HyperLinkEditAttachment)
        Me.lycMain.Controls.Add(Me.gc)
        Me.lycMain.Controls.Add(Me.dtpReserveCol9)
        Me.lycMain.Controls.Add(Me.spnReserveCol14)
        Me.lycMain.Controls.Add(Me.spnReserveCol13)
        Me.lycMain.Controls.Add(Me.glkSalesInCharge)
        Me.lycMain.Controls.Add(Me.glkTaxScheme)
        Me.lycMain.Controls.Add(Me.glkPriceScheme)
        Me.lycMain.Controls.Add(Me.MemoReserveCol15)
        Me.lycMain.Controls.Add(Me.txtTxnTaxAmount)
        Me.lycMain.Controls.Add(Me.cmdSaveConfirm)
        Me.lycMain.Controls.Add(Me.cmdEditDoc)
        Me.lycMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lycMain.Name = "lycMain"
        Me.lycMain.Root = Me.LayoutControlGroup1
        Me.LayoutControlItem36.Control = Me.dtTxnDate
        Me.LayoutControlItem36.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem36.Name = "LayoutControlItem36"
        Me.LayoutControlItem36.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem36.Text = "Date"
        Me.LayoutControlItem1.Control = Me.txtFaxNo
        Me.LayoutControlItem1.Location = New System.Drawing.Point(380, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem1.Text = "Fax No"
        Me.LayoutControlItem24.Control = Me.ChkShipSameBill
        Me.LayoutControlItem24.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem24.Name = "LayoutControlItem24"
        Me.LayoutControlItem24.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem24.TextVisible = False
        Me.LayoutControlItem13.Control = Me.lblline
        Me.LayoutControlItem13.Location = New System.Drawing.Point(380, 24)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem13.TextVisible = False
        Me.LayoutControlItem42.Control = Me.txtLessDeposit
        Me.LayoutControlItem42.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem42.Name = "LayoutControlItem42"
        Me.LayoutControlItem42.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem42.Text = "Less Deposit"
        Me.LayoutControlItem12.Control = Me.txtDeliveryCharges
        Me.LayoutControlItem12.Location = New System.Drawing.Point(380, 48)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem12.Text = "Delivery Charges"
        Me.LayoutControlItem39.Control = Me.MemoRemark
        Me.LayoutControlItem39.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem39.Name = "LayoutControlItem39"
        Me.LayoutControlItem39.Size = New System.Drawing.Size(760, 60)
        Me.LayoutControlItem39.Text = "Remarks"
        Me.LayoutControlItem7.Control = Me.dtpReqDelivery
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 132)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem7.Text = "Request Delivery"
        Me.LayoutControlItem14.Control = Me.glkServices
        Me.LayoutControlItem14.Location = New System.Drawing.Point(380, 132)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem14.Text = "Services"
        Me.LayoutControlItem32.Control = Me.glkItem
        Me.LayoutControlItem32.Location = New System.Drawing.Point(0, 156)
        Me.LayoutControlItem32.Name = "LayoutControlItem32"
        Me.LayoutControlItem32.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem32.Text = "Item"
        Me.LayoutControlItem34.Control = Me.txtStatus
        Me.LayoutControlItem34.Location = New System.Drawing.Point(380, 156)
        Me.LayoutControlItem34.Name = "LayoutControlItem34"
        Me.LayoutControlItem34.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem34.Text = "Status"
        Me.LayoutControlItem26.Control = Me.glkCurrency
        Me.LayoutControlItem26.Location = New System.Drawing.Point(0, 180)
        Me.LayoutControlItem26.Name = "LayoutControlItem26"
        Me.LayoutControlItem26.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem26.Text = "Selling Currency"
        Me.LayoutControlItem29.Control = Me.txtTxnNo
        Me.LayoutControlItem29.Location = New System.Drawing.Point(380, 180)
        Me.LayoutControlItem29.Name = "LayoutControlItem29"
        Me.LayoutControlItem29.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem29.Text = "Cash Sales No"
        Me.LayoutControlItem38.Control = Me.txtCustPo
        Me.LayoutControlItem38.Location = New System.Drawing.Point(0, 204)
        Me.LayoutControlItem38.Name = "LayoutControlItem38"
        Me.LayoutControlItem38.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem38.Text = "Customer PO"
        Me.LayoutControlItem18.Control = Me.MemoBilLTo
        Me.LayoutControlItem18.Location = New System.Drawing.Point(0, 228)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Size = New System.Drawing.Size(760, 60)
        Me.LayoutControlItem18.Text = "Bill To"
        Me.LayoutControlItem19.Control = Me.txtCustTelNo
        Me.LayoutControlItem19.Location = New System.Drawing.Point(0, 288)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem19.Text = "Tel No"
        Me.LycPaymentTerm.Control = Me.glkPaymentTerm
        Me.LycPaymentTerm.Location = New System.Drawing.Point(380, 288)
        Me.LycPaymentTerm.Name = "LycPaymentTerm"
        Me.LycPaymentTerm.Size = New System.Drawing.Size(380, 24)
        Me.LycPaymentTerm.Text = "Payment Term"
        Me.lycR14.Control = Me.spnReserveCol12
        Me.lycR14.Location = New System.Drawing.Point(0, 312)
        Me.lycR14.Name = "lycR14"
        Me.lycR14.Size = New System.Drawing.Size(380, 24)
        Me.lycR14.Text = "Reserve Col 12"
        Me.lycR13.Control = Me.spnReserveCol11
        Me.lycR13.Location = New System.Drawing.Point(380, 312)
        Me.lycR13.Name = "lycR13"
        Me.lycR13.Size = New System.Drawing.Size(380, 24)
        Me.lycR13.Text = "Reserve Col 11"
        Me.lycR12.Control = Me.dtpReserveCol10
        Me.lycR12.Location = New System.Drawing.Point(0, 336)
        Me.lycR12.Name = "lycR12"
        Me.lycR12.Size = New System.Drawing.Size(380, 24)
        Me.lycR12.Text = "Reserve Col 10"
        Me.lycR8.Control = Me.txtReserveCol8
        Me.lycR8.Location = New System.Drawing.Point(380, 336)
        Me.lycR8.Name = "lycR8"
        Me.lycR8.Size = New System.Drawing.Size(380, 24)
        Me.lycR8.Text = "Reserve Col 8"
        Me.lycR7.Control = Me.txtReserveCol7
        Me.lycR7.Location = New System.Drawing.Point(0, 360)
        Me.lycR7.Name = "lycR7"
        Me.lycR7.Size = New System.Drawing.Size(380, 24)
        Me.lycR7.Text = "Reserve Col 7"
        Me.lycR6.Control = Me.txtReserveCol6
        Me.lycR6.Location = New System.Drawing.Point(380, 360)
        Me.lycR6.Name = "lycR6"
        Me.lycR6.Size = New System.Drawing.Size(380, 24)
        Me.lycR6.Text = "Reserve Col 6"
        Me.lycR5.Control = Me.txtReserveCol5
        Me.lycR5.Location = New System.Drawing.Point(0, 384)
        Me.lycR5.Name = "lycR5"
        Me.lycR5.Size = New System.Drawing.Size(380, 24)
        Me.lycR5.Text = "Reserve Col 5"
        Me.lycR4.Control = Me.txtReserveCol4
        Me.lycR4.Location = New System.Drawing.Point(380, 384)
        Me.lycR4.Name = "lycR4"
        Me.lycR4.Size = New System.Drawing.Size(380, 24)
        Me.lycR4.Text = "Reserve Col 4"
        Me.lycR3.Control = Me.txtReserveCol3
        Me.lycR3.Location = New System.Drawing.Point(0, 408)
        Me.lycR3.Name = "lycR3"
        Me.lycR3.Size = New System.Drawing.Size(380, 24)
        Me.lycR3.Text = "Reserve Col 3"
        Me.lycR2.Control = Me.txtReserveCol2
        Me.lycR2.Location = New System.Drawing.Point(380, 408)
        Me.lycR2.Name = "lycR2"
        Me.lycR2.Size = New System.Drawing.Size(380, 24)
        Me.lycR2.Text = "Reserve Col 2"
        Me.lycR1.Control = Me.txtReserveCol1
        Me.lycR1.Location = New System.Drawing.Point(0, 432)
        Me.lycR1.Name = "lycR1"
        Me.lycR1.Size = New System.Drawing.Size(380, 24)
        Me.lycR1.Text = "Reserve Col 1"
        Me.lycNetAmount.Control = Me.txtNetAmount
        Me.lycNetAmount.Location = New System.Drawing.Point(380, 432)
        Me.lycNetAmount.Name = "lycNetAmount"
        Me.lycNetAmount.Size = New System.Drawing.Size(380, 24)
        Me.lycNetAmount.Text = "Net Amount"
        Me.LayoutControlItem43.Control = Me.cboAttentionTo
        Me.LayoutControlItem43.Location = New System.Drawing.Point(0, 456)
        Me.LayoutControlItem43.Name = "LayoutControlItem43"
        Me.LayoutControlItem43.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem43.Text = "Attention To"
        Me.lycCustName.Control = Me.glkCustomer
        Me.lycCustName.Location = New System.Drawing.Point(380, 456)
        Me.lycCustName.Name = "lycCustName"
        Me.lycCustName.Size = New System.Drawing.Size(380, 24)
        Me.lycCustName.Text = "Customer"
        Me.LayoutControlItem3.Control = Me.txtRevision
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 480)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem3.Text = "Revision"
        Me.LayoutControlItem16.Control = Me.HyperLinkAddMoreInfo
        Me.LayoutControlItem16.Location = New System.Drawing.Point(380, 480)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem16.Text = "More Info"
        Me.LayoutControlItem17.Control = Me.HyperLinkEditAttachment
        Me.LayoutControlItem17.Location = New System.Drawing.Point(0, 504)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem17.Text = "Attachment"
        Me.LayoutControlItem30.Control = Me.gc
        Me.LayoutControlItem30.Location = New System.Drawing.Point(0, 528)
        Me.LayoutControlItem30.Name = "LayoutControlItem30"
        Me.LayoutControlItem30.Size = New System.Drawing.Size(760, 300)
        Me.LayoutControlItem30.TextVisible = False
        Me.LayoutControlItem46.Control = Me.dtpReserveCol9
        Me.LayoutControlItem46.Location = New System.Drawing.Point(0, 828)
        Me.LayoutControlItem46.Name = "LayoutControlItem46"
        Me.LayoutControlItem46.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem46.Text = "Reserve Col 9"
        Me.LayoutControlItem48.Control = Me.spnReserveCol14
        Me.LayoutControlItem48.Location = New System.Drawing.Point(380, 828)
        Me.LayoutControlItem48.Name = "LayoutControlItem48"
        Me.LayoutControlItem48.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem48.Text = "Reserve Col 14"
        Me.LayoutControlItem10.Control = Me.spnReserveCol13
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 852)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem10.Text = "Reserve Col 13"
        Me.LayoutControlItem11.Control = Me.glkSalesInCharge
        Me.LayoutControlItem11.Location = New System.Drawing.Point(380, 852)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem11.Text = "Sales In Charge"
        Me.LayoutControlItem15.Control = Me.glkTaxScheme
        Me.LayoutControlItem15.Location = New System.Drawing.Point(0, 876)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem15.Text = "Tax Scheme"
        Me.lycItemPriceScheme.Control = Me.glkPriceScheme
        Me.lycItemPriceScheme.Location = New System.Drawing.Point(380, 876)
        Me.lycItemPriceScheme.Name = "lycItemPriceScheme"
        Me.lycItemPriceScheme.Size = New System.Drawing.Size(380, 24)
        Me.lycItemPriceScheme.Text = "Price Scheme"
        Me.LayoutControlItem22.Control = Me.MemoReserveCol15
        Me.LayoutControlItem22.Location = New System.Drawing.Point(0, 900)
        Me.LayoutControlItem22.Name = "LayoutControlItem22"
        Me.LayoutControlItem22.Size = New System.Drawing.Size(760, 60)
        Me.LayoutControlItem22.Text = "Reserve Col 15"
        Me.lycTxnTaxAmount.Control = Me.txtTxnTaxAmount
        Me.lycTxnTaxAmount.Location = New System.Drawing.Point(0, 960)
        Me.lycTxnTaxAmount.Name = "lycTxnTaxAmount"
        Me.lycTxnTaxAmount.Size = New System.Drawing.Size(380, 24)
        Me.lycTxnTaxAmount.Text = "Tax Amount"
        Me.LayoutControlItem28.Control = Me.cmdShowCustForm
        Me.LayoutControlItem28.Location = New System.Drawing.Point(0, 984)
        Me.LayoutControlItem28.Name = "LayoutControlItem28"
        Me.LayoutControlItem28.Size = New System.Drawing.Size(120, 26)
        Me.LayoutControlItem28.TextVisible = False
        Me.LayoutControlItem27.Control = Me.cmdDup
        Me.LayoutControlItem27.Location = New System.Drawing.Point(120, 984)
        Me.LayoutControlItem27.Name = "LayoutControlItem27"
        Me.LayoutControlItem27.Size = New System.Drawing.Size(120, 26)
        Me.LayoutControlItem27.TextVisible = False
        Me.LayoutControlItem31.Control = Me.cmdMultipleItem
        Me.LayoutControlItem31.Location = New System.Drawing.Point(240, 984)
        Me.LayoutControlItem31.Name = "LayoutControlItem31"
        Me.LayoutControlItem31.Size = New System.Drawing.Size(120, 26)
        Me.LayoutControlItem31.TextVisible = False
        Me.LayoutControlItem23.Control = Me.cmdEditColName
        Me.LayoutControlItem23.Location = New System.Drawing.Point(360, 984)
        Me.LayoutControlItem23.Name = "LayoutControlItem23"
        Me.LayoutControlItem23.Size = New System.Drawing.Size(120, 26)
        Me.LayoutControlItem23.TextVisible = False
        Me.LayoutControlItem25.Control = Me.cmdConfirm
        Me.LayoutControlItem25.Location = New System.Drawing.Point(480, 984)
        Me.LayoutControlItem25.Name = "LayoutControlItem25"
        Me.LayoutControlItem25.Size = New System.Drawing.Size(120, 26)
        Me.LayoutControlItem25.TextVisible = False
        Me.LayoutControlItem41.Control = Me.cmdVoid
        Me.LayoutControlItem41.Location = New System.Drawing.Point(600, 984)
        Me.LayoutControlItem41.Name = "LayoutControlItem41"
        Me.LayoutControlItem41.Size = New System.Drawing.Size(120, 26)
        Me.LayoutControlItem41.TextVisible = False
        Me.LayoutControlItem9.Control = Me.cmdSave
        Me.LayoutControlItem9.Location = New System.Drawing.Point(720, 984)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(120, 26)
        Me.LayoutControlItem9.TextVisible = False
        Me.LayoutControlItem5.Control = Me.cmdCustomerFilter
        Me.LayoutControlItem5.Location = New System.Drawing.Point(840, 984)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(120, 26)
        Me.LayoutControlItem5.TextVisible = False
        Me.LayoutControlItem37.Control = Me.cmdClose
        Me.LayoutControlItem37.Location = New System.Drawing.Point(960, 984)
        Me.LayoutControlItem37.Name = "LayoutControlItem37"
        Me.LayoutControlItem37.Size = New System.Drawing.Size(120, 26)
        Me.LayoutControlItem37.TextVisible = False
        Me.LayoutControlItem44.Control = Me.cmdPrint
        Me.LayoutControlItem44.Location = New System.Drawing.Point(1080, 984)
        Me.LayoutControlItem44.Name = "LayoutControlItem44"
        Me.LayoutControlItem44.Size = New System.Drawing.Size(120, 26)
        Me.LayoutControlItem44.TextVisible = False
        Me.LayoutControlItem45.Control = Me.cmdClear
        Me.LayoutControlItem45.Location = New System.Drawing.Point(1200, 984)
        Me.LayoutControlItem45.Name = "LayoutControlItem45"
        Me.LayoutControlItem45.Size = New System.Drawing.Size(120, 26)
        Me.LayoutControlItem45.TextVisible = False
        Me.LayoutControlItem2.Control = Me.cmdMultipleServices
        Me.LayoutControlItem2.Location = New System.Drawing.Point(1320, 984)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(120, 26)
        Me.LayoutControlItem2.TextVisible = False
        Me.LayoutControlItem8.Control = Me.cmdSaveConfirm
        Me.LayoutControlItem8.Location = New System.Drawing.Point(1440, 984)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(120, 26)
        Me.LayoutControlItem8.TextVisible = False
        Me.lycEditDoc.Control = Me.cmdEditDoc
        Me.lycEditDoc.Location = New System.Drawing.Point(1560, 984)
        Me.lycEditDoc.Name = "lycEditDoc"
        Me.lycEditDoc.Size = New System.Drawing.Size(120, 26)
        Me.lycEditDoc.TextVisible = False
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem36, Me.LayoutControlItem1, Me.LayoutControlItem24, Me.LayoutControlItem13, Me.LayoutControlItem42, Me.LayoutControlItem12, Me.LayoutControlItem39, Me.LayoutControlItem7, Me.LayoutControlItem14, Me.LayoutControlItem32, Me.LayoutControlItem34, Me.LayoutControlItem26, Me.LayoutControlItem29, Me.LayoutControlItem38, Me.LayoutControlItem18, Me.LayoutControlItem19, Me.LycPaymentTerm, Me.lycR14, Me.lycR13, Me.lycR12, Me.lycR8, Me.lycR7, Me.lycR6, Me.lycR5, Me.lycR4, Me.lycR3, Me.lycR2, Me.lycR1, Me.lycNetAmount, Me.LayoutControlItem43, Me.lycCustName, Me.LayoutControlItem3, Me.LayoutControlItem16, Me.LayoutControlItem17, Me.LayoutControlItem30, Me.LayoutControlItem46, Me.LayoutControlItem48, Me.LayoutControlItem10, Me.LayoutControlItem11, Me.LayoutControlItem15, Me.lycItemPriceScheme, Me.LayoutControlItem22, Me.lycTxnTaxAmount, Me.LayoutControlItem28, Me.LayoutControlItem27, Me.LayoutControlItem31, Me.LayoutControlItem23, Me.LayoutControlItem25, Me.LayoutControlItem41, Me.LayoutControlItem9, Me.LayoutControlItem5, Me.LayoutControlItem37, Me.LayoutControlItem44, Me.LayoutControlItem45, Me.LayoutControlItem2, Me.LayoutControlItem8, Me.lycEditDoc, Me.EmptySpaceItem7, Me.EmptySpaceItem3, Me.EmptySpaceItem8, Me.EmptySpaceItem4, Me.EmptySpaceItem6, Me.EmptySpaceItem1, Me.EmptySpaceItem2, Me.EmptySpaceItem5, Me.EmptySpaceItem9, Me.EmptySpaceItem10, Me.EmptySpaceItem11})
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'Editors and buttons
        '
        Me.cmdShowCustForm.Name = "cmdShowCustForm"
        Me.cmdShowCustForm.Text = "Customize"
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Text = "Radio Button 1"
        Me.cboItemCode.Name = "cboItemCode"
        Me.cboItemCode.Properties.View = Me.GridView6
        Me.cmdItemFilter.Name = "cmdItemFilter"
        Me.cmdItemFilter.Text = "Item Filter"
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Text = "Label Control 3"
        Me.cmdAddItem.Name = "cmdAddItem"
        Me.cmdAddItem.Text = "Add Item"
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Text = "Simple Button 2"
        Me.GridLookUpEdit1.Name = "GridLookUpEdit1"
        Me.GridLookUpEdit1.Properties.View = Me.GridView1
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Text = "Label Control 4"
        Me.SimpleButton3.Name = "SimpleButton3"
        Me.SimpleButton3.Text = "Simple Button 3"
        Me.SimpleButton4.Name = "SimpleButton4"
        Me.SimpleButton4.Text = "Simple Button 4"
        Me.cmdViewQuote.Name = "cmdViewQuote"
        Me.cmdViewQuote.Text = "View Quote"
        Me.RepositoryItemGridLookUpEdit1.View = Me.GridView4
        Me.cmdCopySO.Name = "cmdCopySO"
        Me.cmdCopySO.Text = "Copy SO"
        Me.RepositoryItemGridLookUpEdit3.View = Me.GridView9
        Me.dtTxnDate.Name = "dtTxnDate"
        Me.txtFaxNo.Name = "txtFaxNo"
        Me.ChkShipSameBill.Name = "ChkShipSameBill"
        Me.ChkShipSameBill.Text = "Ship to same as bill to"
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Text = "Label Control 1"
        Me.lblline.Name = "lblline"
        Me.lblline.Text = ""
        Me.txtLessDeposit.Name = "txtLessDeposit"
        Me.txtDeliveryCharges.Name = "txtDeliveryCharges"
        Me.MemoRemark.Name = "MemoRemark"
        Me.dtpReqDelivery.Name = "dtpReqDelivery"
        Me.glkServices.Name = "glkServices"
        Me.glkServices.Properties.View = Me.GridView5
        Me.cmdDup.Name = "cmdDup"
        Me.cmdDup.Text = "Duplicate"
        Me.cmdMultipleItem.Name = "cmdMultipleItem"
        Me.cmdMultipleItem.Text = "Multiple Items"
        Me.glkItem.Name = "glkItem"
        Me.glkItem.Properties.View = Me.GridView10
        Me.txtStatus.Name = "txtStatus"
        Me.glkCurrency.Name = "glkCurrency"
        Me.txtTxnNo.Name = "txtTxnNo"
        Me.txtCustPo.Name = "txtCustPo"
        Me.MemoBilLTo.Name = "MemoBilLTo"
        Me.txtCustTelNo.Name = "txtCustTelNo"
        Me.glkPaymentTerm.Name = "glkPaymentTerm"
        Me.spnReserveCol12.Name = "spnReserveCol12"
        Me.spnReserveCol11.Name = "spnReserveCol11"
        Me.dtpReserveCol10.Name = "dtpReserveCol10"
        Me.txtReserveCol8.Name = "txtReserveCol8"
        Me.txtReserveCol7.Name = "txtReserveCol7"
        Me.txtReserveCol6.Name = "txtReserveCol6"
        Me.txtReserveCol5.Name = "txtReserveCol5"
        Me.cmdEditColName.Name = "cmdEditColName"
        Me.cmdEditColName.Text = "Edit Column Name"
        Me.txtReserveCol4.Name = "txtReserveCol4"
        Me.txtReserveCol3.Name = "txtReserveCol3"
        Me.txtReserveCol2.Name = "txtReserveCol2"
        Me.txtReserveCol1.Name = "txtReserveCol1"
        Me.cmdConfirm.Name = "cmdConfirm"
        Me.cmdConfirm.Text = "Confirm"
        Me.cmdVoid.Name = "cmdVoid"
        Me.cmdVoid.Text = "Void"
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Text = "Save"
        Me.cmdCustomerFilter.Name = "cmdCustomerFilter"
        Me.cmdCustomerFilter.Text = "..."
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Text = "Close"
        Me.txtNetAmount.Name = "txtNetAmount"
        Me.cboAttentionTo.Name = "cboAttentionTo"
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Text = "Print"
        Me.glkCustomer.Name = "glkCustomer"
        Me.glkCustomer.Properties.View = Me.GridLookUpEdit1View
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Text = "Clear"
        Me.cmdASearch.Name = "cmdASearch"
        Me.cmdASearch.Text = "Advanced Search"
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Text = "Search"
        Me.cboStatus.Name = "cboStatus"
        Me.glkSearchCustomer.Name = "glkSearchCustomer"
        Me.glkSearchCustomer.Properties.View = Me.GridView2
        Me.glkCashNo.Name = "glkCashNo"
        Me.glkCashNo.Properties.View = Me.GridLookUpEdit2View
        Me.cmdMultipleServices.Name = "cmdMultipleServices"
        Me.cmdMultipleServices.Text = "Multiple Services"
        Me.txtRevision.Name = "txtRevision"
        Me.cmbSearchBy.Name = "cmbSearchBy"
        Me.HyperLinkAddMoreInfo.Name = "HyperLinkAddMoreInfo"
        Me.HyperLinkEditAttachment.Name = "HyperLinkEditAttachment"
        Me.RepositoryItemGridLookUpEdit2.View = Me.GridView7
        Me.RepUOM.View = Me.RepositoryItemGridLookUpEdit1View
        Me.dtpReserveCol9.Name = "dtpReserveCol9"
        Me.spnReserveCol14.Name = "spnReserveCol14"
        Me.spnReserveCol13.Name = "spnReserveCol13"
        Me.glkSalesInCharge.Name = "glkSalesInCharge"
        Me.glkSalesInCharge.Properties.View = Me.GridView11
        Me.glkTaxScheme.Name = "glkTaxScheme"
        Me.glkTaxScheme.Properties.View = Me.GridView3
        Me.glkPriceScheme.Name = "glkPriceScheme"
        Me.glkPriceScheme.Properties.View = Me.GridView12
        Me.MemoReserveCol15.Name = "MemoReserveCol15"
        Me.txtTxnTaxAmount.Name = "txtTxnTaxAmount"
        Me.RepTaxScheme.View = Me.RepositoryItemGridLookUpEdit4View
        Me.cmdSaveConfirm.Name = "cmdSaveConfirm"
        Me.cmdSaveConfirm.Text = "Save && Confirm"
        Me.cmdEditDoc.Name = "cmdEditDoc"
        Me.cmdEditDoc.Text = "Edit"
        Me.txtTxnNo.Properties.ReadOnly = True
        Me.txtStatus.Properties.ReadOnly = True
        Me.txtNetAmount.Properties.ReadOnly = True
        Me.txtTxnTaxAmount.Properties.ReadOnly = True
        Me.cmbSearchBy.Properties.Items.AddRange(New Object() {SalesTxnType.CashSales})
        '
        'gc
        '
        Me.gc.MainView = Me.gv
        Me.gc.Name = "gc"
        Me.gc.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepUOM, Me.RepcmdDelete, Me.RepTaxScheme, Me.RepTextEdit, Me.RepMoreDesc})
        Me.gc.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gv})
        '
        'gv
        '
        Me.gv.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.gcIdx, Me.gcItem, Me.gcItemType, Me.gcItemDesc, Me.gcMoreDesc, Me.gcQty, Me.gcItemUOM, Me.gcItemPrice, Me.gcDiscount, Me.gcTaxScheme, Me.gctaxAmount, Me.gcLineTotal, Me.gcLocalLineTotal, Me.gcDeliveryQty, Me.gcFromCurr, Me.gcToCurr, Me.gcRatio, Me.gcReserveCol1, Me.gcReserveCol2, Me.gcReserveCol3, Me.gcReserveCol4, Me.gcReserveCol5, Me.gcDelete})
        Me.gv.GridControl = Me.gc
        Me.gv.Name = "gv"
        Me.gv.OptionsView.ShowGroupPanel = False
        Me.gcIdx.Caption = "No"
        Me.gcIdx.FieldName = "IDX"
        Me.gcIdx.Name = "gcIdx"
        Me.gcIdx.Visible = True
        Me.gcIdx.VisibleIndex = 0
        Me.gcItem.Caption = "Item"
        Me.gcItem.FieldName = "strItemCode"
        Me.gcItem.Name = "gcItem"
        Me.gcItem.Visible = True
        Me.gcItem.VisibleIndex = 1
        Me.gcItemType.Caption = "Type"
        Me.gcItemType.FieldName = "strItemType"
        Me.gcItemType.Name = "gcItemType"
        Me.gcItemType.Visible = True
        Me.gcItemType.VisibleIndex = 2
        Me.gcItemDesc.Caption = "Description"
        Me.gcItemDesc.FieldName = "strDesc"
        Me.gcItemDesc.Name = "gcItemDesc"
        Me.gcItemDesc.Visible = True
        Me.gcItemDesc.VisibleIndex = 3
        Me.gcMoreDesc.Caption = "More Description"
        Me.gcMoreDesc.ColumnEdit = Me.RepMoreDesc
        Me.gcMoreDesc.FieldName = "MoreDesc"
        Me.gcMoreDesc.Name = "gcMoreDesc"
        Me.gcMoreDesc.Visible = True
        Me.gcMoreDesc.VisibleIndex = 4
        Me.gcQty.Caption = "Qty"
        Me.gcQty.FieldName = "dbQty"
        Me.gcQty.Name = "gcQty"
        Me.gcQty.Visible = True
        Me.gcQty.VisibleIndex = 5
        Me.gcItemUOM.Caption = "UOM"
        Me.gcItemUOM.ColumnEdit = Me.RepUOM
        Me.gcItemUOM.FieldName = "strUOM"
        Me.gcItemUOM.Name = "gcItemUOM"
        Me.gcItemUOM.Visible = True
        Me.gcItemUOM.VisibleIndex = 6
        Me.gcItemPrice.Caption = "Unit Price"
        Me.gcItemPrice.ColumnEdit = Me.RepTextEdit
        Me.gcItemPrice.FieldName = "dblItemPrice"
        Me.gcItemPrice.Name = "gcItemPrice"
        Me.gcItemPrice.Visible = True
        Me.gcItemPrice.VisibleIndex = 7
        Me.gcDiscount.Caption = "Discount"
        Me.gcDiscount.FieldName = "dblDiscount"
        Me.gcDiscount.Name = "gcDiscount"
        Me.gcDiscount.Visible = True
        Me.gcDiscount.VisibleIndex = 8
        Me.gcTaxScheme.Caption = "Tax Scheme"
        Me.gcTaxScheme.ColumnEdit = Me.RepTaxScheme
        Me.gcTaxScheme.FieldName = "strTaxScheme"
        Me.gcTaxScheme.Name = "gcTaxScheme"
        Me.gcTaxScheme.Visible = True
        Me.gcTaxScheme.VisibleIndex = 9
        Me.gctaxAmount.Caption = "Tax Amount"
        Me.gctaxAmount.FieldName = "dblTaxAmount"
        Me.gctaxAmount.Name = "gctaxAmount"
        Me.gctaxAmount.Visible = True
        Me.gctaxAmount.VisibleIndex = 10
        Me.gcLineTotal.Caption = "Line Total"
        Me.gcLineTotal.FieldName = "dblLineTotal"
        Me.gcLineTotal.Name = "gcLineTotal"
        Me.gcLineTotal.Visible = True
        Me.gcLineTotal.VisibleIndex = 11
        Me.gcLocalLineTotal.Caption = "Local Line Total"
        Me.gcLocalLineTotal.FieldName = "dblLocalLineTotal"
        Me.gcLocalLineTotal.Name = "gcLocalLineTotal"
        Me.gcLocalLineTotal.Visible = True
        Me.gcLocalLineTotal.VisibleIndex = 12
        Me.gcDeliveryQty.Caption = "Actual Qty"
        Me.gcDeliveryQty.FieldName = "dbActualQty"
        Me.gcDeliveryQty.Name = "gcDeliveryQty"
        Me.gcDeliveryQty.Visible = True
        Me.gcDeliveryQty.VisibleIndex = 13
        Me.gcFromCurr.Caption = "From Currency"
        Me.gcFromCurr.FieldName = "strFromCurr"
        Me.gcFromCurr.Name = "gcFromCurr"
        Me.gcFromCurr.Visible = True
        Me.gcFromCurr.VisibleIndex = 14
        Me.gcToCurr.Caption = "To Currency"
        Me.gcToCurr.FieldName = "strToCurr"
        Me.gcToCurr.Name = "gcToCurr"
        Me.gcToCurr.Visible = True
        Me.gcToCurr.VisibleIndex = 15
        Me.gcRatio.Caption = "Rate"
        Me.gcRatio.FieldName = "dblCurrRatio"
        Me.gcRatio.Name = "gcRatio"
        Me.gcRatio.Visible = True
        Me.gcRatio.VisibleIndex = 16
        Me.gcReserveCol1.Caption = "Reserve Col 1"
        Me.gcReserveCol1.FieldName = "dblReserveCol1"
        Me.gcReserveCol1.Name = "gcReserveCol1"
        Me.gcReserveCol1.Visible = True
        Me.gcReserveCol1.VisibleIndex = 17
        Me.gcReserveCol2.Caption = "Reserve Col 2"
        Me.gcReserveCol2.FieldName = "dblReserveCol2"
        Me.gcReserveCol2.Name = "gcReserveCol2"
        Me.gcReserveCol2.Visible = True
        Me.gcReserveCol2.VisibleIndex = 18
        Me.gcReserveCol3.Caption = "Reserve Col 3"
        Me.gcReserveCol3.FieldName = "strReserveCol3"
        Me.gcReserveCol3.Name = "gcReserveCol3"
        Me.gcReserveCol3.Visible = True
        Me.gcReserveCol3.VisibleIndex = 19
        Me.gcReserveCol4.Caption = "Reserve Col 4"
        Me.gcReserveCol4.FieldName = "strReserveCol4"
        Me.gcReserveCol4.Name = "gcReserveCol4"
        Me.gcReserveCol4.Visible = True
        Me.gcReserveCol4.VisibleIndex = 20
        Me.gcReserveCol5.Caption = "Reserve Col 5"
        Me.gcReserveCol5.FieldName = "strReserveCol5"
        Me.gcReserveCol5.Name = "gcReserveCol5"
        Me.gcReserveCol5.Visible = True
        Me.gcReserveCol5.VisibleIndex = 21
        Me.gcDelete.Caption = ""
        Me.gcDelete.ColumnEdit = Me.RepcmdDelete
        Me.gcDelete.FieldName = "Delete"
        Me.gcDelete.Name = "gcDelete"
        Me.gcDelete.Visible = True
        Me.gcDelete.VisibleIndex = 22
        '
        'gcTxnList
        '
        Me.gcTxnList.MainView = Me.GridViewTxnList
        Me.gcTxnList.Name = "gcTxnList"
        Me.gcTxnList.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit2, Me.RepositoryItemButtonEdit2, Me.RepositoryItemDateEdit2, Me.RepositoryItemGridLookUpEdit2})
        Me.gcTxnList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewTxnList})
        '
        'GridViewTxnList
        '
        Me.GridViewTxnList.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.gcTxnNo, Me.gcStatus, Me.gcTxnDateTime, Me.gcRevTxnNo})
        Me.GridViewTxnList.GridControl = Me.gcTxnList
        Me.GridViewTxnList.Name = "GridViewTxnList"
        Me.GridViewTxnList.OptionsView.ShowGroupPanel = False
        Me.gcTxnNo.Caption = "Cash Sales No"
        Me.gcTxnNo.FieldName = "fld_CashNo"
        Me.gcTxnNo.Name = "gcTxnNo"
        Me.gcTxnNo.Visible = True
        Me.gcTxnNo.VisibleIndex = 0
        Me.gcStatus.Caption = "Status"
        Me.gcStatus.FieldName = "strStatus"
        Me.gcStatus.Name = "gcStatus"
        Me.gcStatus.Visible = True
        Me.gcStatus.VisibleIndex = 1
        Me.gcTxnDateTime.Caption = "Date"
        Me.gcTxnDateTime.FieldName = "dtTxnDate"
        Me.gcTxnDateTime.Name = "gcTxnDateTime"
        Me.gcTxnDateTime.Visible = True
        Me.gcTxnDateTime.VisibleIndex = 2
        Me.gcRevTxnNo.Caption = "Rev"
        Me.gcRevTxnNo.FieldName = "strRevisionNo"
        Me.gcRevTxnNo.Name = "gcRevTxnNo"
        Me.gcRevTxnNo.Visible = True
        Me.gcRevTxnNo.VisibleIndex = 3
        Me.GridView6.Name = "GridView6"
        Me.GridView6.OptionsView.ShowGroupPanel = False
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsView.ShowGroupPanel = False
        Me.GridView4.Name = "GridView4"
        Me.GridView4.OptionsView.ShowGroupPanel = False
        Me.GridView9.Name = "GridView9"
        Me.GridView9.OptionsView.ShowGroupPanel = False
        Me.GridView5.Name = "GridView5"
        Me.GridView5.OptionsView.ShowGroupPanel = False
        Me.GridView10.Name = "GridView10"
        Me.GridView10.OptionsView.ShowGroupPanel = False
        Me.GridLookUpEdit1View.Name = "GridLookUpEdit1View"
        Me.GridLookUpEdit1View.OptionsView.ShowGroupPanel = False
        Me.GridView2.Name = "GridView2"
        Me.GridView2.OptionsView.ShowGroupPanel = False
        Me.GridLookUpEdit2View.Name = "GridLookUpEdit2View"
        Me.GridLookUpEdit2View.OptionsView.ShowGroupPanel = False
        Me.GridView7.Name = "GridView7"
        Me.GridView7.OptionsView.ShowGroupPanel = False
        Me.RepositoryItemGridLookUpEdit1View.Name = "RepositoryItemGridLookUpEdit1View"
        Me.RepositoryItemGridLookUpEdit1View.OptionsView.ShowGroupPanel = False
        Me.GridView11.Name = "GridView11"
        Me.GridView11.OptionsView.ShowGroupPanel = False
        Me.GridView3.Name = "GridView3"
        Me.GridView3.OptionsView.ShowGroupPanel = False
        Me.GridView12.Name = "GridView12"
        Me.GridView12.OptionsView.ShowGroupPanel = False
        Me.RepositoryItemGridLookUpEdit4View.Name = "RepositoryItemGridLookUpEdit4View"
        Me.RepositoryItemGridLookUpEdit4View.OptionsView.ShowGroupPanel = False
        '
        'Handlers the pieces name for these events
        '
        AddHandler Me.Load, AddressOf Me.XtraFrmCashSalesOrder_Load
        AddHandler Me.FormClosing, AddressOf Me.XtraFrmSalesOrder_FormClosing
        AddHandler Me.FormClosed, AddressOf Me.XtraFrmSalesOrder_FormClosed
        '
        'XtraFrmCashSalesOrder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1024, 640)
        Me.Controls.Add(Me.lycMain)
        Me.Controls.Add(Me.DockPanelLeft)
        Me.Name = "XtraFrmCashSalesOrder"
        Me.Text = "Cash Sales"
    End Sub
End Class
