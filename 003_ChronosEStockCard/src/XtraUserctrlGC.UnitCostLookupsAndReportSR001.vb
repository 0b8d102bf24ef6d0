' Loads item reserve summary rows and their detail rows into the control's master-detail grid, and
' fills the unit cost lookup combo with price labels. RunReportSR001 fetches both result sets into
' one DataSet through clsReports and links them by item code with a named relation. It binds the
' master table to gc, hangs a newly built detail GridView under that relation's level, then
' formats both views. The two lookup routines each build an in-memory "Price" table that pairs a
' label from the first row of a label lookup with a bracketed column token, and bind it to
' cboUnitCost. m_dsReserve, m_clsReports and gvDtl are all replaced on every report run.
Imports Chronos.FIN


Partial Public Class XtraUserctrlGC
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region " Shared/Non-Shared  Variable Definition:"

    Private m_clsReports As clsReports
    ''' <summary>
    ''' Holds the master and detail tables plus the relation between them; a new DataSet is made on
    ''' each run.
    ''' </summary>
    Private m_dsReserve As DataSet
    ''' <summary>
    ''' Detail view attached under the master-detail relation; the previous one is disposed and
    ''' rebuilt on each run.
    ''' </summary>
    Private gvDtl As DevExpress.XtraGrid.Views.Grid.GridView

#End Region

#Region "sProcedures"
    ''' <summary>
    ''' Both clauses are ByRef. On the blank-master path, when the master query returns rows, the
    ''' detail clause is overwritten, and the caller sees the rebuilt value.
    ''' </summary>
    Public Sub RunReportSR001(ByRef m_strMasterwhereclause As String, ByRef m_strDetailwhereclause As String)

        ' Clears the columns so the later PopulateColumns builds them from the current master
        ' schema.
        Me.gv.Columns.Clear()
        m_dsReserve = Nothing
        ' A fresh DataSet is needed because adding a relation whose name already exists in a
        ' DataSet throws.
        m_dsReserve = New DataSet
        m_clsReports = New clsReports

        ' A blank or whitespace-only master filter selects the linked path: the master runs
        ' unfiltered, and the detail filter is derived from the master's item codes.
        If m_strMasterwhereclause.Trim = String.Empty Then
            'run master query and assign filter for detail query based on the result of the master
            m_clsReports.GetItemReserveSummarybyTxn(gn_ActiveSession, gn_ActiveDB, m_dsReserve, m_strMasterwhereclause, -1)
            ' If the master returns no rows, the detail query runs with whatever clause the caller
            ' passed in.
            If m_dsReserve.Tables(Sql.Resource.Purchasing.DefaultValue.TRAN_TABLE).Rows.Count > 0 Then
                ' Detail clause is DEFAULT_WHERE, then the filter built from every PR_ITEMCODE
                ' value in the master table, then ORDER_ITEMCODE, joined as plain text.
                m_strDetailwhereclause = Sql.Resource.Purchasing.DefaultValue.DEFAULT_WHERE _
                    & m_clsReports.GetFilterStringByMasterTable(m_dsReserve.Tables(Sql.Resource.Purchasing.DefaultValue.TRAN_TABLE), "PR_ITEMCODE") _
                    & Sql.Resource.Purchasing.DefaultValue.ORDER_ITEMCODE
            End If
            'run detail query
            m_clsReports.GetItemReserveDetails(gn_ActiveSession, gn_ActiveDB, m_dsReserve, m_strDetailwhereclause, -1)
        Else
            ' run query if there are filters specified, no paramters specified in filter, run as is
            m_clsReports.GetItemReserveSummarybyTxn(gn_ActiveSession, gn_ActiveDB, m_dsReserve, m_strMasterwhereclause, -1)
            ' With a master filter given, both queries run exactly as supplied, and nothing ties
            ' the detail clause to the master result.
            m_clsReports.GetItemReserveDetails(gn_ActiveSession, gn_ActiveDB, m_dsReserve, m_strDetailwhereclause, -1)
        End If

        If m_dsReserve IsNot Nothing Then
            ' Tables(name) returns Nothing for a missing table. In that case the method exits with
            ' gv's columns already cleared and the grid left on its old data source.
            If m_dsReserve.Tables(Sql.Resource.Purchasing.DefaultValue.TRAN_TABLE) Is Nothing Then Exit Sub
            If m_dsReserve.Tables(Sql.Resource.Purchasing.DefaultValue.DTL_TABLE) Is Nothing Then Exit Sub

            Dim m_Relation As DataColumn
            Dim m_masTable As DataColumn

            ' m_Relation holds the parent column from the master table, and m_masTable holds the
            ' child column from the detail table.
            m_Relation = m_dsReserve.Tables(Sql.Resource.Purchasing.DefaultValue.TRAN_TABLE).Columns("PR_ITEMCODE")
            m_masTable = m_dsReserve.Tables(Sql.Resource.Purchasing.DefaultValue.DTL_TABLE).Columns("PRD_ITEMCODE")
            ' This overload also creates constraints: PR_ITEMCODE must be unique in the master,
            ' and each PRD_ITEMCODE must exist there, or Add throws.
            m_dsReserve.Relations.Add(Sql.Resource.Purchasing.DefaultValue.RELATION_MAST_DTL, m_Relation, m_masTable)

            gc.DataSource = m_dsReserve.Tables(Sql.Resource.Purchasing.DefaultValue.TRAN_TABLE)
            ' Forces the grid to create its main view before the level tree is rebuilt.
            gc.ForceInitialize()

            gc.LevelTree.Nodes.Clear()
            ' Disposes the detail view from the previous run so views do not pile up on gc.
            If Not gvDtl Is Nothing Then gvDtl.Dispose()
            gvDtl = Nothing
            gvDtl = New DevExpress.XtraGrid.Views.Grid.GridView(gc)
            gvDtl.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
            gvDtl.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
            gvDtl.OptionsView.ColumnAutoWidth = False
            gvDtl.OptionsBehavior.Editable = False
            gvDtl.BestFitColumns()
            ' The level name must equal the relation name, or the grid does not use gvDtl for the
            ' child rows.
            gc.LevelTree.Nodes.Add(Sql.Resource.Purchasing.DefaultValue.RELATION_MAST_DTL, gvDtl)
            ' Columns come from the table schemas, so whatever fields the queries return become
            ' grid columns.
            gvDtl.PopulateColumns(m_dsReserve.Tables(Sql.Resource.Purchasing.DefaultValue.DTL_TABLE))
            gv.PopulateColumns(m_dsReserve.Tables(Sql.Resource.Purchasing.DefaultValue.TRAN_TABLE))

            'format gridcolumns
            FormatReportgridViewSR001(Me.gv, gvDtl)
        End If

    End Sub
