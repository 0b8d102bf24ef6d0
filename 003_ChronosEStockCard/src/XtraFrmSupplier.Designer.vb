<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XtraFrmSupplier
    Inherits DevExpress.XtraEditors.XtraForm

    Private m_strSupplierID As String = ""
    Private m_drSupplier As System.Data.DataRow
    Private m_dsSupplier As System.Data.DataSet
    Private m_dsCurrency As System.Data.DataSet = New System.Data.DataSet()
    Private m_dsSuppGroup As System.Data.DataSet = New System.Data.DataSet()
    Private m_objSupplier As clsSupplier = New clsSupplier(modGlobal.gDatabase.Connection)
    Private m_dsPaymentTerm As System.Data.DataSet
    Private m_blnIsDirty As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer


    Friend WithEvents XtraTabControlSupplier As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents XtraTabPageMain As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GrpCtrlPurchaseItem As DevExpress.XtraEditors.GroupControl
    Friend WithEvents cmdEditItemSupp As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GridCtrlSellItem As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewItemSupp As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lblEmail As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtEmail As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblPosition As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtPosition As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtContactPerson As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblContactPerson As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GrpctrlPhone As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lblFaxNo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtFaxNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtPhoneNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblPhoneNo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GrpctrlAddress As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lblAddress4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblAddress3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblAddress2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtAddress4 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtAddress3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtAddress2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtAddress1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblAddress1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GrpctrlMainSupplier As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txtSuppURL As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtSuppName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtSuppCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblsuppWebURL As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblsuppCurrency As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblsuppGroup As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblsuppName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblSuppCode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents XtraTabPageCustom As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents cmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ToolTipSupplier As DevExpress.Utils.ToolTipController
    Friend WithEvents DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents LayoutControlSupplierCustomInfo As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents reserve_col6 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents reserve_col5 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents reserve_col4 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents reserve_col3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents reserve_col2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents reserve_col1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents reserve_col13 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents reserve_col14 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents reserve_col12 As DevExpress.XtraEditors.DateEdit
    Friend WithEvents reserve_col11 As DevExpress.XtraEditors.DateEdit
    Friend WithEvents reserve_col10 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents reserve_col9 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents reserve_col15 As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents reserve_col8 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents reserve_col7 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtPostCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmbCountry As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txtCity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblState As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblCity As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblCountry As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtfaxStart As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtPhoneStart As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LookUpCurrency As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LookUpSuppGroup As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents cmdLinkSupplierItems As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LookUpPaymentTerm As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmbState As DevExpress.XtraEditors.TextEdit
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents XtraTabPageShipping As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcShipping As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txtShipContactPerson As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblShipContactPerson As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtShipCompName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblShippingCompName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtShipState As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblShipPostCode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtShipPostCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmbShipCountry As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txtShipCity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblShipState As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblShipCity As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblShipCountry As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblShipAddress4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblShipAddress3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblShipAddress2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtShipAddress4 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtShipAddress3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtShipAddress2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtShipAddress1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblShipAddress1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblShipPhoneNo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtShipPhoneNO As DevExpress.XtraEditors.TextEdit
    Friend WithEvents chkCheckSameAsCompanyAddress As DevExpress.XtraEditors.CheckEdit
End Class
