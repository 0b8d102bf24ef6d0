Partial Class XtraFrmLabelDesigner
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents cmbPrinterPaper As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cmbPaperOrientation As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents PTextBox1 As Chronos.CPM.Controls.PTextBox
    Friend WithEvents PCanvasLabel As Chronos.CPM.Controls.PCanvas
    Friend WithEvents cmdClear As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdPreview As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtFontSize As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmbOrientation As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents NMCharLength As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents MemoFreeText As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents OperationLookupEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents PrintItemLookupEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents FontType As DevExpress.XtraEditors.FontEdit
    Friend WithEvents LabelPreviewDialog As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents XtraFrmLabelDesignerConvertedLayout As DevExpress.XtraLayout.LayoutControl

    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup5 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup6 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmbPrinter As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txtLabelName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem20 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents PPictureBox1 As Chronos.CPM.Controls.PPictureBox
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents TabControlGroupProperties As DevExpress.XtraLayout.TabbedControlGroup
    Friend WithEvents GroupTabPicProperties As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents GroupTabProperties As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents FontTypeitem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents PrintItemLookupEdititem As DevExpress.XtraLayout.LayoutControlItem
End Class
