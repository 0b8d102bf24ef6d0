' Declares the designer-managed half of a DevExpress user control: its constructor builds the
' child controls through InitializeComponent, Dispose releases the designer's component container
' before the base control, and the fields hold the layout items, image-button controls and
' per-instance state the rest of the class works with. The string fields start empty and the form
' references start as Nothing, so any code reading them sees those values until something in the
' class assigns them.
#Region "Imports"

Imports System
Imports System.ComponentModel
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraEditors
Imports eStockCardDX.CPublic
Imports eStockCardDX.CConstant
Imports DevExpress.XtraEditors.Controls
Imports eStockCardDX.CCommFunc
Imports System.Collections
Imports DevExpress.XtraGrid.Views.Grid
#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class XtraUserCtrlOperationMenu
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "Windows Form Designer generated code "

    ''' <summary>
    ''' Calls the designer's InitializeComponent so the child controls exist before anything else in
    ''' the class touches the WithEvents control fields.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only a disposing call releases the component container; the Nothing check covers an
        ' instance where no container was created.
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        ' The base call runs in both cases, after the children are released, so the
        ' XtraUserControl still frees its own resources.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents UserCtrlStockTransfer As XtraUserCtrlImageButton
    Friend WithEvents lycUnconfirmedStockTransfer As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem22 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem23 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents UserCtrlCycleCount As XtraUserCtrlImageButton
    Friend WithEvents lycUnconfirmedCycleCount As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents UserCtrlLock As XtraUserCtrlImageButton
    Friend WithEvents lycUnunlocked As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem24 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem25 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem26 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem27 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Label1 As System.Windows.Forms.Label

    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
#End Region

    Private sHostID As String = String.Empty
    Private sKeyID As String = String.Empty
    Private sPLANT As String = String.Empty
    Private sDB As String = String.Empty
    Private sCURRENCY As String = String.Empty
    ''' <summary>
    ''' Unlike the other strings, this one starts from the CDBNameGroupCompany constant rather than
    ''' empty.
    ''' </summary>
    Private sGroupCompany As String = CDBNameGroupCompany
    ''' <summary>
    ''' Each form reference starts as Nothing, so code reading one has to allow for no instance
    ''' being held yet.
    ''' </summary>
    Private objfrmStockReserve As XtraFrmStkReserve = Nothing
    Private objfrmStockRelease As XtraFrmStockRelease = Nothing
    Private objfrmStockTransfer As XtraFrmStockTransfer = Nothing
    Private objfrmStockTake As XtraFrmStockTake = Nothing
    Private objfrmLocationMaint As XtraFrmLocationMaintenance = Nothing
    Private objfrmStorage As XtraFrmStorage = Nothing
    Private objfrmRetrieve As XtraFrmRetrieve = Nothing
    ''' <summary>
    ''' Created together with the control itself, whereas the form references above start unset.
    ''' </summary>
    Private ucGC As XtraUserctrlGC = New XtraUserctrlGC
    ''' <summary>
    ''' WithEvents lets handlers for these three workers' events be wired through Handles clauses in
    ''' the class.
    ''' </summary>
    Private WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker = New System.ComponentModel.BackgroundWorker
    Private WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker = New System.ComponentModel.BackgroundWorker
    Private WithEvents BackgroundWorker3 As System.ComponentModel.BackgroundWorker = New System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Both lists are created empty up front, so callers can add to or count them without a Nothing
    ''' check.
    ''' </summary>
    Private ltSWBID As ArrayList = New ArrayList
    Private ltMFGBID As ArrayList = New ArrayList
    Private lblDisplayCloud As DevExpress.XtraEditors.LabelControl

End Class
