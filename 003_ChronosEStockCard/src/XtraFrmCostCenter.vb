' A DevExpress editing form that declares its editors and the layout items that place them: a code
' box, a description memo, CostIN and CostOUT text boxes, fifteen reserve_col editors, and save
' and close buttons. The constructor runs InitializeComponent, and Dispose releases the designer's
' component container before the base form cleans up. A few private fields hold per-instance state
' for a table name, a filter value, a selected row and datasets.
Imports Chronos.Std
Imports System.ComponentModel
Imports Chronos
Imports DevExpress.XtraEditors
Imports Chronos.EStockCard.Localization
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class XtraFrmCostCenter
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The description uses a MemoEdit, so it can take multi-line text, unlike the single-line code
    ''' box below.
    ''' </summary>
    Friend WithEvents txtDesc As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents txtCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSave As DevExpress.XtraEditors.SimpleButton
    ''' <summary>
    ''' Each editor sits inside this LayoutControl, and the LayoutControlItem fields position them.
    ''' Moving an editor means changing its layout item, not its own location.
    ''' </summary>
    Friend WithEvents LayoutControlCostCenter As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents lblCode As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lbldesc As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grpBox As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ToolTipGeneral As DevExpress.Utils.ToolTipController
    Friend WithEvents DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents EmptySpaceItem6 As DevExpress.XtraLayout.EmptySpaceItem
    ''' <summary>
    ''' reserve_col1 through reserve_col8 are all TextEdit. The later reserve_col editors switch
    ''' type, so their values are not all strings.
    ''' </summary>
    Friend WithEvents reserve_col1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents reserve_col7 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents reserve_col6 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents reserve_col5 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents reserve_col4 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents reserve_col3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents reserve_col2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' reserve_col13 and 14 are SpinEdit (numeric), 11 and 12 are DateEdit, 9 and 10 are CheckEdit,
    ''' and 15 is a MemoEdit.
    ''' </summary>
    Friend WithEvents reserve_col14 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents reserve_col13 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents reserve_col12 As DevExpress.XtraEditors.DateEdit
    Friend WithEvents reserve_col11 As DevExpress.XtraEditors.DateEdit
    Friend WithEvents reserve_col10 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents reserve_col9 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents reserve_col15 As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents reserve_col8 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtCostIN As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lycCostIN As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtCostOUT As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lycCostOUT As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem

    ''' <summary>
    ''' The initializer runs once per instance, so this copies frm_secondary_tbl as it stands when
    ''' the form is created. Later changes to frm_secondary_tbl do not reach a form that already
    ''' exists.
    ''' </summary>
    Dim Gen_tbl_ As String = frm_secondary_tbl
    ''' <summary>
    ''' The filter value starts as an empty string rather than Nothing.
    ''' </summary>
    Dim Filter_Value_ As String = String.Empty
    ''' <summary>
    ''' No row is selected until code assigns one, so this stays Nothing until then.
    ''' </summary>
    Dim SelectedDataRow As DataRow
    Dim Tb1 As DataSet
    Dim UseCamera As Boolean = False
    ''' <summary>
    ''' Each form instance gets its own empty DataSet here, while Tb1 stays Nothing until it is
    ''' assigned.
    ''' </summary>
    Dim asd As New DataSet

    ''' <summary>
    ''' InitializeComponent must run before any editor or layout field is touched, because until
    ''' then those fields are Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit Dispose call (disposing True) and only if
        ' one was created. During finalization other managed objects may already be gone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form's Dispose runs on both paths, so its own resources are released even when
        ' components is Nothing.
        MyBase.Dispose(disposing)
    End Sub
End Class
