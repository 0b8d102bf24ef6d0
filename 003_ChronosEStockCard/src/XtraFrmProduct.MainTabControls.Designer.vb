Partial Class XtraFrmProduct
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents XtraTabPageMain As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GrpCtrlMain As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lblEpcCode As System.Windows.Forms.Label
    Friend WithEvents lblItemDimension As System.Windows.Forms.Label
    Friend WithEvents lblItemLeadTime As System.Windows.Forms.Label
    Friend WithEvents lblitemShelflife As System.Windows.Forms.Label
    Friend WithEvents lblItemGroup As System.Windows.Forms.Label
    Friend WithEvents lblitemCategory As System.Windows.Forms.Label
    Friend WithEvents lblItemRetrieve As System.Windows.Forms.Label
    Friend WithEvents lblitemSpec As System.Windows.Forms.Label
    Friend WithEvents lblitemDesc As System.Windows.Forms.Label
    Friend WithEvents lblItemCode As System.Windows.Forms.Label
    Friend WithEvents txtItemEpc As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtItemDimension As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtLeadTime As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtShelfLife As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmbItemRetrieve As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents InventoryLevelPicture As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents lblReorderQty As System.Windows.Forms.Label
    Friend WithEvents lblReorderLevel As System.Windows.Forms.Label
    Friend WithEvents lblMinLevel As System.Windows.Forms.Label
    Friend WithEvents lblMaxLevel As System.Windows.Forms.Label
    Friend WithEvents GrpCtrlPacking As DevExpress.XtraEditors.GroupControl
    Friend WithEvents cmdEditUOM As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GrpCtrlItemUOM As DevExpress.XtraEditors.GroupControl
    Friend WithEvents cmdEditPacking As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdEditAlt As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GrpCtrlAlternate As DevExpress.XtraEditors.GroupControl
    Friend WithEvents cmdSellPrice As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdLinkToCustomer As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdLinkToSupp As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdLinkToRptLocation As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents PicItem As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents XtraTabPageCustom As DevExpress.XtraTab.XtraTabPage

    Friend WithEvents lblShelfLifeDay As System.Windows.Forms.Label
    Friend WithEvents GridCtrlPacking As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewPacking As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridCtrlItemAlt As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewItemAlt As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents cmbItemCategory As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents cmbItemGroup As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ToolTipItem As DevExpress.Utils.ToolTipController
    Friend WithEvents ToolTipReorderlvl As DevExpress.Utils.ToolTipController
    Friend WithEvents cmdPurchasePrice As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GridCtrlUOMMatrix As DevExpress.XtraGrid.GridControl

End Class
