Imports System.ComponentModel

Imports DevExpress.XtraLayout.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraGrid.Views

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class XtraFrmStockTake
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The designer only adds to components when it needs a container, so it can be Nothing. It
        ' is disposed only when disposing is True, because managed objects must not be touched
        ' from a finalizer.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base Dispose runs on every path, so the form's handle and child controls are
        ' released even when components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents chkEmpty As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem21 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents BarAndDockingController1 As DevExpress.XtraBars.BarAndDockingController
    Friend WithEvents lycMain As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents gdStockTake As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvStockTake As DevExpress.XtraGrid.Views.BandedGrid.BandedGridView
    Friend WithEvents GridBand1 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents check As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents status As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents gcolLct As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents gcolItemCode As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents gcolItemDesc As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents gcolSerialNo As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents gcolQty As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents gcolUOM As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridBand2 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents gcolVerifySerialNo As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents gcolVerifyQty As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents gcolVerifyItemCode As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents gcolVerifyItemDesc As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents gcolVerifyUOM As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents gcolRemark As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents status_desc As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents RepositoryItemImageEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemImageEdit
    Friend WithEvents RepTextEdit As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents lycStockTakeGrid As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdClear As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lycClear As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdVoid As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lycVoid As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lycSave As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdPrintList As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lycPrintList As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdPrintLbl As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lycPrintLabel As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdAdjust As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lycAdjust As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lycClose As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents gcExpiryDate As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn

    ''' <summary>
    ''' These objects are created once per form instance, so each open stock-take screen keeps its
    ''' own query object, data sets and item list.
    ''' </summary>
    Private cls As New clsStockTake
    ''' <summary>
    ''' Unlike the data sets beside it, this view is not created here and stays Nothing until it is
    ''' assigned.
    ''' </summary>
    Private dvItemCode As DataView
    Private dsItemCode As New DataSet
    ''' <summary>
    ''' This starts as an empty string rather than Nothing, so it can be compared or concatenated
    ''' before its first assignment.
    ''' </summary>
    Private sStatus As String = ""
    Private alItemCode As New ArrayList
    Private ds As New DataSet
    Private dsSerialNo As New DataSet
    Private sbIn As System.Text.StringBuilder

    ''' <summary>
    ''' These three texts are fixed at compile time. Every use of the constants shares the same
    ''' wording, so a change here applies everywhere they are referenced.
    ''' </summary>
    Private Const ModStatus = "No Modification"
    Private Const ModifyStatus = "Modified"
    Private Const AdjustStatus = "Adjusted"

    ''' <summary>
    ''' This starts as Nothing, as do sMsg and sbIn. Each must be given a new StringBuilder before
    ''' Append or ToString is called on it, or those calls throw NullReferenceException.
    ''' </summary>
    Private sErrorMsg As System.Text.StringBuilder = Nothing
    Private sMsg As System.Text.StringBuilder = Nothing

    ''' <summary>
    ''' This starts as String.Empty rather than Nothing, so it can be tested or joined into text
    ''' before a transaction is chosen.
    ''' </summary>
    Private sTxnNo As String = String.Empty

    ''' <summary>
    ''' InitializeComponent must run before any code here that touches a control, because every
    ''' WithEvents field above stays Nothing until it runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
