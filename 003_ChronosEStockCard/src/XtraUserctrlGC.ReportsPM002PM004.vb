' Builds two report grids for this user control. One routine hides key columns on a grid view and
' applies saved and currency display formats. The other loads invoice and delivery-order summary
' data into a fresh DataSet and binds it to the main grid with a second-level view. Loading runs
' in a fixed order: it fills the master table, turns it into a filter caption, passes that caption
' to the details query, relates the two detail tables, and only then binds and formats. The
' DataSet, report object, caption and level view live in fields and are replaced on every run.
#Region "Imports Region"
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraTab
Imports System.Data.SqlClient
Imports Chronos.EStockCard.Common
Imports DevExpress.XtraEditors
Imports Chronos.EStockCard.Enums
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Drawing.Printing
#End Region
Partial Public Class XtraUserctrlGC
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Report data object, created anew on each run; it fills the DataSet and builds the filter
    ''' caption.
    ''' </summary>
    Private m_retAlldoc As clsReports
    ''' <summary>
    ''' Caption such as "Filtered By : None.", built from the master rows and handed to the details
    ''' query.
    ''' </summary>
    Private m_strcriteria As String
    ''' <summary>
    ''' Tables of the latest run, replaced with a new DataSet each time, so the relation name added
    ''' below is never already present.
    ''' </summary>
    Private m_dsAllData As DataSet
    ''' <summary>
    ''' Level view owned by the grid control, disposed and rebuilt on every run.
    ''' </summary>
    Private gv_New As GridView

#Region "User-defined Procedures"

    ''' <summary>
    ''' Columns(name) returns Nothing when the bound source lacks that field, so each hide is
    ''' skipped rather than failing.
    ''' </summary>
    Public Sub FormatReportgridViewPM002(ByRef maingridview As GridView)

        If maingridview.Columns("inventory_code") IsNot Nothing Then maingridview.Columns("inventory_code").Visible = False
        If maingridview.Columns("inventory_id") IsNot Nothing Then maingridview.Columns("inventory_id").Visible = False
        If maingridview.Columns("vendor_code") IsNot Nothing Then maingridview.Columns("vendor_code").Visible = False
        If maingridview.Columns("vendor_id") IsNot Nothing Then maingridview.Columns("vendor_id").Visible = False
        If maingridview.Columns("account_code") IsNot Nothing Then maingridview.Columns("account_code").Visible = False
        If maingridview.Columns("account_id") IsNot Nothing Then maingridview.Columns("account_id").Visible = False
        If maingridview.Columns("project_code") IsNot Nothing Then maingridview.Columns("project_code").Visible = False
        If maingridview.Columns("project_id") IsNot Nothing Then maingridview.Columns("project_id").Visible = False
        If maingridview.Columns("dept_code") IsNot Nothing Then maingridview.Columns("dept_code").Visible = False
        If maingridview.Columns("dept_id") IsNot Nothing Then maingridview.Columns("dept_id").Visible = False
        If maingridview.Columns("doc_id") IsNot Nothing Then maingridview.Columns("doc_id").Visible = False

        'apply formatting if exists
        FormatColumns(maingridview, MODULE_NAME_PURCHASEORDER, gobjCurrentUser.UserID, gstrClientId)

        Me.FormatReportColumn("inventory_type")
        Me.FormatReportColumn("alt_inventory_type")
        Me.FormatReportColumn("item_type")
        Me.FormatReportColumn("item_type_group")
        Me.FormatReportColumn("region_code_and_desc")
        Me.FormatReportColumn("alt_region_code_and_desc")

        ' Display-only formats: the stored values stay numeric, and the alternate amount uses its
        ' own format string.
        If Not maingridview.Columns("currency_amount") Is Nothing Then
            maingridview.Columns("currency_amount").DisplayFormat.FormatType = FormatType.Custom
            maingridview.Columns("currency_amount").DisplayFormat.FormatString = AmountFormat
        End If

        If Not maingridview.Columns("alt_currency_amount") Is Nothing Then
            maingridview.Columns("alt_currency_amount").DisplayFormat.FormatType = FormatType.Custom
            maingridview.Columns("alt_currency_amount").DisplayFormat.FormatString = AltAmountFormat
        End If


        'apply formatting if exists
        FormatColumnsDetailsView(maingridview, MODULE_NAME_PURCHASEORDER, gobjCurrentUser.UserID, gstrClientId)

    End Sub

    ''' <summary>
    ''' Rebuilds the PM004 grid from scratch, starting with an empty column set and a new DataSet.
    ''' </summary>
    Public Sub RunReportPM004(ByRef m_strMasterwhereclause As String)
        gv.Columns.Clear()
        m_dsAllData = Nothing
        m_dsAllData = New DataSet
        m_retAlldoc = New clsReports

        If m_strMasterwhereclause.Trim = String.Empty Then
            m_retAlldoc.GetInvoiceAndDOSummary(gDbConnection, gstrClientId, gobjCurrentUser.UserID, m_dsAllData, m_strMasterwhereclause, -1)
        Else
            m_retAlldoc.GetInvoiceAndDOSummary(gDbConnection, gstrClientId, gobjCurrentUser.UserID, m_dsAllData, m_strMasterwhereclause, -1)
        End If

        'get the filter criteria
        If m_dsAllData.Tables(strMasterTableName).Rows.Count > 0 Then
            ' With master rows present, the caption lists the filters read from the master table
            ' and ends with a period. An empty master gives the fixed None caption.
            m_strcriteria = "Filtered By : " & m_retAlldoc.GetFilterStringByMasterTable(m_dsAllData.Tables(strMasterTableName), strMasterTableName) & "."
        Else
            m_strcriteria = "Filtered By : None."
        End If

        'get the details
        m_retAlldoc.GetInvoiceAndDOSummaryDetails(gDbConnection, gstrClientId, m_dsAllData, m_strcriteria, -1)

        If m_dsAllData Is Nothing Then ' can happen when chosen date has no transactions
            Exit Sub
        End If

        ' Tables(name) returns Nothing for a missing table. The run then stops before the relation
        ' is built, leaving the grid with cleared columns and its earlier data source.
        If m_dsAllData.Tables(strDetails1TableName) Is Nothing Then
            Exit Sub
        End If

        If m_dsAllData.Tables(strDetails2TableName) Is Nothing Then
            Exit Sub
        End If

        'set master detail relationship
        Dim MasterColumn As DataColumn = m_dsAllData.Tables(strDetails1TableName).Columns("doc_key")
        Dim DetailColumn As DataColumn = m_dsAllData.Tables(strDetails2TableName).Columns("header_doc_key")
        ' Links each Details1 row to the Details2 rows whose header_doc_key equals its doc_key.
        ' Adding the same relation name twice to one DataSet would throw.
        m_dsAllData.Relations.Add("HasDetails", MasterColumn, DetailColumn)

        'set the datasource
        gc.DataSource = m_dsAllData.Tables(strMasterTableName)
        ' Makes the grid create its views for the new source before the level tree is rebuilt.
        gc.ForceInitialize()

        '3rd level detail
        gc.LevelTree.Nodes.Clear()
        ' Frees the previous run's view before a replacement is created, so views do not pile up
        ' on the grid.
        If Not gv_New Is Nothing Then gv_New.Dispose()
        gv_New = Nothing
        gv_New = New DevExpress.XtraGrid.Views.Grid.GridView(gc)
        gv_New.HorzScrollVisibility = ScrollVisibility.Always
        gv_New.VertScrollVisibility = ScrollVisibility.Always
        gv_New.OptionsView.ColumnAutoWidth = False
        gv_New.OptionsBehavior.Editable = False
        gv_New.BestFitColumns()

        gv.OptionsView.RowAutoHeight = True
        ' XtraGrid shows a level view under rows whose relation has the same name as the node.
        gc.LevelTree.Nodes.Add("EStockCardTrans02", gv_New)
        ' Columns are filled from the table schemas so both views have columns before the PM004
        ' formatting runs.
        gv_New.PopulateColumns(m_dsAllData.Tables(strDetails1TableName))
        gv.PopulateColumns(m_dsAllData.Tables(strMasterTableName))

        'format reports
        FormatReportgridViewPM004(gv, gv_New)

    End Sub
#End Region

End Class
