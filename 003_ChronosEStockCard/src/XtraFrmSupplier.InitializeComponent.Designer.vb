Partial Class XtraFrmSupplier
    Inherits DevExpress.XtraEditors.XtraForm

    Private WithEvents sbCustomization As DevExpress.XtraEditors.SimpleButton

    ' The designer code: the controls the supplier form declares, in a plain layout.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.XtraTabControlSupplier = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPageMain = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabPageCustom = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabPageShipping = New DevExpress.XtraTab.XtraTabPage()
        Me.GrpctrlMainSupplier = New DevExpress.XtraEditors.GroupControl()
        Me.lblSuppCode = New DevExpress.XtraEditors.LabelControl()
        Me.txtSuppCode = New DevExpress.XtraEditors.TextEdit()
        Me.lblsuppName = New DevExpress.XtraEditors.LabelControl()
        Me.txtSuppName = New DevExpress.XtraEditors.TextEdit()
        Me.lblsuppGroup = New DevExpress.XtraEditors.LabelControl()
        Me.LookUpSuppGroup = New DevExpress.XtraEditors.LookUpEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LookUpPaymentTerm = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblsuppCurrency = New DevExpress.XtraEditors.LabelControl()
        Me.LookUpCurrency = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblsuppWebURL = New DevExpress.XtraEditors.LabelControl()
        Me.txtSuppURL = New DevExpress.XtraEditors.TextEdit()
        Me.GrpctrlAddress = New DevExpress.XtraEditors.GroupControl()
        Me.lblAddress1 = New DevExpress.XtraEditors.LabelControl()
        Me.txtAddress1 = New DevExpress.XtraEditors.TextEdit()
        Me.lblAddress2 = New DevExpress.XtraEditors.LabelControl()
        Me.txtAddress2 = New DevExpress.XtraEditors.TextEdit()
        Me.lblAddress3 = New DevExpress.XtraEditors.LabelControl()
        Me.txtAddress3 = New DevExpress.XtraEditors.TextEdit()
        Me.lblAddress4 = New DevExpress.XtraEditors.LabelControl()
        Me.txtAddress4 = New DevExpress.XtraEditors.TextEdit()
        Me.lblCity = New DevExpress.XtraEditors.LabelControl()
        Me.txtCity = New DevExpress.XtraEditors.TextEdit()
        Me.lblState = New DevExpress.XtraEditors.LabelControl()
        Me.cmbState = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.txtPostCode = New DevExpress.XtraEditors.TextEdit()
        Me.lblCountry = New DevExpress.XtraEditors.LabelControl()
        Me.cmbCountry = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.GrpctrlPhone = New DevExpress.XtraEditors.GroupControl()
        Me.lblPhoneNo = New DevExpress.XtraEditors.LabelControl()
        Me.txtPhoneStart = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.txtPhoneNo = New DevExpress.XtraEditors.TextEdit()
        Me.lblFaxNo = New DevExpress.XtraEditors.LabelControl()
        Me.txtfaxStart = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.txtFaxNo = New DevExpress.XtraEditors.TextEdit()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.lblContactPerson = New DevExpress.XtraEditors.LabelControl()
        Me.txtContactPerson = New DevExpress.XtraEditors.TextEdit()
        Me.lblPosition = New DevExpress.XtraEditors.LabelControl()
        Me.txtPosition = New DevExpress.XtraEditors.TextEdit()
        Me.lblEmail = New DevExpress.XtraEditors.LabelControl()
        Me.txtEmail = New DevExpress.XtraEditors.TextEdit()
        Me.GrpCtrlPurchaseItem = New DevExpress.XtraEditors.GroupControl()
        Me.GridCtrlSellItem = New DevExpress.XtraGrid.GridControl()
        Me.GridViewItemSupp = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.cmdEditItemSupp = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdLinkSupplierItems = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControlSupplierCustomInfo = New DevExpress.XtraLayout.LayoutControl()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.reserve_col1 = New DevExpress.XtraEditors.TextEdit()
        Me.reserve_col2 = New DevExpress.XtraEditors.TextEdit()
        Me.reserve_col3 = New DevExpress.XtraEditors.TextEdit()
        Me.reserve_col4 = New DevExpress.XtraEditors.TextEdit()
        Me.reserve_col5 = New DevExpress.XtraEditors.TextEdit()
        Me.reserve_col6 = New DevExpress.XtraEditors.TextEdit()
        Me.reserve_col7 = New DevExpress.XtraEditors.TextEdit()
        Me.reserve_col8 = New DevExpress.XtraEditors.TextEdit()
        Me.reserve_col9 = New DevExpress.XtraEditors.CheckEdit()
        Me.reserve_col10 = New DevExpress.XtraEditors.CheckEdit()
        Me.reserve_col11 = New DevExpress.XtraEditors.DateEdit()
        Me.reserve_col12 = New DevExpress.XtraEditors.DateEdit()
        Me.reserve_col13 = New DevExpress.XtraEditors.SpinEdit()
        Me.reserve_col14 = New DevExpress.XtraEditors.SpinEdit()
        Me.reserve_col15 = New DevExpress.XtraEditors.MemoEdit()
        Me.sbCustomization = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.gcShipping = New DevExpress.XtraEditors.GroupControl()
        Me.chkCheckSameAsCompanyAddress = New DevExpress.XtraEditors.CheckEdit()
        Me.lblShippingCompName = New DevExpress.XtraEditors.LabelControl()
        Me.txtShipCompName = New DevExpress.XtraEditors.TextEdit()
        Me.lblShipAddress1 = New DevExpress.XtraEditors.LabelControl()
        Me.txtShipAddress1 = New DevExpress.XtraEditors.TextEdit()
        Me.lblShipAddress2 = New DevExpress.XtraEditors.LabelControl()
        Me.txtShipAddress2 = New DevExpress.XtraEditors.TextEdit()
        Me.lblShipAddress3 = New DevExpress.XtraEditors.LabelControl()
        Me.txtShipAddress3 = New DevExpress.XtraEditors.TextEdit()
        Me.lblShipAddress4 = New DevExpress.XtraEditors.LabelControl()
        Me.txtShipAddress4 = New DevExpress.XtraEditors.TextEdit()
        Me.lblShipCity = New DevExpress.XtraEditors.LabelControl()
        Me.txtShipCity = New DevExpress.XtraEditors.TextEdit()
        Me.lblShipState = New DevExpress.XtraEditors.LabelControl()
        Me.txtShipState = New DevExpress.XtraEditors.TextEdit()
        Me.lblShipPostCode = New DevExpress.XtraEditors.LabelControl()
        Me.txtShipPostCode = New DevExpress.XtraEditors.TextEdit()
        Me.lblShipCountry = New DevExpress.XtraEditors.LabelControl()
        Me.cmbShipCountry = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.lblShipContactPerson = New DevExpress.XtraEditors.LabelControl()
        Me.txtShipContactPerson = New DevExpress.XtraEditors.TextEdit()
        Me.lblShipPhoneNo = New DevExpress.XtraEditors.LabelControl()
        Me.txtShipPhoneNO = New DevExpress.XtraEditors.TextEdit()
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton()
        Me.ToolTipSupplier = New DevExpress.Utils.ToolTipController(Me.components)
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.SuspendLayout()
        'XtraTabControlSupplier
        Me.XtraTabControlSupplier.TabPages.Add(Me.XtraTabPageMain)
        Me.XtraTabControlSupplier.TabPages.Add(Me.XtraTabPageCustom)
        Me.XtraTabControlSupplier.TabPages.Add(Me.XtraTabPageShipping)
        Me.XtraTabControlSupplier.Location = New System.Drawing.Point(0, 0)
        Me.XtraTabControlSupplier.Size = New System.Drawing.Size(760, 520)
        Me.XtraTabControlSupplier.Name = "XtraTabControlSupplier"
        'XtraTabPageMain
        Me.XtraTabPageMain.Controls.Add(Me.GrpctrlMainSupplier)
        Me.XtraTabPageMain.Controls.Add(Me.GrpctrlAddress)
        Me.XtraTabPageMain.Controls.Add(Me.GrpctrlPhone)
        Me.XtraTabPageMain.Controls.Add(Me.GroupControl1)
        Me.XtraTabPageMain.Controls.Add(Me.GrpCtrlPurchaseItem)
        Me.XtraTabPageMain.Name = "XtraTabPageMain"
        Me.XtraTabPageMain.Text = "Main"
        'XtraTabPageCustom
        Me.XtraTabPageCustom.Controls.Add(Me.LayoutControlSupplierCustomInfo)
        Me.XtraTabPageCustom.Name = "XtraTabPageCustom"
        Me.XtraTabPageCustom.Text = "Custom"
        'XtraTabPageShipping
        Me.XtraTabPageShipping.Controls.Add(Me.gcShipping)
        Me.XtraTabPageShipping.Name = "XtraTabPageShipping"
        Me.XtraTabPageShipping.Text = "Shipping"
        'GrpctrlMainSupplier
        Me.GrpctrlMainSupplier.Controls.Add(Me.lblSuppCode)
        Me.GrpctrlMainSupplier.Controls.Add(Me.txtSuppCode)
        Me.GrpctrlMainSupplier.Controls.Add(Me.lblsuppName)
        Me.GrpctrlMainSupplier.Controls.Add(Me.txtSuppName)
        Me.GrpctrlMainSupplier.Controls.Add(Me.lblsuppGroup)
        Me.GrpctrlMainSupplier.Controls.Add(Me.LookUpSuppGroup)
        Me.GrpctrlMainSupplier.Controls.Add(Me.LabelControl4)
        Me.GrpctrlMainSupplier.Controls.Add(Me.LookUpPaymentTerm)
        Me.GrpctrlMainSupplier.Controls.Add(Me.lblsuppCurrency)
        Me.GrpctrlMainSupplier.Controls.Add(Me.LookUpCurrency)
        Me.GrpctrlMainSupplier.Controls.Add(Me.lblsuppWebURL)
        Me.GrpctrlMainSupplier.Controls.Add(Me.txtSuppURL)
        Me.GrpctrlMainSupplier.Location = New System.Drawing.Point(5, 5)
        Me.GrpctrlMainSupplier.Size = New System.Drawing.Size(370, 185)
        Me.GrpctrlMainSupplier.Name = "GrpctrlMainSupplier"
        Me.GrpctrlMainSupplier.Text = "Supplier"
        'lblSuppCode
        Me.lblSuppCode.Location = New System.Drawing.Point(10, 30)
        Me.lblSuppCode.Size = New System.Drawing.Size(100, 13)
        Me.lblSuppCode.Name = "lblSuppCode"
        Me.lblSuppCode.Text = "Supplier Code"
        'txtSuppCode
        Me.txtSuppCode.Location = New System.Drawing.Point(115, 27)
        Me.txtSuppCode.Size = New System.Drawing.Size(245, 20)
        Me.txtSuppCode.Name = "txtSuppCode"
        'lblsuppName
        Me.lblsuppName.Location = New System.Drawing.Point(10, 56)
        Me.lblsuppName.Size = New System.Drawing.Size(100, 13)
        Me.lblsuppName.Name = "lblsuppName"
        Me.lblsuppName.Text = "Supplier Name"
        'txtSuppName
        Me.txtSuppName.Location = New System.Drawing.Point(115, 53)
        Me.txtSuppName.Size = New System.Drawing.Size(245, 20)
        Me.txtSuppName.Name = "txtSuppName"
        'lblsuppGroup
        Me.lblsuppGroup.Location = New System.Drawing.Point(10, 82)
        Me.lblsuppGroup.Size = New System.Drawing.Size(100, 13)
        Me.lblsuppGroup.Name = "lblsuppGroup"
        Me.lblsuppGroup.Text = "Supplier Group"
        'LookUpSuppGroup
        Me.LookUpSuppGroup.Location = New System.Drawing.Point(115, 79)
        Me.LookUpSuppGroup.Size = New System.Drawing.Size(245, 20)
        Me.LookUpSuppGroup.Name = "LookUpSuppGroup"
        'LabelControl4
        Me.LabelControl4.Location = New System.Drawing.Point(10, 108)
        Me.LabelControl4.Size = New System.Drawing.Size(100, 13)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Text = "Payment Term"
        'LookUpPaymentTerm
        Me.LookUpPaymentTerm.Location = New System.Drawing.Point(115, 105)
        Me.LookUpPaymentTerm.Size = New System.Drawing.Size(245, 20)
        Me.LookUpPaymentTerm.Name = "LookUpPaymentTerm"
        'lblsuppCurrency
        Me.lblsuppCurrency.Location = New System.Drawing.Point(10, 134)
        Me.lblsuppCurrency.Size = New System.Drawing.Size(100, 13)
        Me.lblsuppCurrency.Name = "lblsuppCurrency"
        Me.lblsuppCurrency.Text = "Currency"
        'LookUpCurrency
        Me.LookUpCurrency.Location = New System.Drawing.Point(115, 131)
        Me.LookUpCurrency.Size = New System.Drawing.Size(245, 20)
        Me.LookUpCurrency.Name = "LookUpCurrency"
        'lblsuppWebURL
        Me.lblsuppWebURL.Location = New System.Drawing.Point(10, 160)
        Me.lblsuppWebURL.Size = New System.Drawing.Size(100, 13)
        Me.lblsuppWebURL.Name = "lblsuppWebURL"
        Me.lblsuppWebURL.Text = "Web URL"
        'txtSuppURL
        Me.txtSuppURL.Location = New System.Drawing.Point(115, 157)
        Me.txtSuppURL.Size = New System.Drawing.Size(245, 20)
        Me.txtSuppURL.Name = "txtSuppURL"
        'GrpctrlAddress
        Me.GrpctrlAddress.Controls.Add(Me.lblAddress1)
        Me.GrpctrlAddress.Controls.Add(Me.txtAddress1)
        Me.GrpctrlAddress.Controls.Add(Me.lblAddress2)
        Me.GrpctrlAddress.Controls.Add(Me.txtAddress2)
        Me.GrpctrlAddress.Controls.Add(Me.lblAddress3)
        Me.GrpctrlAddress.Controls.Add(Me.txtAddress3)
        Me.GrpctrlAddress.Controls.Add(Me.lblAddress4)
        Me.GrpctrlAddress.Controls.Add(Me.txtAddress4)
        Me.GrpctrlAddress.Controls.Add(Me.lblCity)
        Me.GrpctrlAddress.Controls.Add(Me.txtCity)
        Me.GrpctrlAddress.Controls.Add(Me.lblState)
        Me.GrpctrlAddress.Controls.Add(Me.cmbState)
        Me.GrpctrlAddress.Controls.Add(Me.LabelControl3)
        Me.GrpctrlAddress.Controls.Add(Me.txtPostCode)
        Me.GrpctrlAddress.Controls.Add(Me.lblCountry)
        Me.GrpctrlAddress.Controls.Add(Me.cmbCountry)
        Me.GrpctrlAddress.Location = New System.Drawing.Point(380, 5)
        Me.GrpctrlAddress.Size = New System.Drawing.Size(370, 245)
        Me.GrpctrlAddress.Name = "GrpctrlAddress"
        Me.GrpctrlAddress.Text = "Address"
        'lblAddress1
        Me.lblAddress1.Location = New System.Drawing.Point(10, 30)
        Me.lblAddress1.Size = New System.Drawing.Size(100, 13)
        Me.lblAddress1.Name = "lblAddress1"
        Me.lblAddress1.Text = "Address 1"
        'txtAddress1
        Me.txtAddress1.Location = New System.Drawing.Point(115, 27)
        Me.txtAddress1.Size = New System.Drawing.Size(245, 20)
        Me.txtAddress1.Name = "txtAddress1"
        'lblAddress2
        Me.lblAddress2.Location = New System.Drawing.Point(10, 56)
        Me.lblAddress2.Size = New System.Drawing.Size(100, 13)
        Me.lblAddress2.Name = "lblAddress2"
        Me.lblAddress2.Text = "Address 2"
        'txtAddress2
        Me.txtAddress2.Location = New System.Drawing.Point(115, 53)
        Me.txtAddress2.Size = New System.Drawing.Size(245, 20)
        Me.txtAddress2.Name = "txtAddress2"
        'lblAddress3
        Me.lblAddress3.Location = New System.Drawing.Point(10, 82)
        Me.lblAddress3.Size = New System.Drawing.Size(100, 13)
        Me.lblAddress3.Name = "lblAddress3"
        Me.lblAddress3.Text = "Address 3"
        'txtAddress3
        Me.txtAddress3.Location = New System.Drawing.Point(115, 79)
        Me.txtAddress3.Size = New System.Drawing.Size(245, 20)
        Me.txtAddress3.Name = "txtAddress3"
        'lblAddress4
        Me.lblAddress4.Location = New System.Drawing.Point(10, 108)
        Me.lblAddress4.Size = New System.Drawing.Size(100, 13)
        Me.lblAddress4.Name = "lblAddress4"
        Me.lblAddress4.Text = "Address 4"
        'txtAddress4
        Me.txtAddress4.Location = New System.Drawing.Point(115, 105)
        Me.txtAddress4.Size = New System.Drawing.Size(245, 20)
        Me.txtAddress4.Name = "txtAddress4"
        'lblCity
        Me.lblCity.Location = New System.Drawing.Point(10, 134)
        Me.lblCity.Size = New System.Drawing.Size(100, 13)
        Me.lblCity.Name = "lblCity"
        Me.lblCity.Text = "City"
        'txtCity
        Me.txtCity.Location = New System.Drawing.Point(115, 131)
        Me.txtCity.Size = New System.Drawing.Size(245, 20)
        Me.txtCity.Name = "txtCity"
        'lblState
        Me.lblState.Location = New System.Drawing.Point(10, 160)
        Me.lblState.Size = New System.Drawing.Size(100, 13)
        Me.lblState.Name = "lblState"
        Me.lblState.Text = "State"
        'cmbState
        Me.cmbState.Location = New System.Drawing.Point(115, 157)
        Me.cmbState.Size = New System.Drawing.Size(245, 20)
        Me.cmbState.Name = "cmbState"
        'LabelControl3
        Me.LabelControl3.Location = New System.Drawing.Point(10, 186)
        Me.LabelControl3.Size = New System.Drawing.Size(100, 13)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Text = "Post Code"
        'txtPostCode
        Me.txtPostCode.Location = New System.Drawing.Point(115, 183)
        Me.txtPostCode.Size = New System.Drawing.Size(245, 20)
        Me.txtPostCode.Name = "txtPostCode"
        'lblCountry
        Me.lblCountry.Location = New System.Drawing.Point(10, 212)
        Me.lblCountry.Size = New System.Drawing.Size(100, 13)
        Me.lblCountry.Name = "lblCountry"
        Me.lblCountry.Text = "Country"
        'cmbCountry
        Me.cmbCountry.Location = New System.Drawing.Point(115, 209)
        Me.cmbCountry.Size = New System.Drawing.Size(245, 20)
        Me.cmbCountry.Name = "cmbCountry"
        'GrpctrlPhone
        Me.GrpctrlPhone.Controls.Add(Me.lblPhoneNo)
        Me.GrpctrlPhone.Controls.Add(Me.txtPhoneStart)
        Me.GrpctrlPhone.Controls.Add(Me.LabelControl1)
        Me.GrpctrlPhone.Controls.Add(Me.txtPhoneNo)
        Me.GrpctrlPhone.Controls.Add(Me.lblFaxNo)
        Me.GrpctrlPhone.Controls.Add(Me.txtfaxStart)
        Me.GrpctrlPhone.Controls.Add(Me.LabelControl2)
        Me.GrpctrlPhone.Controls.Add(Me.txtFaxNo)
        Me.GrpctrlPhone.Location = New System.Drawing.Point(5, 255)
        Me.GrpctrlPhone.Size = New System.Drawing.Size(370, 85)
        Me.GrpctrlPhone.Name = "GrpctrlPhone"
        Me.GrpctrlPhone.Text = "Phone"
        'lblPhoneNo
        Me.lblPhoneNo.Location = New System.Drawing.Point(10, 30)
        Me.lblPhoneNo.Size = New System.Drawing.Size(100, 13)
        Me.lblPhoneNo.Name = "lblPhoneNo"
        Me.lblPhoneNo.Text = "Phone No."
        'txtPhoneStart
        Me.txtPhoneStart.Location = New System.Drawing.Point(115, 27)
        Me.txtPhoneStart.Size = New System.Drawing.Size(50, 20)
        Me.txtPhoneStart.Name = "txtPhoneStart"
        'LabelControl1
        Me.LabelControl1.Location = New System.Drawing.Point(170, 30)
        Me.LabelControl1.Size = New System.Drawing.Size(10, 13)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Text = "-"
        'txtPhoneNo
        Me.txtPhoneNo.Location = New System.Drawing.Point(185, 27)
        Me.txtPhoneNo.Size = New System.Drawing.Size(175, 20)
        Me.txtPhoneNo.Name = "txtPhoneNo"
        'lblFaxNo
        Me.lblFaxNo.Location = New System.Drawing.Point(10, 56)
        Me.lblFaxNo.Size = New System.Drawing.Size(100, 13)
        Me.lblFaxNo.Name = "lblFaxNo"
        Me.lblFaxNo.Text = "Fax No."
        'txtfaxStart
        Me.txtfaxStart.Location = New System.Drawing.Point(115, 53)
        Me.txtfaxStart.Size = New System.Drawing.Size(50, 20)
        Me.txtfaxStart.Name = "txtfaxStart"
        'LabelControl2
        Me.LabelControl2.Location = New System.Drawing.Point(170, 56)
        Me.LabelControl2.Size = New System.Drawing.Size(10, 13)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Text = "-"
        'txtFaxNo
        Me.txtFaxNo.Location = New System.Drawing.Point(185, 53)
        Me.txtFaxNo.Size = New System.Drawing.Size(175, 20)
        Me.txtFaxNo.Name = "txtFaxNo"
        'GroupControl1
        Me.GroupControl1.Controls.Add(Me.lblContactPerson)
        Me.GroupControl1.Controls.Add(Me.txtContactPerson)
        Me.GroupControl1.Controls.Add(Me.lblPosition)
        Me.GroupControl1.Controls.Add(Me.txtPosition)
        Me.GroupControl1.Controls.Add(Me.lblEmail)
        Me.GroupControl1.Controls.Add(Me.txtEmail)
        Me.GroupControl1.Location = New System.Drawing.Point(380, 255)
        Me.GroupControl1.Size = New System.Drawing.Size(370, 110)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Text = "Contact"
        'lblContactPerson
        Me.lblContactPerson.Location = New System.Drawing.Point(10, 30)
        Me.lblContactPerson.Size = New System.Drawing.Size(100, 13)
        Me.lblContactPerson.Name = "lblContactPerson"
        Me.lblContactPerson.Text = "Contact Person"
        'txtContactPerson
        Me.txtContactPerson.Location = New System.Drawing.Point(115, 27)
        Me.txtContactPerson.Size = New System.Drawing.Size(245, 20)
        Me.txtContactPerson.Name = "txtContactPerson"
        'lblPosition
        Me.lblPosition.Location = New System.Drawing.Point(10, 56)
        Me.lblPosition.Size = New System.Drawing.Size(100, 13)
        Me.lblPosition.Name = "lblPosition"
        Me.lblPosition.Text = "Position"
        'txtPosition
        Me.txtPosition.Location = New System.Drawing.Point(115, 53)
        Me.txtPosition.Size = New System.Drawing.Size(245, 20)
        Me.txtPosition.Name = "txtPosition"
        'lblEmail
        Me.lblEmail.Location = New System.Drawing.Point(10, 82)
        Me.lblEmail.Size = New System.Drawing.Size(100, 13)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Text = "E-mail"
        'txtEmail
        Me.txtEmail.Location = New System.Drawing.Point(115, 79)
        Me.txtEmail.Size = New System.Drawing.Size(245, 20)
        Me.txtEmail.Name = "txtEmail"
        'GrpCtrlPurchaseItem
        Me.GrpCtrlPurchaseItem.Controls.Add(Me.GridCtrlSellItem)
        Me.GrpCtrlPurchaseItem.Controls.Add(Me.cmdEditItemSupp)
        Me.GrpCtrlPurchaseItem.Controls.Add(Me.cmdLinkSupplierItems)
        Me.GrpCtrlPurchaseItem.Location = New System.Drawing.Point(5, 370)
        Me.GrpCtrlPurchaseItem.Size = New System.Drawing.Size(745, 120)
        Me.GrpCtrlPurchaseItem.Name = "GrpCtrlPurchaseItem"
        Me.GrpCtrlPurchaseItem.Text = "Purchase Items"
        'GridCtrlSellItem
        Me.GridCtrlSellItem.Location = New System.Drawing.Point(5, 25)
        Me.GridCtrlSellItem.Size = New System.Drawing.Size(600, 90)
        Me.GridCtrlSellItem.Name = "GridCtrlSellItem"
        Me.GridCtrlSellItem.MainView = Me.GridViewItemSupp
        Me.GridCtrlSellItem.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewItemSupp})
        'GridViewItemSupp
        Me.GridViewItemSupp.GridControl = Me.GridCtrlSellItem
        Me.GridViewItemSupp.Name = "GridViewItemSupp"
        'cmdEditItemSupp
        Me.cmdEditItemSupp.Location = New System.Drawing.Point(615, 25)
        Me.cmdEditItemSupp.Size = New System.Drawing.Size(120, 25)
        Me.cmdEditItemSupp.Name = "cmdEditItemSupp"
        Me.cmdEditItemSupp.Text = "Edit"
        'cmdLinkSupplierItems
        Me.cmdLinkSupplierItems.Location = New System.Drawing.Point(615, 55)
        Me.cmdLinkSupplierItems.Size = New System.Drawing.Size(120, 25)
        Me.cmdLinkSupplierItems.Name = "cmdLinkSupplierItems"
        Me.cmdLinkSupplierItems.Text = "Link Items"
        'LayoutControlSupplierCustomInfo
        Me.LayoutControlSupplierCustomInfo.Controls.Add(Me.reserve_col1)
        Me.LayoutControlSupplierCustomInfo.Controls.Add(Me.reserve_col2)
        Me.LayoutControlSupplierCustomInfo.Controls.Add(Me.reserve_col3)
        Me.LayoutControlSupplierCustomInfo.Controls.Add(Me.reserve_col4)
        Me.LayoutControlSupplierCustomInfo.Controls.Add(Me.reserve_col5)
        Me.LayoutControlSupplierCustomInfo.Controls.Add(Me.reserve_col6)
        Me.LayoutControlSupplierCustomInfo.Controls.Add(Me.reserve_col7)
        Me.LayoutControlSupplierCustomInfo.Controls.Add(Me.reserve_col8)
        Me.LayoutControlSupplierCustomInfo.Controls.Add(Me.reserve_col9)
        Me.LayoutControlSupplierCustomInfo.Controls.Add(Me.reserve_col10)
        Me.LayoutControlSupplierCustomInfo.Controls.Add(Me.reserve_col11)
        Me.LayoutControlSupplierCustomInfo.Controls.Add(Me.reserve_col12)
        Me.LayoutControlSupplierCustomInfo.Controls.Add(Me.reserve_col13)
        Me.LayoutControlSupplierCustomInfo.Controls.Add(Me.reserve_col14)
        Me.LayoutControlSupplierCustomInfo.Controls.Add(Me.reserve_col15)
        Me.LayoutControlSupplierCustomInfo.Controls.Add(Me.sbCustomization)
        Me.LayoutControlSupplierCustomInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControlSupplierCustomInfo.Name = "LayoutControlSupplierCustomInfo"
        Me.LayoutControlSupplierCustomInfo.Root = Me.LayoutControlGroup1
        'LayoutControlGroup1
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.LayoutControlItem8, Me.LayoutControlItem9, Me.LayoutControlItem10, Me.LayoutControlItem11, Me.LayoutControlItem12, Me.LayoutControlItem13, Me.LayoutControlItem14, Me.LayoutControlItem15, Me.LayoutControlItem16, Me.LayoutControlItem2, Me.EmptySpaceItem1, Me.EmptySpaceItem2, Me.EmptySpaceItem3})
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        'reserve_col1
        Me.reserve_col1.Name = "reserve_col1"
        'reserve_col2
        Me.reserve_col2.Name = "reserve_col2"
        'reserve_col3
        Me.reserve_col3.Name = "reserve_col3"
        'reserve_col4
        Me.reserve_col4.Name = "reserve_col4"
        'reserve_col5
        Me.reserve_col5.Name = "reserve_col5"
        'reserve_col6
        Me.reserve_col6.Name = "reserve_col6"
        'reserve_col7
        Me.reserve_col7.Name = "reserve_col7"
        'reserve_col8
        Me.reserve_col8.Name = "reserve_col8"
        'reserve_col9
        Me.reserve_col9.Name = "reserve_col9"
        Me.reserve_col9.Properties.Caption = "Reserve 9"
        'reserve_col10
        Me.reserve_col10.Name = "reserve_col10"
        Me.reserve_col10.Properties.Caption = "Reserve 10"
        'reserve_col11
        Me.reserve_col11.Name = "reserve_col11"
        'reserve_col12
        Me.reserve_col12.Name = "reserve_col12"
        'reserve_col13
        Me.reserve_col13.Name = "reserve_col13"
        'reserve_col14
        Me.reserve_col14.Name = "reserve_col14"
        'reserve_col15
        Me.reserve_col15.Name = "reserve_col15"
        'sbCustomization
        Me.sbCustomization.Name = "sbCustomization"
        Me.sbCustomization.Text = "Customize"
        'LayoutControlItem1
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Size = New System.Drawing.Size(360, 24)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Text = "Reserve 1"
        Me.LayoutControlItem1.Control = Me.reserve_col1
        Me.LayoutControlItem1.Tag = "StrReserveCol1"
        'LayoutControlItem3
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem3.Size = New System.Drawing.Size(360, 24)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Text = "Reserve 2"
        Me.LayoutControlItem3.Control = Me.reserve_col2
        Me.LayoutControlItem3.Tag = "StrReserveCol2"
        'LayoutControlItem4
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(360, 24)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Text = "Reserve 3"
        Me.LayoutControlItem4.Control = Me.reserve_col3
        Me.LayoutControlItem4.Tag = "StrReserveCol3"
        'LayoutControlItem5
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem5.Size = New System.Drawing.Size(360, 24)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Text = "Reserve 4"
        Me.LayoutControlItem5.Control = Me.reserve_col4
        Me.LayoutControlItem5.Tag = "StrReserveCol4"
        'LayoutControlItem6
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 96)
        Me.LayoutControlItem6.Size = New System.Drawing.Size(360, 24)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Text = "Reserve 5"
        Me.LayoutControlItem6.Control = Me.reserve_col5
        Me.LayoutControlItem6.Tag = "StrReserveCol5"
        'LayoutControlItem7
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 120)
        Me.LayoutControlItem7.Size = New System.Drawing.Size(360, 24)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Text = "Reserve 6"
        Me.LayoutControlItem7.Control = Me.reserve_col6
        Me.LayoutControlItem7.Tag = "StrReserveCol6"
        'LayoutControlItem8
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 144)
        Me.LayoutControlItem8.Size = New System.Drawing.Size(360, 24)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Text = "Reserve 7"
        Me.LayoutControlItem8.Control = Me.reserve_col7
        Me.LayoutControlItem8.Tag = "StrReserveCol7"
        'LayoutControlItem9
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 168)
        Me.LayoutControlItem9.Size = New System.Drawing.Size(360, 24)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Text = "Reserve 8"
        Me.LayoutControlItem9.Control = Me.reserve_col8
        Me.LayoutControlItem9.Tag = "StrReserveCol8"
        'LayoutControlItem10
        Me.LayoutControlItem10.Location = New System.Drawing.Point(360, 0)
        Me.LayoutControlItem10.Size = New System.Drawing.Size(360, 24)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Text = "Reserve 9"
        Me.LayoutControlItem10.Control = Me.reserve_col9
        Me.LayoutControlItem10.Tag = "bReserveCol9"
        'LayoutControlItem11
        Me.LayoutControlItem11.Location = New System.Drawing.Point(360, 24)
        Me.LayoutControlItem11.Size = New System.Drawing.Size(360, 24)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Text = "Reserve 10"
        Me.LayoutControlItem11.Control = Me.reserve_col10
        Me.LayoutControlItem11.Tag = "bReserveCol10"
        'LayoutControlItem12
        Me.LayoutControlItem12.Location = New System.Drawing.Point(360, 48)
        Me.LayoutControlItem12.Size = New System.Drawing.Size(360, 24)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Text = "Reserve 11"
        Me.LayoutControlItem12.Control = Me.reserve_col11
        Me.LayoutControlItem12.Tag = "dtReserveCol11"
        'LayoutControlItem13
        Me.LayoutControlItem13.Location = New System.Drawing.Point(360, 72)
        Me.LayoutControlItem13.Size = New System.Drawing.Size(360, 24)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Text = "Reserve 12"
        Me.LayoutControlItem13.Control = Me.reserve_col12
        Me.LayoutControlItem13.Tag = "dtReserveCol12"
        'LayoutControlItem14
        Me.LayoutControlItem14.Location = New System.Drawing.Point(360, 96)
        Me.LayoutControlItem14.Size = New System.Drawing.Size(360, 24)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Text = "Reserve 13"
        Me.LayoutControlItem14.Control = Me.reserve_col13
        Me.LayoutControlItem14.Tag = "StrReserveCol13"
        'LayoutControlItem15
        Me.LayoutControlItem15.Location = New System.Drawing.Point(360, 120)
        Me.LayoutControlItem15.Size = New System.Drawing.Size(360, 24)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Text = "Reserve 14"
        Me.LayoutControlItem15.Control = Me.reserve_col14
        Me.LayoutControlItem15.Tag = "StrReserveCol14"
        'LayoutControlItem16
        Me.LayoutControlItem16.Location = New System.Drawing.Point(360, 144)
        Me.LayoutControlItem16.Size = New System.Drawing.Size(360, 72)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Text = "Reserve 15"
        Me.LayoutControlItem16.Control = Me.reserve_col15
        Me.LayoutControlItem16.Tag = "StrReserveCol15"
        'LayoutControlItem2
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 216)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(40, 35)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.TextVisible = False
        Me.LayoutControlItem2.Control = Me.sbCustomization
        'EmptySpaceItem1
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(40, 216)
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(680, 35)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextVisible = False
        'EmptySpaceItem2
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 251)
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(720, 200)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.TextVisible = False
        'EmptySpaceItem3
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(0, 192)
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(360, 24)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.TextVisible = False
        'gcShipping
        Me.gcShipping.Controls.Add(Me.chkCheckSameAsCompanyAddress)
        Me.gcShipping.Controls.Add(Me.lblShippingCompName)
        Me.gcShipping.Controls.Add(Me.txtShipCompName)
        Me.gcShipping.Controls.Add(Me.lblShipAddress1)
        Me.gcShipping.Controls.Add(Me.txtShipAddress1)
        Me.gcShipping.Controls.Add(Me.lblShipAddress2)
        Me.gcShipping.Controls.Add(Me.txtShipAddress2)
        Me.gcShipping.Controls.Add(Me.lblShipAddress3)
        Me.gcShipping.Controls.Add(Me.txtShipAddress3)
        Me.gcShipping.Controls.Add(Me.lblShipAddress4)
        Me.gcShipping.Controls.Add(Me.txtShipAddress4)
        Me.gcShipping.Controls.Add(Me.lblShipCity)
        Me.gcShipping.Controls.Add(Me.txtShipCity)
        Me.gcShipping.Controls.Add(Me.lblShipState)
        Me.gcShipping.Controls.Add(Me.txtShipState)
        Me.gcShipping.Controls.Add(Me.lblShipPostCode)
        Me.gcShipping.Controls.Add(Me.txtShipPostCode)
        Me.gcShipping.Controls.Add(Me.lblShipCountry)
        Me.gcShipping.Controls.Add(Me.cmbShipCountry)
        Me.gcShipping.Controls.Add(Me.lblShipContactPerson)
        Me.gcShipping.Controls.Add(Me.txtShipContactPerson)
        Me.gcShipping.Controls.Add(Me.lblShipPhoneNo)
        Me.gcShipping.Controls.Add(Me.txtShipPhoneNO)
        Me.gcShipping.Location = New System.Drawing.Point(5, 5)
        Me.gcShipping.Size = New System.Drawing.Size(745, 330)
        Me.gcShipping.Name = "gcShipping"
        Me.gcShipping.Text = "Shipping Address"
        'chkCheckSameAsCompanyAddress
        Me.chkCheckSameAsCompanyAddress.Location = New System.Drawing.Point(115, 27)
        Me.chkCheckSameAsCompanyAddress.Size = New System.Drawing.Size(300, 20)
        Me.chkCheckSameAsCompanyAddress.Name = "chkCheckSameAsCompanyAddress"
        Me.chkCheckSameAsCompanyAddress.Properties.Caption = "Same as supplier address"
        'lblShippingCompName
        Me.lblShippingCompName.Location = New System.Drawing.Point(10, 56)
        Me.lblShippingCompName.Size = New System.Drawing.Size(100, 13)
        Me.lblShippingCompName.Name = "lblShippingCompName"
        Me.lblShippingCompName.Text = "Company Name"
        'txtShipCompName
        Me.txtShipCompName.Location = New System.Drawing.Point(115, 53)
        Me.txtShipCompName.Size = New System.Drawing.Size(300, 20)
        Me.txtShipCompName.Name = "txtShipCompName"
        'lblShipAddress1
        Me.lblShipAddress1.Location = New System.Drawing.Point(10, 82)
        Me.lblShipAddress1.Size = New System.Drawing.Size(100, 13)
        Me.lblShipAddress1.Name = "lblShipAddress1"
        Me.lblShipAddress1.Text = "Address 1"
        'txtShipAddress1
        Me.txtShipAddress1.Location = New System.Drawing.Point(115, 79)
        Me.txtShipAddress1.Size = New System.Drawing.Size(300, 20)
        Me.txtShipAddress1.Name = "txtShipAddress1"
        'lblShipAddress2
        Me.lblShipAddress2.Location = New System.Drawing.Point(10, 108)
        Me.lblShipAddress2.Size = New System.Drawing.Size(100, 13)
        Me.lblShipAddress2.Name = "lblShipAddress2"
        Me.lblShipAddress2.Text = "Address 2"
        'txtShipAddress2
        Me.txtShipAddress2.Location = New System.Drawing.Point(115, 105)
        Me.txtShipAddress2.Size = New System.Drawing.Size(300, 20)
        Me.txtShipAddress2.Name = "txtShipAddress2"
        'lblShipAddress3
        Me.lblShipAddress3.Location = New System.Drawing.Point(10, 134)
        Me.lblShipAddress3.Size = New System.Drawing.Size(100, 13)
        Me.lblShipAddress3.Name = "lblShipAddress3"
        Me.lblShipAddress3.Text = "Address 3"
        'txtShipAddress3
        Me.txtShipAddress3.Location = New System.Drawing.Point(115, 131)
        Me.txtShipAddress3.Size = New System.Drawing.Size(300, 20)
        Me.txtShipAddress3.Name = "txtShipAddress3"
        'lblShipAddress4
        Me.lblShipAddress4.Location = New System.Drawing.Point(10, 160)
        Me.lblShipAddress4.Size = New System.Drawing.Size(100, 13)
        Me.lblShipAddress4.Name = "lblShipAddress4"
        Me.lblShipAddress4.Text = "Address 4"
        'txtShipAddress4
        Me.txtShipAddress4.Location = New System.Drawing.Point(115, 157)
        Me.txtShipAddress4.Size = New System.Drawing.Size(300, 20)
        Me.txtShipAddress4.Name = "txtShipAddress4"
        'lblShipCity
        Me.lblShipCity.Location = New System.Drawing.Point(10, 186)
        Me.lblShipCity.Size = New System.Drawing.Size(100, 13)
        Me.lblShipCity.Name = "lblShipCity"
        Me.lblShipCity.Text = "City"
        'txtShipCity
        Me.txtShipCity.Location = New System.Drawing.Point(115, 183)
        Me.txtShipCity.Size = New System.Drawing.Size(300, 20)
        Me.txtShipCity.Name = "txtShipCity"
        'lblShipState
        Me.lblShipState.Location = New System.Drawing.Point(10, 212)
        Me.lblShipState.Size = New System.Drawing.Size(100, 13)
        Me.lblShipState.Name = "lblShipState"
        Me.lblShipState.Text = "State"
        'txtShipState
        Me.txtShipState.Location = New System.Drawing.Point(115, 209)
        Me.txtShipState.Size = New System.Drawing.Size(300, 20)
        Me.txtShipState.Name = "txtShipState"
        'lblShipPostCode
        Me.lblShipPostCode.Location = New System.Drawing.Point(10, 238)
        Me.lblShipPostCode.Size = New System.Drawing.Size(100, 13)
        Me.lblShipPostCode.Name = "lblShipPostCode"
        Me.lblShipPostCode.Text = "Post Code"
        'txtShipPostCode
        Me.txtShipPostCode.Location = New System.Drawing.Point(115, 235)
        Me.txtShipPostCode.Size = New System.Drawing.Size(300, 20)
        Me.txtShipPostCode.Name = "txtShipPostCode"
        'lblShipCountry
        Me.lblShipCountry.Location = New System.Drawing.Point(10, 264)
        Me.lblShipCountry.Size = New System.Drawing.Size(100, 13)
        Me.lblShipCountry.Name = "lblShipCountry"
        Me.lblShipCountry.Text = "Country"
        'cmbShipCountry
        Me.cmbShipCountry.Location = New System.Drawing.Point(115, 261)
        Me.cmbShipCountry.Size = New System.Drawing.Size(300, 20)
        Me.cmbShipCountry.Name = "cmbShipCountry"
        'lblShipContactPerson
        Me.lblShipContactPerson.Location = New System.Drawing.Point(430, 56)
        Me.lblShipContactPerson.Size = New System.Drawing.Size(100, 13)
        Me.lblShipContactPerson.Name = "lblShipContactPerson"
        Me.lblShipContactPerson.Text = "Contact Person"
        'txtShipContactPerson
        Me.txtShipContactPerson.Location = New System.Drawing.Point(535, 53)
        Me.txtShipContactPerson.Size = New System.Drawing.Size(200, 20)
        Me.txtShipContactPerson.Name = "txtShipContactPerson"
        'lblShipPhoneNo
        Me.lblShipPhoneNo.Location = New System.Drawing.Point(430, 82)
        Me.lblShipPhoneNo.Size = New System.Drawing.Size(100, 13)
        Me.lblShipPhoneNo.Name = "lblShipPhoneNo"
        Me.lblShipPhoneNo.Text = "Phone No."
        'txtShipPhoneNO
        Me.txtShipPhoneNO.Location = New System.Drawing.Point(535, 79)
        Me.txtShipPhoneNO.Size = New System.Drawing.Size(200, 20)
        Me.txtShipPhoneNO.Name = "txtShipPhoneNO"
        'cmdSave
        Me.cmdSave.Location = New System.Drawing.Point(560, 528)
        Me.cmdSave.Size = New System.Drawing.Size(90, 28)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Text = "Save"
        'cmdClose
        Me.cmdClose.Location = New System.Drawing.Point(660, 528)
        Me.cmdClose.Size = New System.Drawing.Size(90, 28)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Text = "Close"
        'ToolTipSupplier
        'DefaultLookAndFeel1
        'XtraFrmSupplier
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(760, 565)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.XtraTabControlSupplier)
        Me.Name = "XtraFrmSupplier"
        Me.Text = "Supplier"
        Me.ResumeLayout(False)
    End Sub

End Class
