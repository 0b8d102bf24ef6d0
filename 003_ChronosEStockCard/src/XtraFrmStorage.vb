Imports DevExpress.XtraEditors.Repository
Imports LxHomePCIV.ContentLanguage
Imports Chronos.CPM.Controls
Imports DevExpress.XtraGrid.Columns
Imports Chronos.EStockCard.ApplicationCore.Interface

Imports System.Data.SqlClient
Imports Chronos.EStockCard.ApplicationCore.Entity
Imports Chronos.Library
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class XtraFrmStorage
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer





    Friend WithEvents cmdAddItems As DevExpress.XtraEditors.SimpleButton

    Friend WithEvents lycAddItems As DevExpress.XtraLayout.LayoutControlItem

    Friend WithEvents DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel


    Friend WithEvents txtBasedUOM As DevExpress.XtraEditors.TextEdit

    Friend WithEvents lycBaseUOM As DevExpress.XtraLayout.LayoutControlItem

    ''' <summary>
    ''' Each DataSet is created empty per form instance, so a second form never shares results
    ''' with the first.
    ''' </summary>
    Private dsResult As New Data.DataSet()
    Private intMode As Integer = 1
    Private intStep As Integer = 1
    Private dtLocation As DataTable = Nothing

    ''' <summary>
    ''' searchResult, selectedItems, searchParameters, progressForm and dtLocation stay Nothing
    ''' until assigned, so every reader must check them first.
    ''' </summary>
    Private searchResult As SearchResult = Nothing
    Private dsLocation As New DataSet()
    ''' <summary>
    ''' Dim at class level declares a Private field, the same as the Private lines around it.
    ''' </summary>
    Dim dsItem As New DataSet
    Private dsUOM As New DataSet
    Private selectedItems As ArrayList = Nothing
    Private searchParameters As SearchParams = Nothing
    ''' <summary>
    ''' Hashtable.Add throws on a duplicate key, while assigning through the indexer replaces
    ''' the entry. Keys and values are untyped Object.
    ''' </summary>
    Private htItems As New Hashtable

    Private progressForm As XtrafrmProgress = Nothing

    Private dsStorage As New Data.DataSet()
    Dim dsItemDetail As New DataSet

    ''' <summary>
    ''' InitializeComponent creates every WithEvents control above. Until it returns they are
    ''' Nothing and their Handles methods are not wired. Field initializers such as the DataSets
    ''' run before this body.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The disposing flag is False on the finalizer path, where managed objects must not be
        ' touched. components stays Nothing when the designer placed no component that needs
        ' it.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Base disposal runs last and on every path, so the form's handle and child controls
        ' are released even when components is Nothing.
        MyBase.Dispose(disposing)
    End Sub
End Class
