<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XtraFrmSystemSetting
    Inherits DevExpress.XtraEditors.XtraForm

    Private components As System.ComponentModel.IContainer
    'Required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPage1 = New DevExpress.XtraTab.XtraTabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblSelLanguage = New System.Windows.Forms.Label()
        Me.cmbLanguage = New System.Windows.Forms.ComboBox()
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton()
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.CurrencyLookupEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.chkEnableUOMConversion = New System.Windows.Forms.CheckBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.cmbNumDecimal = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.XtraTabPageMaintenance = New DevExpress.XtraTab.XtraTabPage()
        Me.GroupBoxResetHitRank = New System.Windows.Forms.GroupBox()
        Me.LabelControl26 = New DevExpress.XtraEditors.LabelControl()
        Me.lblResetDate = New DevExpress.XtraEditors.LabelControl()
        Me.cmdResetHitRank = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl27 = New DevExpress.XtraEditors.LabelControl()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.rdUseCustomCat = New System.Windows.Forms.RadioButton()
        Me.rdUseGeneral = New System.Windows.Forms.RadioButton()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl28 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl29 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl30 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl31 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl32 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl33 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl34 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl35 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl36 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl37 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl38 = New DevExpress.XtraEditors.LabelControl()
        Me.txtCurrSymbol = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl51 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl50 = New DevExpress.XtraEditors.LabelControl()
        Me.chkCurrSymbol = New System.Windows.Forms.CheckBox()
        Me.XtraTPDateTime = New DevExpress.XtraTab.XtraTabPage()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.cmbDateSeparator = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbDateFormat = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblDateSample = New DevExpress.XtraEditors.LabelControl()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LabelControl53 = New DevExpress.XtraEditors.LabelControl()
        Me.glkCollation = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.LabelControl52 = New DevExpress.XtraEditors.LabelControl()
        Me.cmdChangeCollation = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl54 = New DevExpress.XtraEditors.LabelControl()
        Me.TabPageTransaction = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabControl2 = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPage7 = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabPage8 = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabPage9 = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabPage10 = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabPage11 = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabPage12 = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabPage13 = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabPage14 = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabPage15 = New DevExpress.XtraTab.XtraTabPage()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.cmbPackingPostfix = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.txtPackingPrefix = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.cmbDoPostfix = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.txtDoPrefix = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.cmbInvoicePostfix = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.txtInvoicePrefix = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.cmbSalesPaymentPostfix = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.txtSalesPaymentPrefix = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.cmbSalesReturnPostfix = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.txtSalesReturnPrefix = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl18 = New DevExpress.XtraEditors.LabelControl()
        Me.cmbPOPostfix = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.txtPoPrefix = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl20 = New DevExpress.XtraEditors.LabelControl()
        Me.cmbGrnPostfix = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.txtGRNPrefix = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl22 = New DevExpress.XtraEditors.LabelControl()
        Me.cmbPoPayPostfix = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.txtPoPayPrefix = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl24 = New DevExpress.XtraEditors.LabelControl()
        Me.cmbGoodReturnPostfix = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.txtGoodsReturnPrefix = New DevExpress.XtraEditors.TextEdit()
        Me.XtraTabPage2 = New DevExpress.XtraTab.XtraTabPage()
        Me.txtShipPrefix = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl39 = New DevExpress.XtraEditors.LabelControl()
        Me.cmbShipPostfix = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.XtraTabPage3 = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabPage4 = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabPage5 = New DevExpress.XtraTab.XtraTabPage()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.cmbQuotePostfix = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.txtQuotePrefix = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.cmbSOPostfix = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.txtSOPrefix = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl41 = New DevExpress.XtraEditors.LabelControl()
        Me.cmbPickingPostfix = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.txtPickingPrefix = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl43 = New DevExpress.XtraEditors.LabelControl()
        Me.cmbCashSalesPostfix = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.txtCashSalesPrefix = New DevExpress.XtraEditors.TextEdit()
        Me.XtraTabPage16 = New DevExpress.XtraTab.XtraTabPage()
        Me.LabelControl45 = New DevExpress.XtraEditors.LabelControl()
        Me.cmbPurchaseBillPostfix = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.txtPurchaseBillPrefix = New DevExpress.XtraEditors.TextEdit()
        Me.XtraTabPageOperation = New DevExpress.XtraTab.XtraTabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.BtnChangeOUTOperationTask = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.chkBlockUserRetrieveIfNotFollowRule = New System.Windows.Forms.CheckBox()
        Me.chkPromptUserIfNotRetrieveFollowRule = New System.Windows.Forms.CheckBox()
        Me.chkAutoPrintTagOUT = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnChangeINOperationTask = New DevExpress.XtraEditors.ButtonEdit()
        Me.LblINCommon = New DevExpress.XtraEditors.LabelControl()
        Me.lblDefaultINOperation = New DevExpress.XtraEditors.LabelControl()
        Me.chkenablePrinttagIN = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkEnableAutoUpdateItem = New System.Windows.Forms.CheckBox()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.cmdOUTAddInfo = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdINAddInfo = New DevExpress.XtraEditors.SimpleButton()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.cmbCurrDecimal = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.XtraTabCosting = New DevExpress.XtraTab.XtraTabPage()
        Me.cmdRecalculateAveragePrice = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl48 = New DevExpress.XtraEditors.LabelControl()
        Me.XtraTabPageProductEdition = New DevExpress.XtraTab.XtraTabPage()
        Me.txtModuleDesc = New System.Windows.Forms.RichTextBox()
        Me.lblProductModuleDesc = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl49 = New DevExpress.XtraEditors.LabelControl()
        Me.lkProductEdition = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.XtraTpLayoutCache = New DevExpress.XtraTab.XtraTabPage()
        Me.lblLayoutCacheManagement = New DevExpress.XtraEditors.LabelControl()
        Me.gbLayoutManager = New System.Windows.Forms.GroupBox()
        Me.cmdRemoveScreenLayout = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdRemoveGridLayout = New DevExpress.XtraEditors.SimpleButton()
        Me.lblCannotChangeMsg = New DevExpress.XtraEditors.LabelControl()
        Me.txtQuoteNo = New DevExpress.XtraEditors.TextEdit()
        Me.txtSONo = New DevExpress.XtraEditors.TextEdit()
        Me.txtPickingNo = New DevExpress.XtraEditors.TextEdit()
        Me.txtPackingNo = New DevExpress.XtraEditors.TextEdit()
        Me.txtShipNo = New DevExpress.XtraEditors.TextEdit()
        Me.txtDoNo = New DevExpress.XtraEditors.TextEdit()
        Me.txtInvoiceNo = New DevExpress.XtraEditors.TextEdit()
        Me.txtSalesPaymentNo = New DevExpress.XtraEditors.TextEdit()
        Me.txtSalesReturnNo = New DevExpress.XtraEditors.TextEdit()
        Me.txtCashSalesNo = New DevExpress.XtraEditors.TextEdit()
        Me.txtPoNo = New DevExpress.XtraEditors.TextEdit()
        Me.txtGRNNo = New DevExpress.XtraEditors.TextEdit()
        Me.txtPurchaseBillNo = New DevExpress.XtraEditors.TextEdit()
        Me.txtPoPayNo = New DevExpress.XtraEditors.TextEdit()
        Me.txtGoodsReturnNo = New DevExpress.XtraEditors.TextEdit()
        Me.cmdRebuildSupplier = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.cmdRebuildCustomer = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.cmdLoadScreenLayoutFromServer = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdLoadGridLayoutFromServer = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdSaveLayoutIntoServer = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdSaveGridLayoutIntoServer = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.glkTaxScheme = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.cmbPrinter = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.gbTreeLocation = New System.Windows.Forms.GroupBox()
        Me.chkEnableTreeStructure = New System.Windows.Forms.CheckBox()
        Me.chkUseSeperateSeq = New System.Windows.Forms.CheckBox()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.chkDirectPrintPreview = New System.Windows.Forms.CheckBox()
        Me.grpPickingBehaviours = New System.Windows.Forms.GroupBox()
        Me.chkAllowPartPick = New DevExpress.XtraEditors.CheckEdit()
        Me.gbCycleCountSetting = New System.Windows.Forms.GroupBox()
        Me.chkDisableSrMomeLog = New DevExpress.XtraEditors.CheckEdit()
        Me.chkGrpDoToInv = New DevExpress.XtraEditors.CheckEdit()
        Me.gbImportExcel = New System.Windows.Forms.GroupBox()
        Me.chkImportExcelSoPO = New DevExpress.XtraEditors.CheckEdit()
        Me.chkPickBasedOrderNo = New DevExpress.XtraEditors.CheckEdit()
        Me.XtraTabPage6 = New DevExpress.XtraTab.XtraTabPage()
        Me.SuspendLayout()
        Me.LabelControl4.Location = New System.Drawing.Point(12, 12)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(380, 20)
        Me.LabelControl4.Text = "LabelControl4"
        Me.txtQuotePrefix.Location = New System.Drawing.Point(12, 40)
        Me.txtQuotePrefix.Name = "txtQuotePrefix"
        Me.txtQuotePrefix.Size = New System.Drawing.Size(150, 21)
        Me.cmbQuotePostfix.Location = New System.Drawing.Point(170, 40)
        Me.cmbQuotePostfix.Name = "cmbQuotePostfix"
        Me.cmbQuotePostfix.Size = New System.Drawing.Size(150, 21)
        Me.txtQuoteNo.Location = New System.Drawing.Point(330, 40)
        Me.txtQuoteNo.Name = "txtQuoteNo"
        Me.txtQuoteNo.Size = New System.Drawing.Size(100, 21)
        Me.XtraTabPage2.Controls.Add(Me.LabelControl4)
        Me.XtraTabPage2.Controls.Add(Me.txtQuotePrefix)
        Me.XtraTabPage2.Controls.Add(Me.cmbQuotePostfix)
        Me.XtraTabPage2.Controls.Add(Me.txtQuoteNo)
        Me.XtraTabPage2.Name = "XtraTabPage2"
        Me.XtraTabPage2.Text = "Quotation"
        Me.LabelControl6.Location = New System.Drawing.Point(12, 12)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(380, 20)
        Me.LabelControl6.Text = "LabelControl6"
        Me.txtSOPrefix.Location = New System.Drawing.Point(12, 40)
        Me.txtSOPrefix.Name = "txtSOPrefix"
        Me.txtSOPrefix.Size = New System.Drawing.Size(150, 21)
        Me.cmbSOPostfix.Location = New System.Drawing.Point(170, 40)
        Me.cmbSOPostfix.Name = "cmbSOPostfix"
        Me.cmbSOPostfix.Size = New System.Drawing.Size(150, 21)
        Me.txtSONo.Location = New System.Drawing.Point(330, 40)
        Me.txtSONo.Name = "txtSONo"
        Me.txtSONo.Size = New System.Drawing.Size(100, 21)
        Me.XtraTabPage3.Controls.Add(Me.LabelControl6)
        Me.XtraTabPage3.Controls.Add(Me.txtSOPrefix)
        Me.XtraTabPage3.Controls.Add(Me.cmbSOPostfix)
        Me.XtraTabPage3.Controls.Add(Me.txtSONo)
        Me.XtraTabPage3.Name = "XtraTabPage3"
        Me.XtraTabPage3.Text = "Sales Order"
        Me.LabelControl41.Location = New System.Drawing.Point(12, 12)
        Me.LabelControl41.Name = "LabelControl41"
        Me.LabelControl41.Size = New System.Drawing.Size(380, 20)
        Me.LabelControl41.Text = "LabelControl41"
        Me.txtPickingPrefix.Location = New System.Drawing.Point(12, 40)
        Me.txtPickingPrefix.Name = "txtPickingPrefix"
        Me.txtPickingPrefix.Size = New System.Drawing.Size(150, 21)
        Me.cmbPickingPostfix.Location = New System.Drawing.Point(170, 40)
        Me.cmbPickingPostfix.Name = "cmbPickingPostfix"
        Me.cmbPickingPostfix.Size = New System.Drawing.Size(150, 21)
        Me.txtPickingNo.Location = New System.Drawing.Point(330, 40)
        Me.txtPickingNo.Name = "txtPickingNo"
        Me.txtPickingNo.Size = New System.Drawing.Size(100, 21)
        Me.XtraTabPage4.Controls.Add(Me.LabelControl41)
        Me.XtraTabPage4.Controls.Add(Me.txtPickingPrefix)
        Me.XtraTabPage4.Controls.Add(Me.cmbPickingPostfix)
        Me.XtraTabPage4.Controls.Add(Me.txtPickingNo)
        Me.XtraTabPage4.Name = "XtraTabPage4"
        Me.XtraTabPage4.Text = "Picking"
        Me.LabelControl8.Location = New System.Drawing.Point(12, 12)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(380, 20)
        Me.LabelControl8.Text = "LabelControl8"
        Me.txtPackingPrefix.Location = New System.Drawing.Point(12, 40)
        Me.txtPackingPrefix.Name = "txtPackingPrefix"
        Me.txtPackingPrefix.Size = New System.Drawing.Size(150, 21)
        Me.cmbPackingPostfix.Location = New System.Drawing.Point(170, 40)
        Me.cmbPackingPostfix.Name = "cmbPackingPostfix"
        Me.cmbPackingPostfix.Size = New System.Drawing.Size(150, 21)
        Me.txtPackingNo.Location = New System.Drawing.Point(330, 40)
        Me.txtPackingNo.Name = "txtPackingNo"
        Me.txtPackingNo.Size = New System.Drawing.Size(100, 21)
        Me.XtraTabPage5.Controls.Add(Me.LabelControl8)
        Me.XtraTabPage5.Controls.Add(Me.txtPackingPrefix)
        Me.XtraTabPage5.Controls.Add(Me.cmbPackingPostfix)
        Me.XtraTabPage5.Controls.Add(Me.txtPackingNo)
        Me.XtraTabPage5.Name = "XtraTabPage5"
        Me.XtraTabPage5.Text = "Packing"
        Me.LabelControl39.Location = New System.Drawing.Point(12, 12)
        Me.LabelControl39.Name = "LabelControl39"
        Me.LabelControl39.Size = New System.Drawing.Size(380, 20)
        Me.LabelControl39.Text = "LabelControl39"
        Me.txtShipPrefix.Location = New System.Drawing.Point(12, 40)
        Me.txtShipPrefix.Name = "txtShipPrefix"
        Me.txtShipPrefix.Size = New System.Drawing.Size(150, 21)
        Me.cmbShipPostfix.Location = New System.Drawing.Point(170, 40)
        Me.cmbShipPostfix.Name = "cmbShipPostfix"
        Me.cmbShipPostfix.Size = New System.Drawing.Size(150, 21)
        Me.txtShipNo.Location = New System.Drawing.Point(330, 40)
        Me.txtShipNo.Name = "txtShipNo"
        Me.txtShipNo.Size = New System.Drawing.Size(100, 21)
        Me.XtraTabPage6.Controls.Add(Me.LabelControl39)
        Me.XtraTabPage6.Controls.Add(Me.txtShipPrefix)
        Me.XtraTabPage6.Controls.Add(Me.cmbShipPostfix)
        Me.XtraTabPage6.Controls.Add(Me.txtShipNo)
        Me.XtraTabPage6.Name = "XtraTabPage6"
        Me.XtraTabPage6.Text = "Shipment"
        Me.LabelControl10.Location = New System.Drawing.Point(12, 12)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(380, 20)
        Me.LabelControl10.Text = "LabelControl10"
        Me.txtDoPrefix.Location = New System.Drawing.Point(12, 40)
        Me.txtDoPrefix.Name = "txtDoPrefix"
        Me.txtDoPrefix.Size = New System.Drawing.Size(150, 21)
        Me.cmbDoPostfix.Location = New System.Drawing.Point(170, 40)
        Me.cmbDoPostfix.Name = "cmbDoPostfix"
        Me.cmbDoPostfix.Size = New System.Drawing.Size(150, 21)
        Me.txtDoNo.Location = New System.Drawing.Point(330, 40)
        Me.txtDoNo.Name = "txtDoNo"
        Me.txtDoNo.Size = New System.Drawing.Size(100, 21)
        Me.XtraTabPage7.Controls.Add(Me.LabelControl10)
        Me.XtraTabPage7.Controls.Add(Me.txtDoPrefix)
        Me.XtraTabPage7.Controls.Add(Me.cmbDoPostfix)
        Me.XtraTabPage7.Controls.Add(Me.txtDoNo)
        Me.XtraTabPage7.Name = "XtraTabPage7"
        Me.XtraTabPage7.Text = "Delivery Order"
        Me.LabelControl12.Location = New System.Drawing.Point(12, 12)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(380, 20)
        Me.LabelControl12.Text = "LabelControl12"
        Me.txtInvoicePrefix.Location = New System.Drawing.Point(12, 40)
        Me.txtInvoicePrefix.Name = "txtInvoicePrefix"
        Me.txtInvoicePrefix.Size = New System.Drawing.Size(150, 21)
        Me.cmbInvoicePostfix.Location = New System.Drawing.Point(170, 40)
        Me.cmbInvoicePostfix.Name = "cmbInvoicePostfix"
        Me.cmbInvoicePostfix.Size = New System.Drawing.Size(150, 21)
        Me.txtInvoiceNo.Location = New System.Drawing.Point(330, 40)
        Me.txtInvoiceNo.Name = "txtInvoiceNo"
        Me.txtInvoiceNo.Size = New System.Drawing.Size(100, 21)
        Me.XtraTabPage8.Controls.Add(Me.LabelControl12)
        Me.XtraTabPage8.Controls.Add(Me.txtInvoicePrefix)
        Me.XtraTabPage8.Controls.Add(Me.cmbInvoicePostfix)
        Me.XtraTabPage8.Controls.Add(Me.txtInvoiceNo)
        Me.XtraTabPage8.Name = "XtraTabPage8"
        Me.XtraTabPage8.Text = "Invoice"
        Me.LabelControl14.Location = New System.Drawing.Point(12, 12)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(380, 20)
        Me.LabelControl14.Text = "LabelControl14"
        Me.txtSalesPaymentPrefix.Location = New System.Drawing.Point(12, 40)
        Me.txtSalesPaymentPrefix.Name = "txtSalesPaymentPrefix"
        Me.txtSalesPaymentPrefix.Size = New System.Drawing.Size(150, 21)
        Me.cmbSalesPaymentPostfix.Location = New System.Drawing.Point(170, 40)
        Me.cmbSalesPaymentPostfix.Name = "cmbSalesPaymentPostfix"
        Me.cmbSalesPaymentPostfix.Size = New System.Drawing.Size(150, 21)
        Me.txtSalesPaymentNo.Location = New System.Drawing.Point(330, 40)
        Me.txtSalesPaymentNo.Name = "txtSalesPaymentNo"
        Me.txtSalesPaymentNo.Size = New System.Drawing.Size(100, 21)
        Me.XtraTabPage9.Controls.Add(Me.LabelControl14)
        Me.XtraTabPage9.Controls.Add(Me.txtSalesPaymentPrefix)
        Me.XtraTabPage9.Controls.Add(Me.cmbSalesPaymentPostfix)
        Me.XtraTabPage9.Controls.Add(Me.txtSalesPaymentNo)
        Me.XtraTabPage9.Name = "XtraTabPage9"
        Me.XtraTabPage9.Text = "Sales Payment"
        Me.LabelControl16.Location = New System.Drawing.Point(12, 12)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(380, 20)
        Me.LabelControl16.Text = "LabelControl16"
        Me.txtSalesReturnPrefix.Location = New System.Drawing.Point(12, 40)
        Me.txtSalesReturnPrefix.Name = "txtSalesReturnPrefix"
        Me.txtSalesReturnPrefix.Size = New System.Drawing.Size(150, 21)
        Me.cmbSalesReturnPostfix.Location = New System.Drawing.Point(170, 40)
        Me.cmbSalesReturnPostfix.Name = "cmbSalesReturnPostfix"
        Me.cmbSalesReturnPostfix.Size = New System.Drawing.Size(150, 21)
        Me.txtSalesReturnNo.Location = New System.Drawing.Point(330, 40)
        Me.txtSalesReturnNo.Name = "txtSalesReturnNo"
        Me.txtSalesReturnNo.Size = New System.Drawing.Size(100, 21)
        Me.XtraTabPage10.Controls.Add(Me.LabelControl16)
        Me.XtraTabPage10.Controls.Add(Me.txtSalesReturnPrefix)
        Me.XtraTabPage10.Controls.Add(Me.cmbSalesReturnPostfix)
        Me.XtraTabPage10.Controls.Add(Me.txtSalesReturnNo)
        Me.XtraTabPage10.Name = "XtraTabPage10"
        Me.XtraTabPage10.Text = "Sales Return"
        Me.LabelControl43.Location = New System.Drawing.Point(12, 12)
        Me.LabelControl43.Name = "LabelControl43"
        Me.LabelControl43.Size = New System.Drawing.Size(380, 20)
        Me.LabelControl43.Text = "LabelControl43"
        Me.txtCashSalesPrefix.Location = New System.Drawing.Point(12, 40)
        Me.txtCashSalesPrefix.Name = "txtCashSalesPrefix"
        Me.txtCashSalesPrefix.Size = New System.Drawing.Size(150, 21)
        Me.cmbCashSalesPostfix.Location = New System.Drawing.Point(170, 40)
        Me.cmbCashSalesPostfix.Name = "cmbCashSalesPostfix"
        Me.cmbCashSalesPostfix.Size = New System.Drawing.Size(150, 21)
        Me.txtCashSalesNo.Location = New System.Drawing.Point(330, 40)
        Me.txtCashSalesNo.Name = "txtCashSalesNo"
        Me.txtCashSalesNo.Size = New System.Drawing.Size(100, 21)
        Me.XtraTabPage11.Controls.Add(Me.LabelControl43)
        Me.XtraTabPage11.Controls.Add(Me.txtCashSalesPrefix)
        Me.XtraTabPage11.Controls.Add(Me.cmbCashSalesPostfix)
        Me.XtraTabPage11.Controls.Add(Me.txtCashSalesNo)
        Me.XtraTabPage11.Name = "XtraTabPage11"
        Me.XtraTabPage11.Text = "Cash Sales"
        Me.LabelControl18.Location = New System.Drawing.Point(12, 12)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(380, 20)
        Me.LabelControl18.Text = "LabelControl18"
        Me.txtPoPrefix.Location = New System.Drawing.Point(12, 40)
        Me.txtPoPrefix.Name = "txtPoPrefix"
        Me.txtPoPrefix.Size = New System.Drawing.Size(150, 21)
        Me.cmbPOPostfix.Location = New System.Drawing.Point(170, 40)
        Me.cmbPOPostfix.Name = "cmbPOPostfix"
        Me.cmbPOPostfix.Size = New System.Drawing.Size(150, 21)
        Me.txtPoNo.Location = New System.Drawing.Point(330, 40)
        Me.txtPoNo.Name = "txtPoNo"
        Me.txtPoNo.Size = New System.Drawing.Size(100, 21)
        Me.XtraTabPage12.Controls.Add(Me.LabelControl18)
        Me.XtraTabPage12.Controls.Add(Me.txtPoPrefix)
        Me.XtraTabPage12.Controls.Add(Me.cmbPOPostfix)
        Me.XtraTabPage12.Controls.Add(Me.txtPoNo)
        Me.XtraTabPage12.Name = "XtraTabPage12"
        Me.XtraTabPage12.Text = "Purchase Order"
        Me.LabelControl20.Location = New System.Drawing.Point(12, 12)
        Me.LabelControl20.Name = "LabelControl20"
        Me.LabelControl20.Size = New System.Drawing.Size(380, 20)
        Me.LabelControl20.Text = "LabelControl20"
        Me.txtGRNPrefix.Location = New System.Drawing.Point(12, 40)
        Me.txtGRNPrefix.Name = "txtGRNPrefix"
        Me.txtGRNPrefix.Size = New System.Drawing.Size(150, 21)
        Me.cmbGrnPostfix.Location = New System.Drawing.Point(170, 40)
        Me.cmbGrnPostfix.Name = "cmbGrnPostfix"
        Me.cmbGrnPostfix.Size = New System.Drawing.Size(150, 21)
        Me.txtGRNNo.Location = New System.Drawing.Point(330, 40)
        Me.txtGRNNo.Name = "txtGRNNo"
        Me.txtGRNNo.Size = New System.Drawing.Size(100, 21)
        Me.XtraTabPage13.Controls.Add(Me.LabelControl20)
        Me.XtraTabPage13.Controls.Add(Me.txtGRNPrefix)
        Me.XtraTabPage13.Controls.Add(Me.cmbGrnPostfix)
        Me.XtraTabPage13.Controls.Add(Me.txtGRNNo)
        Me.XtraTabPage13.Name = "XtraTabPage13"
        Me.XtraTabPage13.Text = "Goods Received"
        Me.LabelControl22.Location = New System.Drawing.Point(12, 12)
        Me.LabelControl22.Name = "LabelControl22"
        Me.LabelControl22.Size = New System.Drawing.Size(380, 20)
        Me.LabelControl22.Text = "LabelControl22"
        Me.txtPoPayPrefix.Location = New System.Drawing.Point(12, 40)
        Me.txtPoPayPrefix.Name = "txtPoPayPrefix"
        Me.txtPoPayPrefix.Size = New System.Drawing.Size(150, 21)
        Me.cmbPoPayPostfix.Location = New System.Drawing.Point(170, 40)
        Me.cmbPoPayPostfix.Name = "cmbPoPayPostfix"
        Me.cmbPoPayPostfix.Size = New System.Drawing.Size(150, 21)
        Me.txtPoPayNo.Location = New System.Drawing.Point(330, 40)
        Me.txtPoPayNo.Name = "txtPoPayNo"
        Me.txtPoPayNo.Size = New System.Drawing.Size(100, 21)
        Me.XtraTabPage14.Controls.Add(Me.LabelControl22)
        Me.XtraTabPage14.Controls.Add(Me.txtPoPayPrefix)
        Me.XtraTabPage14.Controls.Add(Me.cmbPoPayPostfix)
        Me.XtraTabPage14.Controls.Add(Me.txtPoPayNo)
        Me.XtraTabPage14.Name = "XtraTabPage14"
        Me.XtraTabPage14.Text = "Purchase Payment"
        Me.LabelControl24.Location = New System.Drawing.Point(12, 12)
        Me.LabelControl24.Name = "LabelControl24"
        Me.LabelControl24.Size = New System.Drawing.Size(380, 20)
        Me.LabelControl24.Text = "LabelControl24"
        Me.txtGoodsReturnPrefix.Location = New System.Drawing.Point(12, 40)
        Me.txtGoodsReturnPrefix.Name = "txtGoodsReturnPrefix"
        Me.txtGoodsReturnPrefix.Size = New System.Drawing.Size(150, 21)
        Me.cmbGoodReturnPostfix.Location = New System.Drawing.Point(170, 40)
        Me.cmbGoodReturnPostfix.Name = "cmbGoodReturnPostfix"
        Me.cmbGoodReturnPostfix.Size = New System.Drawing.Size(150, 21)
        Me.txtGoodsReturnNo.Location = New System.Drawing.Point(330, 40)
        Me.txtGoodsReturnNo.Name = "txtGoodsReturnNo"
        Me.txtGoodsReturnNo.Size = New System.Drawing.Size(100, 21)
        Me.XtraTabPage15.Controls.Add(Me.LabelControl24)
        Me.XtraTabPage15.Controls.Add(Me.txtGoodsReturnPrefix)
        Me.XtraTabPage15.Controls.Add(Me.cmbGoodReturnPostfix)
        Me.XtraTabPage15.Controls.Add(Me.txtGoodsReturnNo)
        Me.XtraTabPage15.Name = "XtraTabPage15"
        Me.XtraTabPage15.Text = "Goods Return"
        Me.LabelControl45.Location = New System.Drawing.Point(12, 12)
        Me.LabelControl45.Name = "LabelControl45"
        Me.LabelControl45.Size = New System.Drawing.Size(380, 20)
        Me.LabelControl45.Text = "LabelControl45"
        Me.txtPurchaseBillPrefix.Location = New System.Drawing.Point(12, 40)
        Me.txtPurchaseBillPrefix.Name = "txtPurchaseBillPrefix"
        Me.txtPurchaseBillPrefix.Size = New System.Drawing.Size(150, 21)
        Me.cmbPurchaseBillPostfix.Location = New System.Drawing.Point(170, 40)
        Me.cmbPurchaseBillPostfix.Name = "cmbPurchaseBillPostfix"
        Me.cmbPurchaseBillPostfix.Size = New System.Drawing.Size(150, 21)
        Me.txtPurchaseBillNo.Location = New System.Drawing.Point(330, 40)
        Me.txtPurchaseBillNo.Name = "txtPurchaseBillNo"
        Me.txtPurchaseBillNo.Size = New System.Drawing.Size(100, 21)
        Me.XtraTabPage16.Controls.Add(Me.LabelControl45)
        Me.XtraTabPage16.Controls.Add(Me.txtPurchaseBillPrefix)
        Me.XtraTabPage16.Controls.Add(Me.cmbPurchaseBillPostfix)
        Me.XtraTabPage16.Controls.Add(Me.txtPurchaseBillNo)
        Me.XtraTabPage16.Name = "XtraTabPage16"
        Me.XtraTabPage16.Text = "Purchase Bill"
        Me.XtraTabControl2.Name = "XtraTabControl2"
        Me.XtraTabControl2.Size = New System.Drawing.Size(700, 100)
        Me.XtraTabControl2.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage2, Me.XtraTabPage3, Me.XtraTabPage4, Me.XtraTabPage5, Me.XtraTabPage6, Me.XtraTabPage7, Me.XtraTabPage8, Me.XtraTabPage9, Me.XtraTabPage10, Me.XtraTabPage11, Me.XtraTabPage12, Me.XtraTabPage13, Me.XtraTabPage14, Me.XtraTabPage15, Me.XtraTabPage16})
        Me.XtraTabControl2.SelectedTabPage = Me.XtraTabPage2
        Me.lblSelLanguage.Location = New System.Drawing.Point(12, 24)
        Me.lblSelLanguage.Name = "lblSelLanguage"
        Me.lblSelLanguage.Size = New System.Drawing.Size(160, 20)
        Me.lblSelLanguage.Text = "SelLanguage"
        Me.cmbLanguage.Location = New System.Drawing.Point(12, 50)
        Me.cmbLanguage.Name = "cmbLanguage"
        Me.cmbLanguage.Size = New System.Drawing.Size(150, 21)
        Me.GroupBox1.Controls.Add(Me.lblSelLanguage)
        Me.GroupBox1.Controls.Add(Me.cmbLanguage)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(420, 85)
        Me.GroupBox1.Text = "GroupBox1"
        Me.CurrencyLookupEdit.Location = New System.Drawing.Point(12, 24)
        Me.CurrencyLookupEdit.Name = "CurrencyLookupEdit"
        Me.CurrencyLookupEdit.Size = New System.Drawing.Size(150, 21)
        Me.LabelControl50.Location = New System.Drawing.Point(12, 51)
        Me.LabelControl50.Name = "LabelControl50"
        Me.LabelControl50.Size = New System.Drawing.Size(380, 20)
        Me.LabelControl50.Text = "LabelControl50"
        Me.txtCurrSymbol.Location = New System.Drawing.Point(12, 77)
        Me.txtCurrSymbol.Name = "txtCurrSymbol"
        Me.txtCurrSymbol.Size = New System.Drawing.Size(150, 21)
        Me.chkCurrSymbol.Location = New System.Drawing.Point(12, 104)
        Me.chkCurrSymbol.Name = "chkCurrSymbol"
        Me.chkCurrSymbol.Size = New System.Drawing.Size(380, 20)
        Me.chkCurrSymbol.Text = "CurrSymbol"
        Me.LabelControl51.Location = New System.Drawing.Point(12, 130)
        Me.LabelControl51.Name = "LabelControl51"
        Me.LabelControl51.Size = New System.Drawing.Size(380, 20)
        Me.LabelControl51.Text = "LabelControl51"
        Me.GroupBox6.Controls.Add(Me.CurrencyLookupEdit)
        Me.GroupBox6.Controls.Add(Me.LabelControl50)
        Me.GroupBox6.Controls.Add(Me.txtCurrSymbol)
        Me.GroupBox6.Controls.Add(Me.chkCurrSymbol)
        Me.GroupBox6.Controls.Add(Me.LabelControl51)
        Me.GroupBox6.Location = New System.Drawing.Point(452, 12)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(420, 164)
        Me.GroupBox6.Text = "GroupBox6"
        Me.Label4.Location = New System.Drawing.Point(12, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(160, 20)
        Me.Label4.Text = "Label4"
        Me.cmbNumDecimal.Location = New System.Drawing.Point(12, 50)
        Me.cmbNumDecimal.Name = "cmbNumDecimal"
        Me.cmbNumDecimal.Size = New System.Drawing.Size(150, 21)
        Me.GroupBox8.Controls.Add(Me.Label4)
        Me.GroupBox8.Controls.Add(Me.cmbNumDecimal)
        Me.GroupBox8.Location = New System.Drawing.Point(12, 105)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(420, 85)
        Me.GroupBox8.Text = "GroupBox8"
        Me.Label6.Location = New System.Drawing.Point(12, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(160, 20)
        Me.Label6.Text = "Label6"
        Me.cmbCurrDecimal.Location = New System.Drawing.Point(12, 50)
        Me.cmbCurrDecimal.Name = "cmbCurrDecimal"
        Me.cmbCurrDecimal.Size = New System.Drawing.Size(150, 21)
        Me.GroupBox12.Controls.Add(Me.Label6)
        Me.GroupBox12.Controls.Add(Me.cmbCurrDecimal)
        Me.GroupBox12.Location = New System.Drawing.Point(452, 184)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(420, 85)
        Me.GroupBox12.Text = "GroupBox12"
        Me.chkEnableUOMConversion.Location = New System.Drawing.Point(12, 24)
        Me.chkEnableUOMConversion.Name = "chkEnableUOMConversion"
        Me.chkEnableUOMConversion.Size = New System.Drawing.Size(380, 20)
        Me.chkEnableUOMConversion.Text = "EnableUOMConversion"
        Me.GroupBox7.Controls.Add(Me.chkEnableUOMConversion)
        Me.GroupBox7.Location = New System.Drawing.Point(12, 198)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(420, 58)
        Me.GroupBox7.Text = "GroupBox7"
        Me.glkTaxScheme.Location = New System.Drawing.Point(12, 24)
        Me.glkTaxScheme.Name = "glkTaxScheme"
        Me.glkTaxScheme.Size = New System.Drawing.Size(150, 21)
        Me.glkTaxScheme.Properties.View = Me.GridView2
        Me.GridView2.Name = "GridView2"
        Me.GroupBox13.Controls.Add(Me.glkTaxScheme)
        Me.GroupBox13.Location = New System.Drawing.Point(12, 264)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(420, 59)
        Me.GroupBox13.Text = "GroupBox13"
        Me.cmbPrinter.Location = New System.Drawing.Point(12, 24)
        Me.cmbPrinter.Name = "cmbPrinter"
        Me.cmbPrinter.Size = New System.Drawing.Size(150, 21)
        Me.GroupBox14.Controls.Add(Me.cmbPrinter)
        Me.GroupBox14.Location = New System.Drawing.Point(452, 277)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(420, 59)
        Me.GroupBox14.Text = "GroupBox14"
        Me.chkDirectPrintPreview.Location = New System.Drawing.Point(12, 24)
        Me.chkDirectPrintPreview.Name = "chkDirectPrintPreview"
        Me.chkDirectPrintPreview.Size = New System.Drawing.Size(380, 20)
        Me.chkDirectPrintPreview.Text = "DirectPrintPreview"
        Me.GroupBox15.Controls.Add(Me.chkDirectPrintPreview)
        Me.GroupBox15.Location = New System.Drawing.Point(12, 331)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(420, 58)
        Me.GroupBox15.Text = "GroupBox15"
        Me.chkEnableTreeStructure.Location = New System.Drawing.Point(12, 24)
        Me.chkEnableTreeStructure.Name = "chkEnableTreeStructure"
        Me.chkEnableTreeStructure.Size = New System.Drawing.Size(380, 20)
        Me.chkEnableTreeStructure.Text = "EnableTreeStructure"
        Me.gbTreeLocation.Controls.Add(Me.chkEnableTreeStructure)
        Me.gbTreeLocation.Location = New System.Drawing.Point(452, 344)
        Me.gbTreeLocation.Name = "gbTreeLocation"
        Me.gbTreeLocation.Size = New System.Drawing.Size(420, 58)
        Me.gbTreeLocation.Text = "TreeLocation"
        Me.XtraTabPage1.Controls.Add(Me.GroupBox1)
        Me.XtraTabPage1.Controls.Add(Me.GroupBox6)
        Me.XtraTabPage1.Controls.Add(Me.GroupBox8)
        Me.XtraTabPage1.Controls.Add(Me.GroupBox12)
        Me.XtraTabPage1.Controls.Add(Me.GroupBox7)
        Me.XtraTabPage1.Controls.Add(Me.GroupBox13)
        Me.XtraTabPage1.Controls.Add(Me.GroupBox14)
        Me.XtraTabPage1.Controls.Add(Me.GroupBox15)
        Me.XtraTabPage1.Controls.Add(Me.gbTreeLocation)
        Me.XtraTabPage1.Name = "XtraTabPage1"
        Me.XtraTabPage1.Text = "General"
        Me.Label1.Location = New System.Drawing.Point(12, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 20)
        Me.Label1.Text = "Label1"
        Me.cmbDateFormat.Location = New System.Drawing.Point(12, 50)
        Me.cmbDateFormat.Name = "cmbDateFormat"
        Me.cmbDateFormat.Size = New System.Drawing.Size(150, 21)
        Me.Label2.Location = New System.Drawing.Point(12, 77)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(160, 20)
        Me.Label2.Text = "Label2"
        Me.cmbDateSeparator.Location = New System.Drawing.Point(12, 103)
        Me.cmbDateSeparator.Name = "cmbDateSeparator"
        Me.cmbDateSeparator.Size = New System.Drawing.Size(150, 21)
        Me.Label5.Location = New System.Drawing.Point(12, 130)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(160, 20)
        Me.Label5.Text = "Label5"
        Me.lblDateSample.Location = New System.Drawing.Point(12, 156)
        Me.lblDateSample.Name = "lblDateSample"
        Me.lblDateSample.Size = New System.Drawing.Size(380, 20)
        Me.lblDateSample.Text = "DateSample"
        Me.GroupBox9.Controls.Add(Me.Label1)
        Me.GroupBox9.Controls.Add(Me.cmbDateFormat)
        Me.GroupBox9.Controls.Add(Me.Label2)
        Me.GroupBox9.Controls.Add(Me.cmbDateSeparator)
        Me.GroupBox9.Controls.Add(Me.Label5)
        Me.GroupBox9.Controls.Add(Me.lblDateSample)
        Me.GroupBox9.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(420, 190)
        Me.GroupBox9.Text = "GroupBox9"
        Me.XtraTPDateTime.Controls.Add(Me.GroupBox9)
        Me.XtraTPDateTime.Name = "XtraTPDateTime"
        Me.XtraTPDateTime.Text = "Date and Time"
        Me.chkUseSeperateSeq.Location = New System.Drawing.Point(12, 12)
        Me.chkUseSeperateSeq.Name = "chkUseSeperateSeq"
        Me.chkUseSeperateSeq.Size = New System.Drawing.Size(380, 20)
        Me.chkUseSeperateSeq.Text = "UseSeperateSeq"
        Me.rdUseGeneral.Location = New System.Drawing.Point(12, 24)
        Me.rdUseGeneral.Name = "rdUseGeneral"
        Me.rdUseGeneral.Size = New System.Drawing.Size(300, 20)
        Me.rdUseGeneral.Text = "UseGeneral"
        Me.rdUseCustomCat.Location = New System.Drawing.Point(12, 50)
        Me.rdUseCustomCat.Name = "rdUseCustomCat"
        Me.rdUseCustomCat.Size = New System.Drawing.Size(300, 20)
        Me.rdUseCustomCat.Text = "UseCustomCat"
        Me.GroupBox5.Controls.Add(Me.rdUseGeneral)
        Me.GroupBox5.Controls.Add(Me.rdUseCustomCat)
        Me.GroupBox5.Location = New System.Drawing.Point(452, 12)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(420, 84)
        Me.GroupBox5.Text = "GroupBox5"
        Me.LabelControl28.Location = New System.Drawing.Point(12, 24)
        Me.LabelControl28.Name = "LabelControl28"
        Me.LabelControl28.Size = New System.Drawing.Size(380, 20)
        Me.LabelControl28.Text = "LabelControl28"
        Me.LabelControl29.Location = New System.Drawing.Point(12, 50)
        Me.LabelControl29.Name = "LabelControl29"
        Me.LabelControl29.Size = New System.Drawing.Size(380, 20)
        Me.LabelControl29.Text = "LabelControl29"
        Me.LabelControl30.Location = New System.Drawing.Point(12, 76)
        Me.LabelControl30.Name = "LabelControl30"
        Me.LabelControl30.Size = New System.Drawing.Size(380, 20)
        Me.LabelControl30.Text = "LabelControl30"
        Me.LabelControl31.Location = New System.Drawing.Point(12, 102)
        Me.LabelControl31.Name = "LabelControl31"
        Me.LabelControl31.Size = New System.Drawing.Size(380, 20)
        Me.LabelControl31.Text = "LabelControl31"
        Me.LabelControl32.Location = New System.Drawing.Point(12, 128)
        Me.LabelControl32.Name = "LabelControl32"
        Me.LabelControl32.Size = New System.Drawing.Size(380, 20)
        Me.LabelControl32.Text = "LabelControl32"
        Me.LabelControl33.Location = New System.Drawing.Point(12, 154)
        Me.LabelControl33.Name = "LabelControl33"
        Me.LabelControl33.Size = New System.Drawing.Size(380, 20)
        Me.LabelControl33.Text = "LabelControl33"
        Me.LabelControl34.Location = New System.Drawing.Point(12, 180)
        Me.LabelControl34.Name = "LabelControl34"
        Me.LabelControl34.Size = New System.Drawing.Size(380, 20)
        Me.LabelControl34.Text = "LabelControl34"
        Me.LabelControl35.Location = New System.Drawing.Point(12, 206)
        Me.LabelControl35.Name = "LabelControl35"
        Me.LabelControl35.Size = New System.Drawing.Size(380, 20)
        Me.LabelControl35.Text = "LabelControl35"
        Me.LabelControl36.Location = New System.Drawing.Point(12, 232)
        Me.LabelControl36.Name = "LabelControl36"
        Me.LabelControl36.Size = New System.Drawing.Size(380, 20)
        Me.LabelControl36.Text = "LabelControl36"
        Me.LabelControl37.Location = New System.Drawing.Point(12, 258)
        Me.LabelControl37.Name = "LabelControl37"
        Me.LabelControl37.Size = New System.Drawing.Size(380, 20)
        Me.LabelControl37.Text = "LabelControl37"
        Me.LabelControl38.Location = New System.Drawing.Point(12, 284)
        Me.LabelControl38.Name = "LabelControl38"
        Me.LabelControl38.Size = New System.Drawing.Size(380, 20)
        Me.LabelControl38.Text = "LabelControl38"
        Me.GroupControl2.Controls.Add(Me.LabelControl28)
        Me.GroupControl2.Controls.Add(Me.LabelControl29)
        Me.GroupControl2.Controls.Add(Me.LabelControl30)
        Me.GroupControl2.Controls.Add(Me.LabelControl31)
        Me.GroupControl2.Controls.Add(Me.LabelControl32)
        Me.GroupControl2.Controls.Add(Me.LabelControl33)
        Me.GroupControl2.Controls.Add(Me.LabelControl34)
        Me.GroupControl2.Controls.Add(Me.LabelControl35)
        Me.GroupControl2.Controls.Add(Me.LabelControl36)
        Me.GroupControl2.Controls.Add(Me.LabelControl37)
        Me.GroupControl2.Controls.Add(Me.LabelControl38)
        Me.GroupControl2.Location = New System.Drawing.Point(12, 40)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(420, 318)
        Me.GroupControl2.Text = "GroupControl2"
        Me.XtraTabControl2.Location = New System.Drawing.Point(12, 366)
        Me.TabPageTransaction.Controls.Add(Me.chkUseSeperateSeq)
        Me.TabPageTransaction.Controls.Add(Me.GroupBox5)
        Me.TabPageTransaction.Controls.Add(Me.GroupControl2)
        Me.TabPageTransaction.Controls.Add(Me.XtraTabControl2)
        Me.TabPageTransaction.Name = "TabPageTransaction"
        Me.TabPageTransaction.Text = "Transaction"
        Me.LblINCommon.Location = New System.Drawing.Point(12, 24)
        Me.LblINCommon.Name = "LblINCommon"
        Me.LblINCommon.Size = New System.Drawing.Size(380, 20)
        Me.LblINCommon.Text = "INCommon"
        Me.btnChangeINOperationTask.Location = New System.Drawing.Point(12, 50)
        Me.btnChangeINOperationTask.Name = "btnChangeINOperationTask"
        Me.btnChangeINOperationTask.Size = New System.Drawing.Size(150, 21)
        Me.btnChangeINOperationTask.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.lblDefaultINOperation.Location = New System.Drawing.Point(12, 77)
        Me.lblDefaultINOperation.Name = "lblDefaultINOperation"
        Me.lblDefaultINOperation.Size = New System.Drawing.Size(380, 20)
        Me.lblDefaultINOperation.Text = "DefaultINOperation"
        Me.chkenablePrinttagIN.Location = New System.Drawing.Point(12, 103)
        Me.chkenablePrinttagIN.Name = "chkenablePrinttagIN"
        Me.chkenablePrinttagIN.Size = New System.Drawing.Size(380, 20)
        Me.chkenablePrinttagIN.Text = "enablePrinttagIN"
        Me.GroupBox3.Controls.Add(Me.LblINCommon)
        Me.GroupBox3.Controls.Add(Me.btnChangeINOperationTask)
        Me.GroupBox3.Controls.Add(Me.lblDefaultINOperation)
        Me.GroupBox3.Controls.Add(Me.chkenablePrinttagIN)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(420, 137)
        Me.GroupBox3.Text = "GroupBox3"
        Me.LabelControl1.Location = New System.Drawing.Point(12, 24)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(380, 20)
        Me.LabelControl1.Text = "LabelControl1"
        Me.BtnChangeOUTOperationTask.Location = New System.Drawing.Point(12, 50)
        Me.BtnChangeOUTOperationTask.Name = "BtnChangeOUTOperationTask"
        Me.BtnChangeOUTOperationTask.Size = New System.Drawing.Size(150, 21)
        Me.BtnChangeOUTOperationTask.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.LabelControl2.Location = New System.Drawing.Point(12, 77)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(380, 20)
        Me.LabelControl2.Text = "LabelControl2"
        Me.chkAutoPrintTagOUT.Location = New System.Drawing.Point(12, 103)
        Me.chkAutoPrintTagOUT.Name = "chkAutoPrintTagOUT"
        Me.chkAutoPrintTagOUT.Size = New System.Drawing.Size(380, 20)
        Me.chkAutoPrintTagOUT.Text = "AutoPrintTagOUT"
        Me.LabelControl3.Location = New System.Drawing.Point(12, 129)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(380, 20)
        Me.LabelControl3.Text = "LabelControl3"
        Me.chkPromptUserIfNotRetrieveFollowRule.Location = New System.Drawing.Point(12, 155)
        Me.chkPromptUserIfNotRetrieveFollowRule.Name = "chkPromptUserIfNotRetrieveFollowRule"
        Me.chkPromptUserIfNotRetrieveFollowRule.Size = New System.Drawing.Size(380, 20)
        Me.chkPromptUserIfNotRetrieveFollowRule.Text = "PromptUserIfNotRetrieveFollowRule"
        Me.chkBlockUserRetrieveIfNotFollowRule.Location = New System.Drawing.Point(12, 181)
        Me.chkBlockUserRetrieveIfNotFollowRule.Name = "chkBlockUserRetrieveIfNotFollowRule"
        Me.chkBlockUserRetrieveIfNotFollowRule.Size = New System.Drawing.Size(380, 20)
        Me.chkBlockUserRetrieveIfNotFollowRule.Text = "BlockUserRetrieveIfNotFollowRule"
        Me.GroupBox4.Controls.Add(Me.LabelControl1)
        Me.GroupBox4.Controls.Add(Me.BtnChangeOUTOperationTask)
        Me.GroupBox4.Controls.Add(Me.LabelControl2)
        Me.GroupBox4.Controls.Add(Me.chkAutoPrintTagOUT)
        Me.GroupBox4.Controls.Add(Me.LabelControl3)
        Me.GroupBox4.Controls.Add(Me.chkPromptUserIfNotRetrieveFollowRule)
        Me.GroupBox4.Controls.Add(Me.chkBlockUserRetrieveIfNotFollowRule)
        Me.GroupBox4.Location = New System.Drawing.Point(452, 12)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(420, 215)
        Me.GroupBox4.Text = "GroupBox4"
        Me.chkEnableAutoUpdateItem.Location = New System.Drawing.Point(12, 24)
        Me.chkEnableAutoUpdateItem.Name = "chkEnableAutoUpdateItem"
        Me.chkEnableAutoUpdateItem.Size = New System.Drawing.Size(380, 20)
        Me.chkEnableAutoUpdateItem.Text = "EnableAutoUpdateItem"
        Me.GroupBox2.Controls.Add(Me.chkEnableAutoUpdateItem)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 157)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(420, 58)
        Me.GroupBox2.Text = "GroupBox2"
        Me.cmdINAddInfo.Location = New System.Drawing.Point(12, 24)
        Me.cmdINAddInfo.Name = "cmdINAddInfo"
        Me.cmdINAddInfo.Size = New System.Drawing.Size(160, 23)
        Me.cmdINAddInfo.Text = "INAddInfo"
        Me.cmdOUTAddInfo.Location = New System.Drawing.Point(12, 53)
        Me.cmdOUTAddInfo.Name = "cmdOUTAddInfo"
        Me.cmdOUTAddInfo.Size = New System.Drawing.Size(160, 23)
        Me.cmdOUTAddInfo.Text = "OUTAddInfo"
        Me.GroupBox11.Controls.Add(Me.cmdINAddInfo)
        Me.GroupBox11.Controls.Add(Me.cmdOUTAddInfo)
        Me.GroupBox11.Location = New System.Drawing.Point(12, 223)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(420, 90)
        Me.GroupBox11.Text = "GroupBox11"
        Me.chkAllowPartPick.Location = New System.Drawing.Point(12, 24)
        Me.chkAllowPartPick.Name = "chkAllowPartPick"
        Me.chkAllowPartPick.Size = New System.Drawing.Size(380, 20)
        Me.chkAllowPartPick.Properties.Caption = "AllowPartPick"
        Me.chkPickBasedOrderNo.Location = New System.Drawing.Point(12, 50)
        Me.chkPickBasedOrderNo.Name = "chkPickBasedOrderNo"
        Me.chkPickBasedOrderNo.Size = New System.Drawing.Size(380, 20)
        Me.chkPickBasedOrderNo.Properties.Caption = "PickBasedOrderNo"
        Me.chkGrpDoToInv.Location = New System.Drawing.Point(12, 76)
        Me.chkGrpDoToInv.Name = "chkGrpDoToInv"
        Me.chkGrpDoToInv.Size = New System.Drawing.Size(380, 20)
        Me.chkGrpDoToInv.Properties.Caption = "GrpDoToInv"
        Me.grpPickingBehaviours.Controls.Add(Me.chkAllowPartPick)
        Me.grpPickingBehaviours.Controls.Add(Me.chkPickBasedOrderNo)
        Me.grpPickingBehaviours.Controls.Add(Me.chkGrpDoToInv)
        Me.grpPickingBehaviours.Location = New System.Drawing.Point(452, 235)
        Me.grpPickingBehaviours.Name = "grpPickingBehaviours"
        Me.grpPickingBehaviours.Size = New System.Drawing.Size(420, 110)
        Me.grpPickingBehaviours.Text = "PickingBehaviours"
        Me.chkDisableSrMomeLog.Location = New System.Drawing.Point(12, 24)
        Me.chkDisableSrMomeLog.Name = "chkDisableSrMomeLog"
        Me.chkDisableSrMomeLog.Size = New System.Drawing.Size(380, 20)
        Me.chkDisableSrMomeLog.Properties.Caption = "DisableSrMomeLog"
        Me.gbCycleCountSetting.Controls.Add(Me.chkDisableSrMomeLog)
        Me.gbCycleCountSetting.Location = New System.Drawing.Point(12, 321)
        Me.gbCycleCountSetting.Name = "gbCycleCountSetting"
        Me.gbCycleCountSetting.Size = New System.Drawing.Size(420, 58)
        Me.gbCycleCountSetting.Text = "CycleCountSetting"
        Me.chkImportExcelSoPO.Location = New System.Drawing.Point(12, 24)
        Me.chkImportExcelSoPO.Name = "chkImportExcelSoPO"
        Me.chkImportExcelSoPO.Size = New System.Drawing.Size(380, 20)
        Me.chkImportExcelSoPO.Properties.Caption = "ImportExcelSoPO"
        Me.gbImportExcel.Controls.Add(Me.chkImportExcelSoPO)
        Me.gbImportExcel.Location = New System.Drawing.Point(452, 353)
        Me.gbImportExcel.Name = "gbImportExcel"
        Me.gbImportExcel.Size = New System.Drawing.Size(420, 58)
        Me.gbImportExcel.Text = "ImportExcel"
        Me.XtraTabPageOperation.Controls.Add(Me.GroupBox3)
        Me.XtraTabPageOperation.Controls.Add(Me.GroupBox4)
        Me.XtraTabPageOperation.Controls.Add(Me.GroupBox2)
        Me.XtraTabPageOperation.Controls.Add(Me.GroupBox11)
        Me.XtraTabPageOperation.Controls.Add(Me.grpPickingBehaviours)
        Me.XtraTabPageOperation.Controls.Add(Me.gbCycleCountSetting)
        Me.XtraTabPageOperation.Controls.Add(Me.gbImportExcel)
        Me.XtraTabPageOperation.Name = "XtraTabPageOperation"
        Me.XtraTabPageOperation.Text = "Operation"
        Me.LabelControl26.Location = New System.Drawing.Point(12, 24)
        Me.LabelControl26.Name = "LabelControl26"
        Me.LabelControl26.Size = New System.Drawing.Size(380, 20)
        Me.LabelControl26.Text = "LabelControl26"
        Me.lblResetDate.Location = New System.Drawing.Point(12, 50)
        Me.lblResetDate.Name = "lblResetDate"
        Me.lblResetDate.Size = New System.Drawing.Size(380, 20)
        Me.lblResetDate.Text = "ResetDate"
        Me.cmdResetHitRank.Location = New System.Drawing.Point(12, 76)
        Me.cmdResetHitRank.Name = "cmdResetHitRank"
        Me.cmdResetHitRank.Size = New System.Drawing.Size(160, 23)
        Me.cmdResetHitRank.Text = "ResetHitRank"
        Me.LabelControl27.Location = New System.Drawing.Point(12, 105)
        Me.LabelControl27.Name = "LabelControl27"
        Me.LabelControl27.Size = New System.Drawing.Size(380, 20)
        Me.LabelControl27.Text = "LabelControl27"
        Me.GroupBoxResetHitRank.Controls.Add(Me.LabelControl26)
        Me.GroupBoxResetHitRank.Controls.Add(Me.lblResetDate)
        Me.GroupBoxResetHitRank.Controls.Add(Me.cmdResetHitRank)
        Me.GroupBoxResetHitRank.Controls.Add(Me.LabelControl27)
        Me.GroupBoxResetHitRank.Location = New System.Drawing.Point(12, 12)
        Me.GroupBoxResetHitRank.Name = "GroupBoxResetHitRank"
        Me.GroupBoxResetHitRank.Size = New System.Drawing.Size(420, 139)
        Me.GroupBoxResetHitRank.Text = "GroupBoxResetHitRank"
        Me.LabelControl52.Location = New System.Drawing.Point(452, 12)
        Me.LabelControl52.Name = "LabelControl52"
        Me.LabelControl52.Size = New System.Drawing.Size(380, 20)
        Me.LabelControl52.Text = "LabelControl52"
        Me.glkCollation.Location = New System.Drawing.Point(452, 40)
        Me.glkCollation.Name = "glkCollation"
        Me.glkCollation.Size = New System.Drawing.Size(150, 21)
        Me.glkCollation.Properties.View = Me.GridLookUpEdit1View
        Me.GridLookUpEdit1View.Name = "GridLookUpEdit1View"
        Me.cmdChangeCollation.Location = New System.Drawing.Point(452, 69)
        Me.cmdChangeCollation.Name = "cmdChangeCollation"
        Me.cmdChangeCollation.Size = New System.Drawing.Size(160, 23)
        Me.cmdChangeCollation.Text = "ChangeCollation"
        Me.LabelControl53.Location = New System.Drawing.Point(452, 100)
        Me.LabelControl53.Name = "LabelControl53"
        Me.LabelControl53.Size = New System.Drawing.Size(380, 20)
        Me.LabelControl53.Text = "LabelControl53"
        Me.LabelControl54.Location = New System.Drawing.Point(452, 128)
        Me.LabelControl54.Name = "LabelControl54"
        Me.LabelControl54.Size = New System.Drawing.Size(380, 20)
        Me.LabelControl54.Text = "LabelControl54"
        Me.cmdRebuildCustomer.Location = New System.Drawing.Point(452, 156)
        Me.cmdRebuildCustomer.Name = "cmdRebuildCustomer"
        Me.cmdRebuildCustomer.Size = New System.Drawing.Size(160, 23)
        Me.cmdRebuildCustomer.Text = "RebuildCustomer"
        Me.LabelControl5.Location = New System.Drawing.Point(12, 159)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(380, 20)
        Me.LabelControl5.Text = "LabelControl5"
        Me.cmdRebuildSupplier.Location = New System.Drawing.Point(12, 187)
        Me.cmdRebuildSupplier.Name = "cmdRebuildSupplier"
        Me.cmdRebuildSupplier.Size = New System.Drawing.Size(160, 23)
        Me.cmdRebuildSupplier.Text = "RebuildSupplier"
        Me.LabelControl7.Location = New System.Drawing.Point(452, 187)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(380, 20)
        Me.LabelControl7.Text = "LabelControl7"
        Me.XtraTabPageMaintenance.Controls.Add(Me.GroupBoxResetHitRank)
        Me.XtraTabPageMaintenance.Controls.Add(Me.LabelControl52)
        Me.XtraTabPageMaintenance.Controls.Add(Me.glkCollation)
        Me.XtraTabPageMaintenance.Controls.Add(Me.cmdChangeCollation)
        Me.XtraTabPageMaintenance.Controls.Add(Me.LabelControl53)
        Me.XtraTabPageMaintenance.Controls.Add(Me.LabelControl54)
        Me.XtraTabPageMaintenance.Controls.Add(Me.cmdRebuildCustomer)
        Me.XtraTabPageMaintenance.Controls.Add(Me.LabelControl5)
        Me.XtraTabPageMaintenance.Controls.Add(Me.cmdRebuildSupplier)
        Me.XtraTabPageMaintenance.Controls.Add(Me.LabelControl7)
        Me.XtraTabPageMaintenance.Name = "XtraTabPageMaintenance"
        Me.XtraTabPageMaintenance.Text = "Maintenance"
        Me.cmdRecalculateAveragePrice.Location = New System.Drawing.Point(12, 12)
        Me.cmdRecalculateAveragePrice.Name = "cmdRecalculateAveragePrice"
        Me.cmdRecalculateAveragePrice.Size = New System.Drawing.Size(160, 23)
        Me.cmdRecalculateAveragePrice.Text = "RecalculateAveragePrice"
        Me.LabelControl48.Location = New System.Drawing.Point(452, 12)
        Me.LabelControl48.Name = "LabelControl48"
        Me.LabelControl48.Size = New System.Drawing.Size(380, 20)
        Me.LabelControl48.Text = "LabelControl48"
        Me.XtraTabCosting.Controls.Add(Me.cmdRecalculateAveragePrice)
        Me.XtraTabCosting.Controls.Add(Me.LabelControl48)
        Me.XtraTabCosting.Name = "XtraTabCosting"
        Me.XtraTabCosting.Text = "Costing"
        Me.LabelControl49.Location = New System.Drawing.Point(12, 12)
        Me.LabelControl49.Name = "LabelControl49"
        Me.LabelControl49.Size = New System.Drawing.Size(380, 20)
        Me.LabelControl49.Text = "LabelControl49"
        Me.lkProductEdition.Location = New System.Drawing.Point(452, 12)
        Me.lkProductEdition.Name = "lkProductEdition"
        Me.lkProductEdition.Size = New System.Drawing.Size(150, 21)
        Me.lkProductEdition.Properties.View = Me.GridView1
        Me.GridView1.Name = "GridView1"
        Me.lblProductModuleDesc.Location = New System.Drawing.Point(12, 40)
        Me.lblProductModuleDesc.Name = "lblProductModuleDesc"
        Me.lblProductModuleDesc.Size = New System.Drawing.Size(380, 20)
        Me.lblProductModuleDesc.Text = "ProductModuleDesc"
        Me.txtModuleDesc.Location = New System.Drawing.Point(452, 41)
        Me.txtModuleDesc.Name = "txtModuleDesc"
        Me.txtModuleDesc.Size = New System.Drawing.Size(500, 120)
        Me.lblCannotChangeMsg.Location = New System.Drawing.Point(12, 68)
        Me.lblCannotChangeMsg.Name = "lblCannotChangeMsg"
        Me.lblCannotChangeMsg.Size = New System.Drawing.Size(380, 20)
        Me.lblCannotChangeMsg.Text = "CannotChangeMsg"
        Me.XtraTabPageProductEdition.Controls.Add(Me.LabelControl49)
        Me.XtraTabPageProductEdition.Controls.Add(Me.lkProductEdition)
        Me.XtraTabPageProductEdition.Controls.Add(Me.lblProductModuleDesc)
        Me.XtraTabPageProductEdition.Controls.Add(Me.txtModuleDesc)
        Me.XtraTabPageProductEdition.Controls.Add(Me.lblCannotChangeMsg)
        Me.XtraTabPageProductEdition.Name = "XtraTabPageProductEdition"
        Me.XtraTabPageProductEdition.Text = "Product Edition"
        Me.lblLayoutCacheManagement.Location = New System.Drawing.Point(12, 12)
        Me.lblLayoutCacheManagement.Name = "lblLayoutCacheManagement"
        Me.lblLayoutCacheManagement.Size = New System.Drawing.Size(380, 20)
        Me.lblLayoutCacheManagement.Text = "LayoutCacheManagement"
        Me.cmdRemoveScreenLayout.Location = New System.Drawing.Point(12, 24)
        Me.cmdRemoveScreenLayout.Name = "cmdRemoveScreenLayout"
        Me.cmdRemoveScreenLayout.Size = New System.Drawing.Size(160, 23)
        Me.cmdRemoveScreenLayout.Text = "RemoveScreenLayout"
        Me.cmdRemoveGridLayout.Location = New System.Drawing.Point(12, 53)
        Me.cmdRemoveGridLayout.Name = "cmdRemoveGridLayout"
        Me.cmdRemoveGridLayout.Size = New System.Drawing.Size(160, 23)
        Me.cmdRemoveGridLayout.Text = "RemoveGridLayout"
        Me.gbLayoutManager.Controls.Add(Me.cmdRemoveScreenLayout)
        Me.gbLayoutManager.Controls.Add(Me.cmdRemoveGridLayout)
        Me.gbLayoutManager.Location = New System.Drawing.Point(452, 12)
        Me.gbLayoutManager.Name = "gbLayoutManager"
        Me.gbLayoutManager.Size = New System.Drawing.Size(420, 90)
        Me.gbLayoutManager.Text = "LayoutManager"
        Me.cmdSaveLayoutIntoServer.Location = New System.Drawing.Point(12, 24)
        Me.cmdSaveLayoutIntoServer.Name = "cmdSaveLayoutIntoServer"
        Me.cmdSaveLayoutIntoServer.Size = New System.Drawing.Size(160, 23)
        Me.cmdSaveLayoutIntoServer.Text = "SaveLayoutIntoServer"
        Me.LabelControl9.Location = New System.Drawing.Point(12, 53)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(380, 20)
        Me.LabelControl9.Text = "LabelControl9"
        Me.cmdSaveGridLayoutIntoServer.Location = New System.Drawing.Point(12, 79)
        Me.cmdSaveGridLayoutIntoServer.Name = "cmdSaveGridLayoutIntoServer"
        Me.cmdSaveGridLayoutIntoServer.Size = New System.Drawing.Size(160, 23)
        Me.cmdSaveGridLayoutIntoServer.Text = "SaveGridLayoutIntoServer"
        Me.LabelControl11.Location = New System.Drawing.Point(12, 108)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(380, 20)
        Me.LabelControl11.Text = "LabelControl11"
        Me.cmdLoadScreenLayoutFromServer.Location = New System.Drawing.Point(12, 134)
        Me.cmdLoadScreenLayoutFromServer.Name = "cmdLoadScreenLayoutFromServer"
        Me.cmdLoadScreenLayoutFromServer.Size = New System.Drawing.Size(160, 23)
        Me.cmdLoadScreenLayoutFromServer.Text = "LoadScreenLayoutFromServer"
        Me.LabelControl13.Location = New System.Drawing.Point(12, 163)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(380, 20)
        Me.LabelControl13.Text = "LabelControl13"
        Me.cmdLoadGridLayoutFromServer.Location = New System.Drawing.Point(12, 189)
        Me.cmdLoadGridLayoutFromServer.Name = "cmdLoadGridLayoutFromServer"
        Me.cmdLoadGridLayoutFromServer.Size = New System.Drawing.Size(160, 23)
        Me.cmdLoadGridLayoutFromServer.Text = "LoadGridLayoutFromServer"
        Me.LabelControl15.Location = New System.Drawing.Point(12, 218)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(380, 20)
        Me.LabelControl15.Text = "LabelControl15"
        Me.GroupBox10.Controls.Add(Me.cmdSaveLayoutIntoServer)
        Me.GroupBox10.Controls.Add(Me.LabelControl9)
        Me.GroupBox10.Controls.Add(Me.cmdSaveGridLayoutIntoServer)
        Me.GroupBox10.Controls.Add(Me.LabelControl11)
        Me.GroupBox10.Controls.Add(Me.cmdLoadScreenLayoutFromServer)
        Me.GroupBox10.Controls.Add(Me.LabelControl13)
        Me.GroupBox10.Controls.Add(Me.cmdLoadGridLayoutFromServer)
        Me.GroupBox10.Controls.Add(Me.LabelControl15)
        Me.GroupBox10.Location = New System.Drawing.Point(12, 40)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(420, 252)
        Me.GroupBox10.Text = "GroupBox10"
        Me.XtraTpLayoutCache.Controls.Add(Me.lblLayoutCacheManagement)
        Me.XtraTpLayoutCache.Controls.Add(Me.gbLayoutManager)
        Me.XtraTpLayoutCache.Controls.Add(Me.GroupBox10)
        Me.XtraTpLayoutCache.Name = "XtraTpLayoutCache"
        Me.XtraTpLayoutCache.Text = "Layout"
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.XtraTabControl1.Location = New System.Drawing.Point(0, 0)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.Size = New System.Drawing.Size(900, 620)
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage1, Me.XtraTPDateTime, Me.TabPageTransaction, Me.XtraTabPageOperation, Me.XtraTabPageMaintenance, Me.XtraTabCosting, Me.XtraTabPageProductEdition, Me.XtraTpLayoutCache})
        Me.XtraTabControl1.SelectedTabPage = Me.XtraTabPage1
        Me.cmdSave.Location = New System.Drawing.Point(640, 630)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(110, 23)
        Me.cmdSave.Text = "Save"
        Me.cmdClose.Location = New System.Drawing.Point(760, 630)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(110, 23)
        Me.cmdClose.Text = "Close"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 665)
        Me.Controls.Add(Me.XtraTabControl1)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdClose)
        Me.Name = "XtraFrmSystemSetting"
        Me.Text = "System Setting"
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents XtraTabPage1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblSelLanguage As System.Windows.Forms.Label
    Friend WithEvents cmbLanguage As System.Windows.Forms.ComboBox
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents CurrencyLookupEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents chkEnableUOMConversion As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbNumDecimal As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents XtraTabPageMaintenance As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GroupBoxResetHitRank As System.Windows.Forms.GroupBox
    Friend WithEvents LabelControl26 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblResetDate As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdResetHitRank As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl27 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents rdUseCustomCat As System.Windows.Forms.RadioButton
    Friend WithEvents rdUseGeneral As System.Windows.Forms.RadioButton
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl28 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl29 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl30 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl31 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl32 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl33 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl34 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl35 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl36 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl37 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl38 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtCurrSymbol As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl51 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl50 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkCurrSymbol As System.Windows.Forms.CheckBox
    Friend WithEvents XtraTPDateTime As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbDateSeparator As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbDateFormat As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblDateSample As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LabelControl53 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents glkCollation As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridLookUpEdit1View As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LabelControl52 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdChangeCollation As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl54 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TabPageTransaction As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabControl2 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents XtraTabPage7 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage8 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage9 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage10 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage11 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage12 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage13 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage14 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage15 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmbPackingPostfix As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txtPackingPrefix As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmbDoPostfix As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txtDoPrefix As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmbInvoicePostfix As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txtInvoicePrefix As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmbSalesPaymentPostfix As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txtSalesPaymentPrefix As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl16 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmbSalesReturnPostfix As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txtSalesReturnPrefix As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl18 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmbPOPostfix As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txtPoPrefix As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl20 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmbGrnPostfix As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txtGRNPrefix As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl22 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmbPoPayPostfix As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txtPoPayPrefix As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl24 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmbGoodReturnPostfix As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txtGoodsReturnPrefix As DevExpress.XtraEditors.TextEdit
    Friend WithEvents XtraTabPage2 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents txtShipPrefix As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl39 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmbShipPostfix As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents XtraTabPage3 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage4 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage5 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmbQuotePostfix As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txtQuotePrefix As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmbSOPostfix As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txtSOPrefix As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl41 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmbPickingPostfix As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txtPickingPrefix As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl43 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmbCashSalesPostfix As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txtCashSalesPrefix As DevExpress.XtraEditors.TextEdit
    Friend WithEvents XtraTabPage16 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents LabelControl45 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmbPurchaseBillPostfix As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txtPurchaseBillPrefix As DevExpress.XtraEditors.TextEdit
    Friend WithEvents XtraTabPageOperation As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnChangeOUTOperationTask As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkBlockUserRetrieveIfNotFollowRule As System.Windows.Forms.CheckBox
    Friend WithEvents chkPromptUserIfNotRetrieveFollowRule As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoPrintTagOUT As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnChangeINOperationTask As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LblINCommon As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblDefaultINOperation As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkenablePrinttagIN As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkEnableAutoUpdateItem As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdOUTAddInfo As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdINAddInfo As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbCurrDecimal As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents XtraTabCosting As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents cmdRecalculateAveragePrice As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl48 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents XtraTabPageProductEdition As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents txtModuleDesc As System.Windows.Forms.RichTextBox
    Friend WithEvents lblProductModuleDesc As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl49 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lkProductEdition As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents XtraTpLayoutCache As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents lblLayoutCacheManagement As DevExpress.XtraEditors.LabelControl
    Friend WithEvents gbLayoutManager As System.Windows.Forms.GroupBox
    Friend WithEvents cmdRemoveScreenLayout As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdRemoveGridLayout As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblCannotChangeMsg As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtQuoteNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtSONo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtPickingNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtPackingNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtShipNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtDoNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtInvoiceNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtSalesPaymentNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtSalesReturnNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtCashSalesNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtPoNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtGRNNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtPurchaseBillNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtPoPayNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtGoodsReturnNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmdRebuildSupplier As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdRebuildCustomer As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdLoadScreenLayoutFromServer As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdLoadGridLayoutFromServer As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSaveLayoutIntoServer As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSaveGridLayoutIntoServer As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl15 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents glkTaxScheme As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbPrinter As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents gbTreeLocation As System.Windows.Forms.GroupBox
    Friend WithEvents chkEnableTreeStructure As System.Windows.Forms.CheckBox
    Friend WithEvents chkUseSeperateSeq As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents chkDirectPrintPreview As System.Windows.Forms.CheckBox
    Friend WithEvents grpPickingBehaviours As System.Windows.Forms.GroupBox
    Friend WithEvents chkAllowPartPick As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents gbCycleCountSetting As System.Windows.Forms.GroupBox
    Friend WithEvents chkDisableSrMomeLog As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkGrpDoToInv As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents gbImportExcel As System.Windows.Forms.GroupBox
    Friend WithEvents chkImportExcelSoPO As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkPickBasedOrderNo As DevExpress.XtraEditors.CheckEdit
    Private blnIsLoading As Boolean
    Private dsCurrency As System.Data.DataSet
    Private dsCollation As System.Data.DataSet
    Private dsTaxScheme As System.Data.DataSet
    Private dsLanguage As System.Data.DataSet
    Private objProductEdition As ClsProductEdition
    Private dsProductEdition As System.Data.DataSet
End Class
