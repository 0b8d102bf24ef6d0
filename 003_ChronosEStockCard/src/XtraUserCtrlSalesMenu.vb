' Declares the designer half of a DevExpress XtraUserControl for a sales menu. It holds layout
' items, spacer items, image-button controls and labels as Friend WithEvents fields, so Handles
' clauses can bind to their events. It also holds per-instance string state, stock form references
' that start as Nothing, three background workers, three label controls and an ArrayList. The
' constructor runs InitializeComponent, and Dispose releases the components container before
' disposing the base control.
Imports DevExpress.XtraNavBar
Imports System.ComponentModel
Imports DevExpress.XtraNavBar.ViewInfo
Imports System.Runtime.InteropServices

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class XtraUserCtrlSalesMenu
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each LayoutControlItem places one control inside a DevExpress layout, while each
    ''' EmptySpaceItem only reserves space. Because the fields are WithEvents, assigning a new
    ''' object to one moves any Handles-bound handlers to that object.
    ''' </summary>
    Friend WithEvents EmptySpaceItem17 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem15 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem16 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LYC_cmdCashSales As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem18 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LYC_cmdDO As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem19 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LYC_cmdInv As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem21 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LYC_cmdReceivePay As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem23 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem22 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem20 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem24 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem20 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LYC_cmdSalesReturn As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem25 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem29 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents EmptySpaceItem30 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem25 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents UserCtrlOrder As XtraUserCtrlImageButton
    Friend WithEvents EmptySpaceItem26 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents lycUnconfirmOrder As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem27 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents UserCtrlDeliver As XtraUserCtrlImageButton
    Friend WithEvents lycUndelivered As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents UserCtrlPick As XtraUserCtrlImageButton
    Friend WithEvents lycUnpicked As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents UserCtrlInvoice As XtraUserCtrlImageButton
    Friend WithEvents lycUserCtrlInvoice As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem28 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem31 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Label1 As System.Windows.Forms.Label  'version 2.0.61 for B2B
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem  'version 2.0.61 for B2B

    ''' <summary>
    ''' These strings start as String.Empty rather than Nothing, so comparisons, Length checks and
    ''' concatenation work before anything assigns them.
    ''' </summary>
    Private strQ As String = String.Empty
    Private strXtraFormName As String = String.Empty

    Private strNewXtraFormName As String = String.Empty
    Private strStartPosition As String = String.Empty
    Private strCurXtraFormTitle As String = String.Empty
    ''' <summary>
    ''' An empty literal equals String.Empty, so this field starts in the same state as the strings
    ''' above.
    ''' </summary>
    Private strXtraFormTitle As String = ""

    'version 2.0.62 for Inventrory Stock Reserve/Release full implementation
    Private stkReserveForm As XtraFrmStkReserve = Nothing
    ''' <summary>
    ''' Form references start as Nothing, so any member call on one needs a Nothing check first or
    ''' it raises NullReferenceException.
    ''' </summary>
    Private stkReleaseForm As XtraFrmStockRelease = Nothing
    Private stkTransferForm As XtraFrmStockTransfer = Nothing
    Private stkTakeForm As XtraFrmStockTake = Nothing

    ''' <summary>
    ''' Created eagerly with the control, so each menu instance owns one XtraUserctrlGC from
    ''' construction onward.
    ''' </summary>
    Private userctrlGC As XtraUserctrlGC = New XtraUserctrlGC

    ''' <summary>
    ''' Created inline and declared WithEvents so DoWork and RunWorkerCompleted handlers can use
    ''' Handles. DoWork runs on a thread-pool thread and must not touch controls directly, while
    ''' RunWorkerCompleted returns to the UI thread when the worker is started from it.
    ''' </summary>
    Private WithEvents BackgroundWorker1 As New System.ComponentModel.BackgroundWorker
    Private WithEvents BackgroundWorker2 As New System.ComponentModel.BackgroundWorker
    Private WithEvents BackgroundWorker3 As New System.ComponentModel.BackgroundWorker

    'version 2.0.84 for b2b change request
    Private word1 As DevExpress.XtraEditors.LabelControl = New DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' Like the other field initialisers, these run before the constructor body. The labels and the
    ''' ArrayList therefore already exist when InitializeComponent executes.
    ''' </summary>
    Private word2 As DevExpress.XtraEditors.LabelControl = New DevExpress.XtraEditors.LabelControl
    Private word3 As DevExpress.XtraEditors.LabelControl = New DevExpress.XtraEditors.LabelControl
    Private aryB2B As ArrayList = New ArrayList

    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is False on the finaliser path, where managed objects must not be touched.
        ' components stays Nothing when no container was created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths so the base control releases its own resources even when managed
        ' cleanup is skipped.
        MyBase.Dispose(disposing)
    End Sub
End Class
