Imports System.Data
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid               'add some Class 27/08/2013

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class XtraFrmAlertModule
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' InitializeComponent must run first, because every WithEvents control field below is Nothing
    ''' until it does, and any handler touching one earlier would throw.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when no designer component needed a container, so the check
        ' avoids a NullReferenceException. When disposing is False (the finalizer path), managed
        ' objects are left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in both paths, so the form's own handle and child controls are
        ' released even when components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtParameter As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lyEventParameter As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents lyEmpty As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents cmdDelete As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lycDeleteItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblNote As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents BarAndDockingController1 As DevExpress.XtraBars.BarAndDockingController

#Region " #M02_Member Veriable "

    ''' <summary>
    ''' Starts as Nothing, so code that uses cls must assign it first.
    ''' </summary>
    Private cls As clsAlertModule = Nothing
    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so string calls on it do not throw before it
    ''' is set.
    ''' </summary>
    Dim P_XML_File As String = ""
    Dim iScreenModeId As Integer

    ''' <summary>
    ''' dsTemp starts as Nothing, while dsEvent and ds_ are created here. The latter two can be
    ''' filled or cleared at once, but dsTemp needs a Nothing check or an assignment before use.
    ''' </summary>
    Private dsTemp As DataSet = Nothing
    Private dsEvent As New DataSet
    Private ds_ As New DataSet
    Private mInitialAlertForm As Boolean = True
    Private user As String = ""

#End Region

End Class
