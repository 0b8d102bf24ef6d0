' Declares the state of a DevExpress user control: the designer's component container and layout
' items, report setting strings, references to stock forms that start as Nothing, three background
' workers and three labels. Dispose releases the component container only on an explicit dispose,
' then always passes the call to the base control.
Imports DevExpress.XtraEditors
Imports System.Data.SqlServerCe

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class XtraUserCtrlPurchaseMenu
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components check skips the case where no designer components were created, and the
        ' disposing check keeps finalizer calls from touching other managed objects.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents EmptySpaceItem12 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem13 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem10 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem14 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem15 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem

    Public Sub New()
        InitializeComponent()
    End Sub

    Dim strUMReportSource As String = String.Empty
    Dim strUMReportView As String = String.Empty
    Dim strUMReportPrint As String = String.Empty
    Dim strUMReportOptions As String = String.Empty
    Dim strGuidPO As String = String.Empty
    Dim strDBID As String = "DBID_PLACEHOLDER"
    Dim objStkReserve As XtraFrmStkReserve = Nothing
    Dim objStkRelease As XtraFrmStockRelease = Nothing
    Dim objStkTransfer As XtraFrmStockTransfer = Nothing
    Dim objStockTake As XtraFrmStockTake = Nothing

    ''' <summary>
    ''' Each worker is created along with the control, and WithEvents lets Handles clauses attach to
    ''' its events.
    ''' </summary>
    Private WithEvents BackgroundWorker1 As New System.ComponentModel.BackgroundWorker()
    Private WithEvents BackgroundWorker2 As New System.ComponentModel.BackgroundWorker()
    Private WithEvents BackgroundWorker3 As New System.ComponentModel.BackgroundWorker()
    Dim objProcControl As New XtraUserctrlGC
    ''' <summary>
    ''' In Visual Basic, As New here gives each of the three names its own LabelControl instance.
    ''' </summary>
    Dim LblOS, LblUfrmd, LblUBill As New LabelControl
    Dim objHAL_ArrayList As New ArrayList
End Class
