Imports eStockCard.CommonClass
Imports System.ComponentModel
Imports System.Text

Imports System.Data.SqlClient

Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports Chronos.EStockCard.clsMigrationTools

Imports DevExpress.XtraReports.UI

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class XtraFrmStockEdit
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents DateEdit1 As DevExpress.XtraEditors.DateEdit
    Friend WithEvents cmdClear As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SpinEdit4 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents SpinEdit3 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents SpinEdit2 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SpinEdit1 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents TextEdit8 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TextEdit7 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TextEdit6 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TextEdit5 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TextEdit4 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TextEdit3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TextEdit2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TextEdit1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents gdStockEdit As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvStockEdit As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents RepTextEdit As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit

    Friend WithEvents gvDetails As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem20 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem21 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem23 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem24 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem25 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem27 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem28 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem22 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem26 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Detail As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem29 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem30 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem32 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem33 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem31 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem35 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem34 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem6 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem36 As DevExpress.XtraLayout.LayoutControlItem

    Friend WithEvents LayoutControlItem37 As DevExpress.XtraLayout.LayoutControlItem

    Private oStockEdit As New clsStockEdit
    ''' <summary>
    ''' This has no initializer and is Nothing until a view is assigned.
    ''' </summary>
    Private dvStockEdit As DataView
    Private ds As New DataSet
    ''' <summary>
    ''' Both of these fields are declared as DataSet, not DataTable, whatever their names suggest,
    ''' so rows must be reached through a table in the set.
    ''' </summary>
    Private dtSETxnDetails As New DataSet
    Private dsStockEdit As New DataSet
    Private dtStockInquiryEX As New DataSet
    Private dsSETxn As New DataSet
    ''' <summary>
    ''' This is an untyped ArrayList, so items come back as Object and must be cast on read.
    ''' Duplicates are not rejected.
    ''' </summary>
    Private colDelSNo As New ArrayList
    ''' <summary>
    ''' This has no initializer and is Nothing until assigned, so it must be created before the
    ''' first Append.
    ''' </summary>
    Private sbSerialNo As StringBuilder
    ''' <summary>
    ''' These four strings start as String.Empty rather than Nothing, so comparing or concatenating
    ''' them before the first assignment does not fail.
    ''' </summary>
    Private ItemCode As String = String.Empty
    Private BrhCode As String = String.Empty
    Private TxnNo As String = String.Empty
    Private TxnDate As String = String.Empty

    ''' <summary>
    ''' This starts as Nothing and must be checked before its members are read.
    ''' </summary>
    Private oAdvancedSearchResult As AdvancedSearchResult = Nothing

    ''' <summary>
    ''' Each form instance gets its own six combo-box repository items. They are created before the
    ''' constructor body runs and are not shared between forms.
    ''' </summary>
    Private RepComboBox1 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Private RepComboBox2 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Private RepComboBox3 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Private RepComboBox4 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Private RepComboBox5 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Private RepComboBox6 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox

    ''' <summary>
    ''' These DataSets are created empty with the form. Until they are filled they hold no tables,
    ''' so indexing Tables(0) before a load fails.
    ''' </summary>
    Private dsTmpDetails As DataSet = New DataSet
    Private dsLCT As DataSet = New DataSet
    Private dsSerialNo As DataSet = New DataSet
    Private dsRefTxnNo As DataSet = New DataSet
    Private DataSet1 As DataSet = New DataSet
    Private DataSet2 As DataSet = New DataSet

    ''' <summary>
    ''' All field initializers declared with New run before this body, so the DataSets, repository
    ''' combo boxes and clsStockEdit instance exist before InitializeComponent builds and wires the
    ''' controls. Any code that touches the WithEvents controls must come after InitializeComponent.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False the call comes from the finalizer, so the managed component list
        ' is left alone. The Nothing check also covers a form whose designer code added no
        ' components to the container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs whether or not disposing is True, so the form's own handle and
        ' controls are always released.
        MyBase.Dispose(disposing)
    End Sub

End Class
