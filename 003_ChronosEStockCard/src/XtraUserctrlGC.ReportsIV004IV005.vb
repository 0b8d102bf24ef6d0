' Loads an inventory aging-by-cost report into a master-detail grid and formats the master and
' detail grid views. RunReportIV005 fills a fresh DataSet through clsReports, links the master and
' stock tables, binds the master table to gc and rebuilds the child view, then passes both views
' to FormatReportGridViewIV005. FormatReportGridViewIV004 restores the saved layouts and applies
' numeric display formats. The fields m_rptTool, m_dsDataList and m_gdChild carry state between
' runs.
Imports eStockCardCustomReport
Imports System.Data.SqlClient

Partial Public Class XtraUserctrlGC
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Report helper that fills the DataSet; RunReportIV005 replaces it on each run.
    ''' </summary>
    Dim m_rptTool As clsReports
#Region "Additional Data"
#End Region

    ''' <summary>
    ''' Holds the master and stock tables of the last run and stays bound to gc after RunReportIV005
    ''' returns.
    ''' </summary>
    Dim m_dsDataList As System.Data.DataSet
    ''' <summary>
    ''' Detail view of the last run, kept so the next run can dispose of it before building a new
    ''' one.
    ''' </summary>
    Dim m_gdChild As DevExpress.XtraGrid.Views.Grid.GridView

    ''' <summary>
    ''' Restores the saved detail and main layouts for the current user and language, then sets the
    ''' numeric format on the value columns.
    ''' </summary>
    Public Sub FormatReportGridViewIV004(ByRef maingridview As DevExpress.XtraGrid.Views.Grid.GridView, ByRef detailgridview As DevExpress.XtraGrid.Views.Grid.GridView)
        If detailgridview.Columns(AppConstants.m_strReferenceID) Is Nothing = False Then
            detailgridview.Columns(AppConstants.m_strReferenceID).Visible = False
        End If

        If detailgridview Is Nothing = False Then
            detailgridview.GroupSummary.Clear()
            ApplyDefaultSkinGridView(detailgridview, Nothing, False, False)
            AddHandler detailgridview.DragObjectDrop, AddressOf HandleReportChildDoDragDrop
            AddHandler detailgridview.ColumnWidthChanged, AddressOf HandleReportChildDoColumnWidthChanged
            RestoreGridLayout(detailgridview, m_strReportType & AppConstants.m_strLayoutDetailAppendix _
                      , AppModule.gCurrentUser.UserID, AppModule.gCurrentLanguage)
        End If

        RestoreGridLayout(maingridview, AppConstants.m_strILayoutInventoryDetails, AppModule.gCurrentUser.UserID, AppModule.gCurrentLanguage)
        maingridview.GroupSummary.Clear()

        ApplyGridFormat(maingridview, AppConstants.m_strILayoutFormatMasterElement, AppModule.gCurrentUser.UserID, AppModule.gCurrentLanguage)
        Dim i As Integer

        ' Every main column except unit, currency, code, description, reference ID and brand gets
        ' a numeric format built from the prefix, the quantity precision and the closing text.
        For i = 0 To maingridview.Columns.Count - 1
            If maingridview.Columns(i).FieldName <> AppConstants.m_strUnit And _
                maingridview.Columns(i).FieldName <> AppConstants.m_strUnitCurrencyID And _
                    maingridview.Columns(i).FieldName <> AppConstants.m_strCode And _
                        maingridview.Columns(i).FieldName <> AppConstants.m_strDescription And _
                            maingridview.Columns(i).FieldName <> AppConstants.m_strReferenceID And _
                                maingridview.Columns(i).FieldName <> AppConstants.m_strBrand Then
                maingridview.Columns(i).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                maingridview.Columns(i).DisplayFormat.FormatString = AppConstants.m_strPrecisionFormat & AppModule.m_strQtyPrecisionFormat & AppConstants.m_strEndFormat
            End If
        Next


        Dim j As Integer

        ' Same as the main loop, but brand is not excluded here, so a brand column in the detail
        ' view gets the numeric format.
        For j = 0 To detailgridview.Columns.Count - 1
            If detailgridview.Columns(j).FieldName <> AppConstants.m_strUnit And _
                detailgridview.Columns(j).FieldName <> AppConstants.m_strUnitCurrencyID And _
                    detailgridview.Columns(j).FieldName <> AppConstants.m_strCode And _
                        detailgridview.Columns(j).FieldName <> AppConstants.m_strDescription And _
                            detailgridview.Columns(j).FieldName <> AppConstants.m_strReferenceID Then
                detailgridview.Columns(j).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                detailgridview.Columns(j).DisplayFormat.FormatString = AppConstants.m_strPrecisionFormat & AppModule.m_strQtyPrecisionFormat & AppConstants.m_strEndFormat
            End If
        Next
    End Sub

    ''' <summary>
    ''' The detail where clause is ByRef and can be rewritten when no master filter is given, so the
    ''' caller receives the clause that was actually used.
    ''' </summary>
    Public Sub RunReportIV005(ByRef m_strMasterwhereclause As String, ByRef m_strDetailwhereclause As String _
                              , ByRef m_strReferenceDate As String, ByRef m_strUnitCurrencyField As String, ByRef m_strUnitCostField As String)

        ' Clears the old columns so PopulateColumns below rebuilds them from the new master table.
        gv.Columns.Clear()
        m_dsDataList = Nothing
        m_dsDataList = New System.Data.DataSet

        m_rptTool = New clsReports

        ' With no master filter, the detail query is limited to the inventory IDs returned by the
        ' master query. The clause is placed between strOpenis and strClosedIn.
        If m_strMasterwhereclause.Trim = String.Empty Then
            m_rptTool.GetInventoryAgingByCost(AppModule.gConnection, AppModule.gCurrentLanguage, m_dsDataList _
                                              , m_strReferenceDate, m_strUnitCurrencyField, m_strUnitCostField, m_strMasterwhereclause, -1)

            ' If the master query returns no rows, the detail clause stays as it was passed in.
            If m_dsDataList.Tables(AppConstants.m_strInventoryAging).Rows.Count > 0 Then
                m_strDetailwhereclause = AppConstants.strOpenis & m_rptTool.GetFilterStringByMasterTable(m_dsDataList.Tables(AppConstants.m_strInventoryAging), AppConstants.m_strInventoryID) & AppConstants.strClosedIn
            End If

            m_rptTool.GetInventoryAgingStockByCost(AppModule.gConnection, AppModule.gCurrentLanguage, m_dsDataList _
                                              , m_strReferenceDate, m_strUnitCurrencyField, m_strUnitCostField, m_strDetailwhereclause)
        Else
            m_rptTool.GetInventoryAgingByCost(AppModule.gConnection, AppModule.gCurrentLanguage, m_dsDataList _
                                              , m_strReferenceDate, m_strUnitCurrencyField, m_strUnitCostField, m_strMasterwhereclause, -1)

            m_rptTool.GetInventoryAgingStockByCost(AppModule.gConnection, AppModule.gCurrentLanguage, m_dsDataList _
                                              , m_strReferenceDate, m_strUnitCurrencyField, m_strUnitCostField, m_strDetailwhereclause)
        End If

        If m_dsDataList Is Nothing = False Then
            ' If either table is missing, the method exits before binding, which leaves gv with no
            ' columns.
            If m_dsDataList.Tables(AppConstants.m_strInventoryAging) Is Nothing = True Then Exit Sub
            If m_dsDataList.Tables(AppConstants.m_strInventoryAgingStocks) Is Nothing = True Then Exit Sub

            Dim parentCol, childCol As System.Data.DataColumn

            parentCol = m_dsDataList.Tables(AppConstants.m_strInventoryAging).Columns(AppConstants.m_strInventoryID)
            childCol = m_dsDataList.Tables(AppConstants.m_strInventoryAgingStocks).Columns(AppConstants.m_strInvtID)

            ' By default this relation also adds constraints. Every stock InvtID must therefore
            ' match a master InventoryID, or the add throws. A new DataSet on each run keeps the
            ' relation name from clashing.
            m_dsDataList.Relations.Add(AppConstants.m_strNewRelation, parentCol, childCol)

            gc.DataSource = m_dsDataList.Tables(AppConstants.m_strInventoryAging)
            ' Forces the main view to bind now, before the level tree is rebuilt and the columns
            ' are populated.
            gc.ForceInitialize()

            gc.LevelTree.Nodes.Clear()
            ' Disposes of the previous run's child view so repeated runs do not pile up views on
            ' gc.
            If Not m_gdChild Is Nothing Then m_gdChild.Dispose()
            m_gdChild = Nothing
            m_gdChild = New DevExpress.XtraGrid.Views.Grid.GridView(gc)
            m_gdChild.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
            m_gdChild.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
            m_gdChild.OptionsView.ColumnAutoWidth = False
            m_gdChild.OptionsBehavior.Editable = False
            m_gdChild.BestFitColumns()
            gc.LevelTree.Nodes.Add(AppConstants.m_strInventoryAgingStocks, m_gdChild)

            ' Both views take their columns from the bound tables, so they must be populated
            ' before formatting.
            m_gdChild.PopulateColumns(m_dsDataList.Tables(AppConstants.m_strInventoryAgingStocks))
            gv.PopulateColumns(m_dsDataList.Tables(AppConstants.m_strInventoryAging))

            FormatReportGridViewIV005(gv, m_gdChild)

        End If
    End Sub

End Class
