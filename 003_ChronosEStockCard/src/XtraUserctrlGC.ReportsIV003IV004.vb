' Builds two master-detail inventory reports on the grid control gc: an aging-by-quantity report
' (IV004) and a by-location report with goods-movement details (IV003). Each run replaces the
' shared dataset ds and has clsReports fill it with a master table "TABLE3" and a detail table
' "TABLE0". The two tables are linked on xID through a relation named "MasterDetail", and the
' detail view gvDetails is rebuilt under a grid level of the same name before both views go to a
' formatting routine. With no master filter, the detail filter is derived from the master result,
' so the master query must run first. FormatReportGridViewIV003 adds display formats, summaries,
' skin, handlers and audit logging for IV003.
#Region "Imports"

Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils
Imports DevExpress.Data

#End Region

Partial Public Class XtraUserctrlGC
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "FUNCTIONS"

#Region "REPORTS"

#Region "ANA_INV_AGING_BY_QUANTITY"

    ''' <summary>
    ''' Fills ds for the aging report as of m_strReferenceDate and shows it as a master-detail grid.
    ''' Because m_strDetailwhereclause is ByRef, a filter derived here replaces the caller's value.
    ''' </summary>
    Public Sub RunReportIV004(ByRef m_strMasterwhereclause As String, ByRef m_strDetailwhereclause As String, ByRef m_strReferenceDate As String)
        Dim myMDLevelsParent As DataColumn
        Dim myMDLevelsChild As DataColumn

        gv.Columns.Clear()
        ' A fresh DataSet on each run keeps the "MasterDetail" relation added below from clashing
        ' with one from an earlier run, and drops tables left by the previous report.
        ds = Nothing
        ds = New DataSet

        objReports = New clsReports

        ' A blank master filter takes the overall-total path, where the detail filter is rebuilt
        ' from the master rows. Otherwise the caller's detail filter is used as given.
        If m_strMasterwhereclause.Trim = String.Empty Then
            'GET OVERALL TOTAL
            objReports.GetInventoryAgingByQuantity(SystemProcesses.dbOption, SystemProcesses.connectionString, ds, m_strReferenceDate, m_strMasterwhereclause, -1)

            If ds.Tables("TABLE3").Rows.Count > 0 Then
                ' This runs only when the master query returned rows; with zero rows the caller's
                ' detail clause passes through unchanged. The filter keeps detail rows whose item
                ' matches an xItemxID in TABLE3 and whose xQty2PickxRA is above zero.
                m_strDetailwhereclause = " WHERE " & objReports.GetFilterStringByMasterTable(ds.Tables("TABLE3"), "xItemxID") & " AND (xQty2PickxRA) > 0 "
            End If

            objReports.GetInventoryAgingStockByQuantity(SystemProcesses.dbOption, SystemProcesses.connectionString, ds, m_strReferenceDate, m_strDetailwhereclause)

        Else ' IF STATEMENT HAS MASTERFILE CONDITION
            'GET OVERALL TOTAL
            objReports.GetInventoryAgingByQuantity(SystemProcesses.dbOption, SystemProcesses.connectionString, ds, m_strReferenceDate, m_strMasterwhereclause, -1)
            objReports.GetInventoryAgingStockByQuantity(SystemProcesses.dbOption, SystemProcesses.connectionString, ds, m_strReferenceDate, m_strDetailwhereclause)
        End If

        If Not ds Is Nothing Then
            If Not ds.Tables("TABLE3") Is Nothing Then
                If Not ds.Tables("TABLE0") Is Nothing Then
                    'MASTER FILE
                    '---------------------------------------------------------------------------------------------------------------
                    myMDLevelsParent = ds.Tables("TABLE3").Columns("xID")
                    myMDLevelsChild = ds.Tables("TABLE0").Columns("xID")
                    ' By default Relations.Add puts a unique constraint on TABLE3.xID and a
                    ' foreign-key constraint on TABLE0.xID. Duplicate master IDs, or detail IDs
                    ' with no master row, therefore raise an exception here.
                    ds.Relations.Add("MasterDetail", myMDLevelsParent, myMDLevelsChild)
                    gc.DataSource = ds.Tables("TABLE3")
                    'DETAILS FILE
                    '--------------------------------------------------------------------------------------------------------------------
                    gc.ForceInitialize()

                    gc.LevelTree.Nodes.Clear()
                    ' The old detail view is disposed and replaced, so settings and handlers from
                    ' a previous run do not reach the new data.
                    If Not gvDetails Is Nothing Then gvDetails.Dispose()
                    gvDetails = Nothing
                    gvDetails = New GridView(gc)
                    gvDetails.HorzScrollVisibility = ScrollVisibility.Auto
                    gvDetails.VertScrollVisibility = ScrollVisibility.Auto
                    gvDetails.OptionsView.ColumnAutoWidth = False
                    gvDetails.OptionsBehavior.Editable = False
                    gvDetails.BestFitColumns()

                    ' The level name matches the relation name, so the grid shows gvDetails when a
                    ' master row is expanded.
                    gc.LevelTree.Nodes.Add("MasterDetail", gvDetails)
                    gvDetails.PopulateColumns(ds.Tables("TABLE0"))
                    ' The main view's columns come from the table at index 0 of ds. The detail
                    ' view's columns come from TABLE0.
                    gv.PopulateColumns(ds.Tables(0))

                    FormatReportGridViewIV004(gv, gvDetails)

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills ds for the by-location report with goods-movement details and shows it as a
    ''' master-detail grid. As in IV004, a derived detail filter is written back through the ByRef
    ''' argument.
    ''' </summary>
    Public Sub RunReportIV003(ByRef m_strMasterwhereclause As String, ByRef m_strDetailwhereclause As String)
        Dim myMDLevelsParent As DataColumn
        Dim myMDLevelsChild As DataColumn

        gv.Columns.Clear()
        ds = Nothing
        ds = New DataSet

        objReports = New clsReports

        If m_strMasterwhereclause.Trim = String.Empty Then
            'GET OVERALL TOTAL
            objReports.GetInventoryDetailsByLocation(SystemProcesses.dbOption, SystemProcesses.connectionString, ds, m_strMasterwhereclause, -1)

            If ds.Tables("TABLE3").Rows.Count > 0 Then
                ' The filter matches the master item IDs only, with no quantity condition as in
                ' IV004.
                m_strDetailwhereclause = " WHERE " & objReports.GetFilterStringByMasterTable(ds.Tables("TABLE3"), "xItemxID") & " "
            End If

            ' The goods-movement query gets the derived filter, or the caller's clause when the
            ' master result was empty.
            objReports.GetGoodsMovementTxnDetails(SystemProcesses.dbOption, SystemProcesses.connectionString, ds, m_strDetailwhereclause, True, False, -1, Nothing)
        Else
            'GET OVERALL TOTAL
            objReports.GetInventoryDetailsByLocation(SystemProcesses.dbOption, SystemProcesses.connectionString, ds, m_strMasterwhereclause, -1)

            objReports.GetGoodsMovementTxnDetails(SystemProcesses.dbOption, SystemProcesses.connectionString, ds, m_strDetailwhereclause, True, False, -1, Nothing)
        End If

        ' Occupied-location data is added to the same ds on both paths, after the two queries and
        ' before the binding.
        objReports.GetOccupiedLocationInfo(SystemProcesses.dbOption, ds)

        If Not ds Is Nothing Then
            If Not ds.Tables("TABLE0") Is Nothing Then
                If Not ds.Tables("TABLE3") Is Nothing Then
                    'MASTER FILE
                    '---------------------------------------------------------------------------------------------------------------
                    myMDLevelsParent = ds.Tables("TABLE3").Columns("xID")
                    myMDLevelsChild = ds.Tables("TABLE0").Columns("xID")
                    ' The same constraints as in IV004 apply: master xID values must be unique and
                    ' every detail xID must exist in TABLE3.
                    ds.Relations.Add("MasterDetail", myMDLevelsParent, myMDLevelsChild)
                    ' This report binds the parent table (TABLE3) as the master, as IV004 does.
                    gc.DataSource = ds.Tables("TABLE3")
                    'DETAILS FILE
                    '--------------------------------------------------------------------------------------------------------------------
                    gc.ForceInitialize()

                    gc.LevelTree.Nodes.Clear()
                    If Not gvDetails Is Nothing Then gvDetails.Dispose()
                    gvDetails = Nothing
                    gvDetails = New GridView(gc)
                    gvDetails.HorzScrollVisibility = ScrollVisibility.Auto
                    gvDetails.VertScrollVisibility = ScrollVisibility.Auto
                    gvDetails.OptionsView.ColumnAutoWidth = False
                    gvDetails.OptionsBehavior.Editable = False
                    gvDetails.BestFitColumns()

                    gc.LevelTree.Nodes.Add("MasterDetail", gvDetails)
                    gvDetails.PopulateColumns(ds.Tables("TABLE0"))
                    gv.PopulateColumns(ds.Tables(0))

                    ' Unlike IV004, the formatter also receives ds so it can read TABLE3 for the
                    ' footer text. The standard extender is then applied to both views after
                    ' formatting.
                    FormatReportGridViewIV003(gv, gvDetails, ds)

                    'DevExpress Standard GRIDVIEW EXTENDER
                    '------------------------------------------------------------------------

                    DoGridStandard(gv)
                    DoGridStandard(gvDetails)

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Audits, clears and reformats the main and detail views for IV003. It reads TABLE3 of
    ''' m_dataset to build the master footer.
    ''' </summary>
    Public Sub FormatReportGridViewIV003(ByRef maingridview As GridView, ByRef detailgridview As GridView, ByRef m_dataset As DataSet)
        SystemProcesses.AuditLogX(maingridview, "REPT_IV003_GRID", SystemProcesses.currentUser.UserID, SystemProcesses.connectionString)
        ' Group summaries are cleared first so the xCCI sum added below is not added twice across
        ' runs.
        maingridview.GroupSummary.Clear()

        If Not detailgridview Is Nothing Then
            detailgridview.GroupSummary.Clear()

            Common.ApplyDefaultSkinGridView(detailgridview, Nothing, False, False)

            ' Handlers are added on every call. RunReportIV003 passes a newly created detail view
            ' each time, so they do not pile up on one view.
            AddHandler detailgridview.DragObjectDrop, AddressOf HandleReportChildDoDragDrop
            AddHandler detailgridview.ColumnWidthChanged, AddressOf HandleReportChildDoColumnWidthChanged

            ' The detail grid's audit key is built from m_strReportType rather than a fixed IV003
            ' name.
            SystemProcesses.AuditLogX(detailgridview, m_strReportType + "_GRID", SystemProcesses.currentUser.UserID, SystemProcesses.connectionString)
        End If

        ' ORIGINAL QUANTITY
        If Not detailgridview.Columns("qty") Is Nothing Then
            detailgridview.Columns("qty").DisplayFormat.FormatType = FormatType.Custom
            ' Original quantity uses the shared quantity format. The balance and transfer-out
            ' balance columns below use the price format string instead.
            detailgridview.Columns("qty").DisplayFormat.FormatString = SystemProcesses.cmnQtyString
        End If

        ' BALANCE QUANTITY
        If Not detailgridview.Columns("baqty") Is Nothing Then
            detailgridview.Columns("baqty").DisplayFormat.FormatType = FormatType.Custom
            detailgridview.Columns("baqty").DisplayFormat.FormatString = SystemProcesses.cmnPriceString
        End If

        ' TRANSFER OUT BAL. QTY
        If Not detailgridview.Columns("tobaqty") Is Nothing Then
            detailgridview.Columns("tobaqty").DisplayFormat.FormatType = FormatType.Custom
            detailgridview.Columns("tobaqty").DisplayFormat.FormatString = SystemProcesses.cmnPriceString
        End If

        ' TOTAL PRICE ORIGINAL
        If Not detailgridview.Columns("totamt") Is Nothing Then
            detailgridview.Columns("totamt").DisplayFormat.FormatType = FormatType.Numeric
            ' For example, cmnDecimalPlaces = 2 gives "c2", the standard .NET currency format. A
            ' value of 1234.5 then shows as 1,234.50 with the current culture's currency symbol.
            detailgridview.Columns("totamt").DisplayFormat.FormatString = "c" + CStr(SystemProcesses.cmnDecimalPlaces)
        End If

        ' TOTAL PRICE BALANCE
        If Not detailgridview.Columns("tobamt") Is Nothing Then
            detailgridview.Columns("tobamt").DisplayFormat.FormatType = FormatType.Numeric
            detailgridview.Columns("tobamt").DisplayFormat.FormatString = "c" + CStr(SystemProcesses.cmnDecimalPlaces)
        End If

        ' TOTAL BAL PRICE
        If Not detailgridview.Columns("tbamt") Is Nothing Then
            detailgridview.Columns("tbamt").DisplayFormat.FormatType = FormatType.Numeric
            detailgridview.Columns("tbamt").DisplayFormat.FormatString = "c" + CStr(SystemProcesses.cmnDecimalPlaces)
        End If


        ' Group rows of the main view sum xCCI and show the cmnARFormatSize text in parentheses
        ' before the total.
        maingridview.GroupSummary.Add(SummaryItemType.Sum, "xCCI", Nothing, "(" + SystemProcesses.cmnARFormatSize + ") {0}")

        ' UNIT PRICE
        If Not detailgridview.Columns("price") Is Nothing Then
            detailgridview.Columns("price").DisplayFormat.FormatType = FormatType.Numeric
            detailgridview.Columns("price").DisplayFormat.FormatString = "c" + CStr(SystemProcesses.cmnDecimalPlaces)
        End If


        ' The original and unit stock totals use the quantity format, and the total column uses
        ' the price format.
        If Not maingridview.Columns("xInTotalStockxORIG") Is Nothing Then
            maingridview.Columns("xInTotalStockxORIG").DisplayFormat.FormatType = FormatType.Custom
            maingridview.Columns("xInTotalStockxORIG").DisplayFormat.FormatString = SystemProcesses.cmnQtyString
        End If

        If Not maingridview.Columns("xInTotalStockxUNIT") Is Nothing Then
            maingridview.Columns("xInTotalStockxUNIT").DisplayFormat.FormatType = FormatType.Custom
            maingridview.Columns("xInTotalStockxUNIT").DisplayFormat.FormatString = SystemProcesses.cmnQtyString
        End If

        If Not maingridview.Columns("xInTotalStockxTOT") Is Nothing Then
            maingridview.Columns("xInTotalStockxTOT").DisplayFormat.FormatType = FormatType.Custom
            maingridview.Columns("xInTotalStockxTOT").DisplayFormat.FormatString = SystemProcesses.cmnPriceString
        End If

        If Not m_dataset.Tables("TABLE3") Is Nothing Then
            ' The footer is shown only when TABLE3 has at least one row, because row 0 supplies
            ' the footer text.
            If m_dataset.Tables("TABLE3").Rows.Count > 0 Then
                maingridview.OptionsView.ShowFooter = True
                ' Master grid qty01 column footer sum
                If Not maingridview.Columns("qty01") Is Nothing Then
                    maingridview.Columns("qty01").SummaryItem.FieldName = "qty01"
                    maingridview.Columns("qty01").SummaryItem.SummaryType = SummaryItemType.Custom
                    With m_dataset.Tables("TABLE3")
                        ' The display format is assembled from the first master row alone and then
                        ' applies to the whole footer. For example, qty01 "5", uom01 "PCS" and
                        ' qty02 "12" give "{0:,05} PCS / 12". With a Custom summary type, the
                        ' value itself comes from the view's custom summary calculation.
                        maingridview.Columns("qty01").SummaryItem.DisplayFormat = "{0:,0" + .Rows(0).Item("qty01").ToString + "} " + .Rows(0).Item("uom01").ToString + " / " + .Rows(0).Item("qty02").ToString
                    End With
                End If
            End If
        End If

        ' The concatenation produces the key "REPT__detailed_GRID", with two underscores.
        SystemProcesses.AuditLogDetailX(maingridview, "REPT_" + "_detailed_GRID", SystemProcesses.currentUser.UserID, SystemProcesses.connectionString)
    End Sub

#End Region


#End Region


#End Region

End Class