#End Region

#Region "cProcedures"
    ''' <summary>
    ''' Builds up to ten rows. PriceNo 1 to 5 take purchase labels, and 6 to 10 take selling labels.
    ''' Each UnitCost is the token [ITEM_ILPRICE&lt;n&gt;]. Each block of five is added only when
    ''' its lookup returns at least one row, and only row 0 is read.
    ''' </summary>
    Private Sub LookUpPurchaseLabel()
        Dim cboUnitcostDS As DataSet
        Dim dvwGridRow As DataRow

        cboUnitcostDS = New DataSet
        cboUnitcostDS.Tables.Add("Price")
        cboUnitcostDS.Tables("Price").Columns.Add("PriceNo")
        cboUnitcostDS.Tables("Price").Columns.Add("PurchasingLabel")
        cboUnitcostDS.Tables("Price").Columns.Add("UnitCost")

        dvwGridRow = cboUnitcostDS.Tables("Price").NewRow()

        Dim ds As DataSet
        ds = New DataSet
        ds = LookupItemPurchaseLabel(gn_ActiveSession, gn_ActiveDB)

        If ds IsNot Nothing AndAlso ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
            'Add Price1
            dvwGridRow = cboUnitcostDS.Tables("Price").NewRow()
            dvwGridRow.Item("PriceNo") = 1
            dvwGridRow.Item("PurchasingLabel") = ds.Tables(0).Rows(0).Item("ITEM_PPRICE1LBL").ToString
            ' The combo's value is this token text rather than a number; for example, choosing the
            ' second label sets EditValue to "[ITEM_ILPRICE2]".
            dvwGridRow.Item("UnitCost") = "[ITEM_ILPRICE1]"
            cboUnitcostDS.Tables("Price").Rows.Add(dvwGridRow)

            'Add Price2
            dvwGridRow = cboUnitcostDS.Tables("Price").NewRow()
            dvwGridRow.Item("PriceNo") = 2
            dvwGridRow.Item("PurchasingLabel") = ds.Tables(0).Rows(0).Item("ITEM_PPRICE2LBL").ToString
            dvwGridRow.Item("UnitCost") = "[ITEM_ILPRICE2]"
            cboUnitcostDS.Tables("Price").Rows.Add(dvwGridRow)

            'Add Price3
            dvwGridRow = cboUnitcostDS.Tables("Price").NewRow()
            dvwGridRow.Item("PriceNo") = 3
            dvwGridRow.Item("PurchasingLabel") = ds.Tables(0).Rows(0).Item("ITEM_PPRICE3LBL").ToString
            dvwGridRow.Item("UnitCost") = "[ITEM_ILPRICE3]"
            cboUnitcostDS.Tables("Price").Rows.Add(dvwGridRow)

            'Add Price4
            dvwGridRow = cboUnitcostDS.Tables("Price").NewRow()
            dvwGridRow.Item("PriceNo") = 4
            dvwGridRow.Item("PurchasingLabel") = ds.Tables(0).Rows(0).Item("ITEM_PPRICE4LBL").ToString
            dvwGridRow.Item("UnitCost") = "[ITEM_ILPRICE4]"
            cboUnitcostDS.Tables("Price").Rows.Add(dvwGridRow)

            'Add Price5
            dvwGridRow = cboUnitcostDS.Tables("Price").NewRow()
            dvwGridRow.Item("PriceNo") = 5
            dvwGridRow.Item("PurchasingLabel") = ds.Tables(0).Rows(0).Item("ITEM_PPRICE5LBL").ToString
            dvwGridRow.Item("UnitCost") = "[ITEM_ILPRICE5]"
            cboUnitcostDS.Tables("Price").Rows.Add(dvwGridRow)

        End If

        ds = New DataSet
        ' The selling lookup runs regardless of the purchase result, so the table can hold 0, 5 or
        ' 10 rows.
        ds = LookupItemSellingLabel(gn_ActiveSession, gn_ActiveDB)
        If ds IsNot Nothing AndAlso ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
            'Add Price6
            dvwGridRow = cboUnitCostDS.Tables("Price").NewRow()
            dvwGridRow.Item("PriceNo") = 6
            ' Selling labels go into the PurchasingLabel column so that the single DisplayMember
            ' shows both kinds.
            dvwGridRow.Item("PurchasingLabel") = ds.Tables(0).Rows(0).Item("ITEM_SPRICE1LBL").ToString
            dvwGridRow.Item("UnitCost") = "[ITEM_ILPRICE6]"
            cboUnitCostDS.Tables("Price").Rows.Add(dvwGridRow)

            'Add Price7
            dvwGridRow = cboUnitCostDS.Tables("Price").NewRow()
            dvwGridRow.Item("PriceNo") = 7
            dvwGridRow.Item("PurchasingLabel") = ds.Tables(0).Rows(0).Item("ITEM_SPRICE2LBL").ToString
            dvwGridRow.Item("UnitCost") = "[ITEM_ILPRICE7]"
            cboUnitCostDS.Tables("Price").Rows.Add(dvwGridRow)

            'Add Price8
            dvwGridRow = cboUnitCostDS.Tables("Price").NewRow()
            dvwGridRow.Item("PriceNo") = 8
            dvwGridRow.Item("PurchasingLabel") = ds.Tables(0).Rows(0).Item("ITEM_SPRICE3LBL").ToString
            dvwGridRow.Item("UnitCost") = "[ITEM_ILPRICE8]"
            cboUnitCostDS.Tables("Price").Rows.Add(dvwGridRow)

            'Add Price9
            dvwGridRow = cboUnitCostDS.Tables("Price").NewRow()
            dvwGridRow.Item("PriceNo") = 9
            dvwGridRow.Item("PurchasingLabel") = ds.Tables(0).Rows(0).Item("ITEM_SPRICE4LBL").ToString
            dvwGridRow.Item("UnitCost") = "[ITEM_ILPRICE9]"
            cboUnitCostDS.Tables("Price").Rows.Add(dvwGridRow)

            'Add Price10
            dvwGridRow = cboUnitCostDS.Tables("Price").NewRow()
            dvwGridRow.Item("PriceNo") = 10
            dvwGridRow.Item("PurchasingLabel") = ds.Tables(0).Rows(0).Item("ITEM_SPRICE5LBL").ToString
            dvwGridRow.Item("UnitCost") = "[ITEM_ILPRICE10]"
            cboUnitCostDS.Tables("Price").Rows.Add(dvwGridRow)
        End If

        With cboUnitCost
            ' Clears the value before rebinding, so a token from the old list is not left
            ' selected.
            .EditValue = ""
            ' Clearing the view columns lets them regenerate from the new DataSource.
            .Properties.View.Columns.Clear()
            .Properties.DataSource = cboUnitCostDS.Tables(0)
            .Properties.DisplayMember = "PurchasingLabel"
            .Properties.ValueMember = "UnitCost"
            If .Properties.View.Columns("PriceNo") IsNot Nothing Then
                .Properties.View.Columns("PriceNo").Visible = False
            End If
            ' Preselects the first purchase price token whenever the list has rows; with no rows,
            ' EditValue stays blank.
            If .Properties.View.RowCount > 0 Then .EditValue = "[ITEM_ILPRICE1]"
        End With
    End Sub
    ''' <summary>
    ''' Offers purchase prices 1 to 5 only, after a leading empty row, and hides the SellingLabel
    ''' column. If the lookup returns Nothing or no tables, the combo is left untouched.
    ''' </summary>
    Private Sub LookupVariableUnitCost()
        Dim cboUnitcostDS As DataSet
        Dim dvwGridRow As DataRow

        Dim ds As DataSet
        ds = New DataSet
        ds = LookupItemPurchaseLabel(gn_ActiveSession, gn_ActiveDB)

        If ds IsNot Nothing Then
            If ds.Tables.Count = 0 Then
                Exit Sub
            End If

            cboUnitcostDS = New DataSet
            cboUnitcostDS.Tables.Add("Price")
            cboUnitcostDS.Tables("Price").Columns.Add("PriceNo")
            cboUnitcostDS.Tables("Price").Columns.Add("PurchasingLabel")
            cboUnitcostDS.Tables("Price").Columns.Add("SellingLabel")
            cboUnitcostDS.Tables("Price").Columns.Add("UnitCost")


            ' This row has every column empty, UnitCost included, so it lists first as a blank
            ' choice ahead of the price rows.
            dvwGridRow = cboUnitcostDS.Tables("Price").NewRow()
            cboUnitcostDS.Tables("Price").Rows.Add(dvwGridRow)

            ' Only the row count is new here; the Nothing and table count checks have already
            ' passed above.
            If ds IsNot Nothing AndAlso ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
                'Add Price1
                dvwGridRow = cboUnitcostDS.Tables("Price").NewRow()
                dvwGridRow.Item("PriceNo") = 1
                dvwGridRow.Item("PurchasingLabel") = ds.Tables(0).Rows(0).Item("ITEM_PPRICE1LBL").ToString
                dvwGridRow.Item("UnitCost") = "[ITEM_ILPRICE1]"
                ' SellingLabel is always blank in this list.
                dvwGridRow.Item("SellingLabel") = ""
                cboUnitcostDS.Tables("Price").Rows.Add(dvwGridRow)

                'Add Price2
                dvwGridRow = cboUnitcostDS.Tables("Price").NewRow()
                dvwGridRow.Item("PriceNo") = 2
                dvwGridRow.Item("PurchasingLabel") = ds.Tables(0).Rows(0).Item("ITEM_PPRICE2LBL").ToString
                dvwGridRow.Item("UnitCost") = "[ITEM_ILPRICE2]"
                dvwGridRow.Item("SellingLabel") = ""
                cboUnitcostDS.Tables("Price").Rows.Add(dvwGridRow)

                'Add Price3
                dvwGridRow = cboUnitcostDS.Tables("Price").NewRow()
                dvwGridRow.Item("PriceNo") = 3
                dvwGridRow.Item("PurchasingLabel") = ds.Tables(0).Rows(0).Item("ITEM_PPRICE3LBL").ToString
                dvwGridRow.Item("UnitCost") = "[ITEM_ILPRICE3]"
                dvwGridRow.Item("SellingLabel") = ""
                cboUnitcostDS.Tables("Price").Rows.Add(dvwGridRow)

                'Add Price4
                dvwGridRow = cboUnitcostDS.Tables("Price").NewRow()
                dvwGridRow.Item("PriceNo") = 4
                dvwGridRow.Item("PurchasingLabel") = ds.Tables(0).Rows(0).Item("ITEM_PPRICE4LBL").ToString
                dvwGridRow.Item("UnitCost") = "[ITEM_ILPRICE4]"
                dvwGridRow.Item("SellingLabel") = ""
                cboUnitcostDS.Tables("Price").Rows.Add(dvwGridRow)

                'Add Price5
                dvwGridRow = cboUnitcostDS.Tables("Price").NewRow()
                dvwGridRow.Item("PriceNo") = 5
                dvwGridRow.Item("PurchasingLabel") = ds.Tables(0).Rows(0).Item("ITEM_PPRICE5LBL").ToString
                dvwGridRow.Item("UnitCost") = "[ITEM_ILPRICE5]"
                dvwGridRow.Item("SellingLabel") = ""
                cboUnitcostDS.Tables("Price").Rows.Add(dvwGridRow)
            End If

            With cboUnitCost
                .EditValue = ""
                .Properties.View.Columns.Clear()
                .Properties.DataSource = cboUnitcostDS.Tables(0)
                .Properties.DisplayMember = "PurchasingLabel"
                .Properties.ValueMember = "UnitCost"
                If .Properties.View.Columns("PriceNo") IsNot Nothing Then
                    .Properties.View.Columns("PriceNo").Visible = False
                    ' Both columns exist whenever PriceNo does, since the view columns are
                    ' generated from the same four-column table.
                    .Properties.View.Columns("SellingLabel").Visible = False
                End If
                ' RowCount is at least 1 here because of the blank row, so EditValue is always set
                ' to "[ITEM_ILPRICE1]".
                If .Properties.View.RowCount > 0 Then .EditValue = "[ITEM_ILPRICE1]"
            End With
        End If


    End Sub
#End Region


End Class
