' Builds sales report queries against the invoice tables and a sales-order summary table, plus a
' helper that turns one DataTable column into a comma-separated list of quoted values. Each report
' method creates a clsCustomInfoOp and calls RestoreCustomLName and ReserveColStr with the
' report's name. It then builds its SQL in the shared _sqlStr, runs it through the shared adapter
' opData on dbconn and adds the rows to table MasterDetails of the caller's ds. Every report query
' filters on company_id, and a caller condition follows it with AND. Failures set gb_ErrorState
' and show a message box; ds is returned in every case.
Imports eStockCard.CompanyDBSetting.DBConnection
Imports DevExpress.XtraEditors

Imports System.Data.SqlClient
Imports DevExpress.XtraCharts
Imports DevExpress.XtraPivotGrid
Imports System.Text

Partial Public Class clsReports


#Region "COMMON MASTER TABLE FUCTION"
    'Purpose: Global function variable

    Dim opData As SqlClient.SqlDataAdapter
    ''' <summary>
    ''' opData and _sqlStr are class-level and shared by every report method here. Each method
    ''' replaces them at the start, so calls on one instance must not overlap.
    ''' </summary>
    Dim _sqlStr As StringBuilder

    ''' <summary>
    ''' Walks every row of dt and appends the value of ColumnName, passed through
    ''' clsSysFuc.SqlString and wrapped in single quotes, with a comma and space before every value
    ''' except the first. Example: two rows whose processed values are A01 and B02 give 'A01',
    ''' 'B02'. An empty table gives an empty string. If ColumnName is missing or a call throws,
    ''' gb_ErrorState is set and the text built so far is returned.
    ''' </summary>
    Function GetFilterStringByMasterTable(ByVal dt As DataTable, ByVal ColumnName As String) As String
        Dim ctlFilter As New StringBuilder
        Try
            For rw As Integer = 0 To dt.Rows.Count - 1
                ' This separator test works because any earlier value left at least its two quote
                ' characters in the builder, even when the value itself was empty.
                If ctlFilter.ToString <> String.Empty Then
                    ctlFilter.Append(", ")
                End If
                ctlFilter.Append("'" & clsSysFuc.SqlString(dt.Rows(rw).Item(ColumnName).ToString) & "'")
            Next
        Catch ex As Exception
            gb_ErrorState = True
        End Try
        Return ctlFilter.ToString
    End Function

#End Region

#Region "REPORT DEFINATION AREA"
    ''' <summary>
    ''' Returns one row per invoice detail line, with customer, sales agent, item and both UOM level
    ''' codes looked up by id. Because every join is a LEFT JOIN, an invoice with no detail lines
    ''' still yields one row whose line columns are NULL. Rows go to MasterDetails in ds.
    ''' </summary>
    Function GetSalesOrderDetailsReport(ByRef dbconn As DBsetting, ByVal company_id As Integer, _
                                       ByVal ds As DataSet, Optional ByVal strmasterwhereclause As String = "", _
                                       Optional ByVal intRowLimit As Integer = -1) As DataSet


        ' The object is created before the Try, so the Finally can release the reference whether
        ' or not the query succeeds.
        Dim myGUIINIReader As clsCustomInfoOp
        myGUIINIReader = New clsCustomInfoOp

        myGUIINIReader.RestoreCustomLName("SalesOrderDetailsReport")
        myGUIINIReader.ReserveColStr("SalesOrderDetailsReportColumn")

        ' intRowLimit -1 means no limit. Any other value, 0 included, becomes Top n right after
        ' select: 100 gives select Top 100 p0.[doc_date], and 0 returns no rows. A negative value
        ' other than -1 makes the query fail and ends in the Catch.
        Dim strRowLimit As String = ""
        If intRowLimit <> -1 Then
            strRowLimit = "Top " & intRowLimit
        End If

        Try

            opData = New SqlClient.SqlDataAdapter
            _sqlStr = New StringBuilder
            _sqlStr.Append("select " & strRowLimit & " ")

            _sqlStr.Append("p0.[doc_date], ")
            _sqlStr.Append("p0.[doc_no], ")
            _sqlStr.Append("p3.[code] AS [customer_code], ")
            _sqlStr.Append("p3.[name] AS [customer_name], ")
            _sqlStr.Append("p4.[code] AS [agent_code], ")
            _sqlStr.Append("p4.[name] AS [salesagent_name], ")
            _sqlStr.Append("p5.[code] AS [item_code], ")
            _sqlStr.Append("p1.[item_description], ")
            _sqlStr.Append("p1.[uom_2_qty], ")
            _sqlStr.Append("p1.[uom_1_qty], ")
            _sqlStr.Append("p10.[code] AS [uom_2_code], ")
            _sqlStr.Append("p11.[code] AS [uom_1_code], ")
            _sqlStr.Append("p1.[unit_price], ")
            _sqlStr.Append("p1.[xsubtotal], ")
            _sqlStr.Append("p1.[line_discount_amount], ")
            _sqlStr.Append("p1.[xtotal], ")
            _sqlStr.Append("p0.[tax_basis_amount], ")
            _sqlStr.Append("p0.[doc_tax_amount], ")
            _sqlStr.Append("p0.[total_amount], ")
            _sqlStr.Append("p0.[last_status] ")


            _sqlStr.Append("from scm_sales_invoice p0  ")
            ' Every lookup also matches company_id to p0's, so a row of another company with the
            ' same id is never joined. Item and UOM lookups go through p1, so they are NULL when
            ' the invoice has no detail line.
            _sqlStr.Append("left join scm_sales_invoice_details p1 on p0.[id]=p1.[invoice_id] and p0.[company_id]=p1.[company_id] ")
            _sqlStr.Append("left join ac_ar_customer p3 on p0.[customer_id]=p3.[id] and p0.[company_id]=p3.[company_id] ")
            _sqlStr.Append("left join sys_salesperson p4 on p0.[salesagent_id]=p4.[id] and p0.[company_id]=p4.[company_id] ")
            _sqlStr.Append("left join im_item p5 on p1.[item_id]=p5.[id] and p0.[company_id]=p5.[company_id] ")
            _sqlStr.Append("left join sys_uom_level2 p10 on p1.[uom_2_id]=p10.[id] and p0.[company_id]=p10.[company_id] ")
            _sqlStr.Append("left join sys_uom_level1 p11 on p1.[uom_1_id]=p11.[id] and p0.[company_id]=p11.[company_id] ")

            ' p0.[id]<>0 leaves out any invoice row with id 0. There is no ORDER BY, so the row
            ' order, and which rows Top keeps, is whatever the server returns.
            _sqlStr.Append(" where p0.[id]<>0 ")
            _sqlStr.Append(" and p0.[company_id]= " & company_id & " ")
            If strmasterwhereclause.ToString <> String.Empty Then
                _sqlStr.Append(" AND " & strmasterwhereclause)
            End If

            dbconn.OpenDB()


            opData.SelectCommand = New SqlCommand
            opData.SelectCommand.Connection = dbconn.DBConnection
            opData.SelectCommand.CommandText = _sqlStr.ToString
            opData.SelectCommand.CommandTimeout = gb_SqlCMDTimeOut
            ' Every report in this file fills the same table name. Reusing one ds across reports
            ' appends rows to the existing MasterDetails, and adds any new columns to it, unless
            ' the caller clears it first.
            opData.Fill(ds, "MasterDetails")
            opData.Dispose()
            dbconn.CloseDB()
            _sqlStr = Nothing
        Catch ex As Exception
            gb_ErrorState = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            opData.Dispose()
            dbconn.CloseDB()
            _sqlStr = Nothing
        Finally
            myGUIINIReader = Nothing
        End Try

        Return ds


    End Function
#End Region

#Region "SALES MODULE"

    '-------SALES MODULE-------

#Region "SALES PICKING REPORT"

    ''' <summary>
    ''' Same invoice-and-details query shape as GetSalesOrderDetailsReport. The column list is
    ''' narrowed to document, outlet, sales agent, UOM codes and quantities at both levels, and
    ''' status. Here item_description comes from im_item (p4), not from the detail line.
    ''' </summary>
    Function GetSalesPicking(ByRef dbconn As DBsetting, ByVal company_id As Integer, _
                             ByVal ds As DataSet, Optional ByVal strmasterwhereclause As String = "", _
                             Optional ByVal intRowLimit As Integer = -1) As DataSet


        Dim myGUIINIReader As clsCustomInfoOp
        myGUIINIReader = New clsCustomInfoOp

        myGUIINIReader.RestoreCustomLName("SalesPickingReport")
        myGUIINIReader.ReserveColStr("SalesPickingReportColumn")

        Dim strRowLimit As String = ""
        If intRowLimit <> -1 Then
            strRowLimit = "Top " & intRowLimit
        End If

        Try

            opData = New SqlClient.SqlDataAdapter
            _sqlStr = New StringBuilder
            _sqlStr.Append("select " & strRowLimit & " ")

            _sqlStr.Append("p0.[doc_no], ")
            _sqlStr.Append("p0.[doc_date], ")
            _sqlStr.Append("p2.[description] AS [outlet_description], ")
            _sqlStr.Append("p3.[code] AS [salesagent_code], ")
            _sqlStr.Append("p3.[name] AS [salesagent_name], ")
            _sqlStr.Append("p5.[code] AS [uom_2_code], ")
            _sqlStr.Append("p6.[code] AS [uom_1_code], ")
            _sqlStr.Append("p1.[uom_2_qty], ")
            _sqlStr.Append("p1.[uom_1_qty], ")
            _sqlStr.Append("p4.[description] AS [item_description], ")
            _sqlStr.Append("p0.[last_status] ")
            _sqlStr.Append("from scm_sales_invoice p0  ")
            _sqlStr.Append("left join scm_sales_invoice_details p1 on p0.[id]=p1.[invoice_id] and p0.[company_id]=p1.[company_id] ")
            ' The outlet is looked up by p0.outlet_id in sys_customer_outlet. An invoice whose
            ' outlet id has no match gets a NULL outlet_description.
            _sqlStr.Append("left join sys_customer_outlet p2 on p0.[outlet_id]=p2.[id] and p0.[company_id]=p2.[company_id] ")
            _sqlStr.Append("left join sys_salesperson p3 on p0.[salesagent_id]=p3.[id] and p0.[company_id]=p3.[company_id] ")
            _sqlStr.Append("left join im_item p4 on p1.[item_id]=p4.[id] and p0.[company_id]=p4.[company_id] ")
            _sqlStr.Append("left join sys_uom_level2 p5 on p1.[uom_2_id]=p5.[id] and p0.[company_id]=p5.[company_id] ")
            _sqlStr.Append("left join sys_uom_level1 p6 on p1.[uom_1_id]=p6.[id] and p0.[company_id]=p6.[company_id] ")

            _sqlStr.Append(" where p0.[id]<>0 ")
            _sqlStr.Append(" and p0.[company_id]= " & company_id & " ")
            If strmasterwhereclause.ToString <> String.Empty Then
                _sqlStr.Append(" AND " & strmasterwhereclause)
            End If

            dbconn.OpenDB()

            opData.SelectCommand = New SqlCommand
            opData.SelectCommand.Connection = dbconn.DBConnection
            opData.SelectCommand.CommandText = _sqlStr.ToString
            opData.SelectCommand.CommandTimeout = gb_SqlCMDTimeOut
            opData.Fill(ds, "MasterDetails")
            opData.Dispose()
            dbconn.CloseDB()
            _sqlStr = Nothing
        Catch ex As Exception
            gb_ErrorState = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            opData.Dispose()
            dbconn.CloseDB()
            _sqlStr = Nothing
        Finally
            myGUIINIReader = Nothing
        End Try

        Return ds


    End Function
#End Region


#Region "SALES DELIVERY REPORT"

    ''' <summary>
    ''' Joins and filters are the same as in GetSalesPicking; only the column list differs. It adds
    ''' item_code from im_item and takes item_description from the detail line p1 instead of
    ''' im_item.
    ''' </summary>
    Function GetSalesDelivery(ByRef dbconn As DBsetting, ByVal company_id As Integer, _
                             ByVal ds As DataSet, Optional ByVal strmasterwhereclause As String = "", _
                             Optional ByVal intRowLimit As Integer = -1) As DataSet


        Dim myGUIINIReader As clsCustomInfoOp
        myGUIINIReader = New clsCustomInfoOp

        myGUIINIReader.RestoreCustomLName("SalesDeliveryReport")
        myGUIINIReader.ReserveColStr("SalesDeliveryReportColumn")

        Dim strRowLimit As String = ""
        If intRowLimit <> -1 Then
            strRowLimit = "Top " & intRowLimit
        End If

        Try

            opData = New SqlClient.SqlDataAdapter
            _sqlStr = New StringBuilder
            _sqlStr.Append("select " & strRowLimit & " ")

            _sqlStr.Append("p0.[doc_no], ")
            _sqlStr.Append("p0.[doc_date], ")
            _sqlStr.Append("p2.[description] AS [outlet_description], ")
            _sqlStr.Append("p3.[code] AS [salesagent_code], ")
            _sqlStr.Append("p3.[name] AS [salesagent_name], ")
            _sqlStr.Append("p5.[code] AS [item_code], ")
            _sqlStr.Append("p1.[item_description], ")
            _sqlStr.Append("p6.[code] AS [uom_2_code], ")
            _sqlStr.Append("p7.[code] AS [uom_1_code], ")
            _sqlStr.Append("p1.[uom_2_qty], ")
            _sqlStr.Append("p1.[uom_1_qty], ")
            _sqlStr.Append("p0.[last_status] ")
            _sqlStr.Append("from scm_sales_invoice p0  ")
            _sqlStr.Append("left join scm_sales_invoice_details p1 on p0.[id]=p1.[invoice_id] and p0.[company_id]=p1.[company_id] ")
            _sqlStr.Append("left join sys_customer_outlet p2 on p0.[outlet_id]=p2.[id] and p0.[company_id]=p2.[company_id] ")
            _sqlStr.Append("left join sys_salesperson p3 on p0.[salesagent_id]=p3.[id] and p0.[company_id]=p3.[company_id] ")
            _sqlStr.Append("left join im_item p5 on p1.[item_id]=p5.[id] and p0.[company_id]=p5.[company_id] ")
            _sqlStr.Append("left join sys_uom_level2 p6 on p1.[uom_2_id]=p6.[id] and p0.[company_id]=p6.[company_id] ")
            _sqlStr.Append("left join sys_uom_level1 p7 on p1.[uom_1_id]=p7.[id] and p0.[company_id]=p7.[company_id] ")

            _sqlStr.Append(" where p0.[id]<>0 ")
            _sqlStr.Append(" and p0.[company_id]= " & company_id & " ")
            If strmasterwhereclause.ToString <> String.Empty Then
                _sqlStr.Append(" AND " & strmasterwhereclause)
            End If

            dbconn.OpenDB()


            opData.SelectCommand = New SqlCommand
            opData.SelectCommand.Connection = dbconn.DBConnection
            opData.SelectCommand.CommandText = _sqlStr.ToString
            opData.SelectCommand.CommandTimeout = gb_SqlCMDTimeOut
            opData.Fill(ds, "MasterDetails")
            opData.Dispose()
            dbconn.CloseDB()
            _sqlStr = Nothing
        Catch ex As Exception
            gb_ErrorState = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            opData.Dispose()
            dbconn.CloseDB()
            _sqlStr = Nothing
        Finally
            myGUIINIReader = Nothing
        End Try

        Return ds


    End Function
#End Region


#Region "Sales Order Summary"

    ''' <summary>
    ''' Reads rpt_sales_order_summary for the company and adds lookups for each row: company,
    ''' region, outlet and outlet type, district, supervisor, item brand, category, class and type,
    ''' both UOM level codes and the item's own UOM. It then computes two value columns and appends
    ''' columns produced by the clsCustomInfoOp object. The result goes to MasterDetails. Unlike the
    ''' invoice reports, the object here is created inside the Try and has no Finally.
    ''' </summary>
    Function GetSalesOrderSummary(ByRef dbconn As DBsetting, ByVal company_id As Integer, _
                         ByVal strUserID As String, ByVal ds As DataSet, Optional ByVal strwhereclause As String = "", _
                         Optional ByVal intRowLimit As Integer = -1) As DataSet

        Try

            Dim myGUIINIReader As clsCustomInfoOp

            myGUIINIReader = New clsCustomInfoOp

            myGUIINIReader.RestoreCustomLName("SalesOrderDetailsReport")
            myGUIINIReader.ReserveColStr("SalesOrderDetailsReportColumn")

            ' As in the other reports, -1 means no limit and any other value becomes Top n after
            ' select.
            Dim strRowLimit As String = ""
            If intRowLimit <> -1 Then
                strRowLimit = "Top " & intRowLimit
            End If

            opData = New SqlClient.SqlDataAdapter
            _sqlStr = New StringBuilder
            Me.ds = New DataSet

            _sqlStr.Append("select " & strRowLimit & " ")

            _sqlStr.Append("p0.[xdate], ")
            _sqlStr.Append("p0.[xdoc_no], ")
            _sqlStr.Append("p0.[xsys_name], ")
            _sqlStr.Append("p10.[code] AS [outlet_code], ")
            _sqlStr.Append("p10.[description] AS [outlet_name], ")
            _sqlStr.Append("p10.[display_name] AS [outlet_display_name], ")

            _sqlStr.Append("p11.[code] AS [outlet_type_code], ")
            _sqlStr.Append("p11.[description] AS [outlet_type_descriptio], ")

            _sqlStr.Append("p0.[xsalesagent_code], p0.[xsalesagent_name], ")

            _sqlStr.Append("p1.[code] AS [company_code], ")
            _sqlStr.Append("p1.[description] AS [company_name], ")

            _sqlStr.Append("p2.[code] AS [area_code], ")
            _sqlStr.Append("p2.[area_name], ")
            _sqlStr.Append("p2.[area_description], ")

            _sqlStr.Append("p14.[code] AS [district_code] , ")
            _sqlStr.Append("p14.[name] AS [district_name] , ")
            _sqlStr.Append("p14.[description] AS [district_description] , ")

            ' customer_postcode and postcode both read p10.[PostCode], so the two columns always
            ' hold the same value.
            _sqlStr.Append(" p10.[PostCode] AS [customer_postcode], ")
            _sqlStr.Append(" p10.[PostCode] AS [postcode], ")

            _sqlStr.Append("p5.[code] AS [supervisor_code], ")
            _sqlStr.Append("p5.[name] AS [supervisor_name], ")
            _sqlStr.Append("p5.[description] AS [supv_description], ")


            _sqlStr.Append("p7.[code] AS [brand_code], ")
            _sqlStr.Append("p7.[description] AS [brand_description], ")
            _sqlStr.Append("p13.[code] AS [category_code], ")
            _sqlStr.Append("p13.[description] AS [category_desc], ")
            _sqlStr.Append("p17.[code] AS [class_code], ")
            _sqlStr.Append("p17.[description] AS [class_desc], ")
            _sqlStr.Append("p16.[code] AS [type_code], ")
            _sqlStr.Append("p16.[description] AS [type_desc], ")
            _sqlStr.Append("p6.[brand_id], ")
            _sqlStr.Append("p6.[item_category_id], ")

            _sqlStr.Append("p6.[xcode] AS [item_code] , ")
            _sqlStr.Append("p6.[xdescription] AS [item_description] , ")

            _sqlStr.Append("p8.[code] AS [uom_2_code], ")
            _sqlStr.Append("p9.[code] AS [uom_1_code], ")

            _sqlStr.Append("p0.[itemuomqty], p0.[xamount], p0.[salesqty] , ")
            _sqlStr.Append("p0.[basic_price], p0.[trade_price], p0.[item_master_std_price], ")
            _sqlStr.Append("p0.[discamt] , p0.[xtax] , ")
            _sqlStr.Append("p0.[item_master_std_stock_uom_cost] , ")
            ' These products multiply the sales quantity by the item-master standard stock-UOM
            ' cost and price. Example: salesqty 12 with a cost of 2.50 gives std_uom_cost_x_qty
            ' 30.00. A NULL in either operand gives NULL.
            _sqlStr.Append("p0.[salesqty]*p0.[item_master_std_stock_uom_cost] AS [std_uom_cost_x_qty],")
            _sqlStr.Append("p0.[item_master_std_stock_uom_price], ")
            _sqlStr.Append("p0.[salesqty]*p0.[item_master_std_stock_uom_price] AS [std_uom_price_x_qty], ")
            _sqlStr.Append("p12.[code] AS [item_uom_code], ")
            _sqlStr.Append("p0.[itemsku], p0.[item_master_itemsku], ")
            _sqlStr.Append("p0.[convfactor], ")



            ' The select list so far ends with a trailing comma. The text appended here, produced
            ' by the myGUIINIReader prepared with the SalesOrderDetailsReport names, must
            ' therefore add at least one column and must not leave a comma before from.
            _sqlStr.Append(myGUIINIReader.RemoveLastChar(myGUIINIReader.GetColStrBuilderAs()))
            _sqlStr.Append("from rpt_sales_order_summary p0 ")
            _sqlStr.Append("left join sys_company p1 on p0.[company_id]=p1.[id]  ")
            _sqlStr.Append("left join sys_region p2 on p0.[region_id]=p2.[id] and p0.[company_id]=p2.[company_id] ")
            ' sys_customer_outlet is joined twice on the same key, as p3 and p10. District and
            ' city are reached through p3, while the outlet columns and the outlet type come
            ' through p10.
            _sqlStr.Append("left join sys_customer_outlet p3 on p0.[outlet_id]=p3.[id] and p0.[company_id]=p3.[company_id] ")
            _sqlStr.Append("left join sys_salesperson p5 on p0.[supervisor_id]=p5.[id] and p0.[company_id]=p5.[company_id] ")
            _sqlStr.Append("left join im_item p6 on p0.[item_id]=p6.[id] and p0.[company_id]=p6.[company_id] ")
            _sqlStr.Append("left join im_brand p7 on p6.[brand_id]=p7.[id] and p0.[company_id]=p7.[company_id] ")
            _sqlStr.Append("left join sys_uom_level2 p8 on p0.[uom_2_id]=p8.[id] and p0.[company_id]=p8.[company_id] ")
            _sqlStr.Append("left join sys_uom_level1 p9 on p0.[uom_1_id]=p9.[id] and p0.[company_id]=p9.[company_id] ")


            _sqlStr.Append("left join sys_customer_outlet p10 on p0.[outlet_id]=p10.[id] and p0.[company_id]=p10.[company_id] ")
            _sqlStr.Append("left join sys_customer_outlet_type p11 on p10.[outlet_type_id]=p11.[id] and p10.[company_id]=p11.[company_id] ")

            ' item_uom_code comes from im_uom_conv by p0.item_uom_id, separate from the two UOM
            ' level lookups p8 and p9.
            _sqlStr.Append("left join im_uom_conv p12 on p0.[item_uom_id]=p12.[id] and p0.[company_id]=p12.[company_id] ")
            _sqlStr.Append("left join im_item_category p13 on p6.[item_category_id]=p13.[id] and p0.[company_id]=p13.[company_id] ")
            _sqlStr.Append("left join sys_district p14 on p3.[district_id]=p14.[id] and p0.[company_id]=p14.[company_id] ")
            _sqlStr.Append("left join sys_city p15 on p3.[city_id]=p15.[id] and p0.[company_id]=p15.[company_id] ")
            _sqlStr.Append("left join im_item_type p16 on p6.[item_type_id]=p16.[id] and p0.[company_id]=p16.[company_id] ")
            _sqlStr.Append("left join im_item_class p17 on p6.[item_class_id]=p17.[id] and p0.[company_id]=p17.[company_id] ")

            ' Only the company filter is fixed here, with no id<>0 test. strwhereclause adds to it
            ' with AND, and with no ORDER BY after it the row order is up to the server.
            _sqlStr.Append(" WHERE p0.[company_id]= " & company_id & " ")

            If strwhereclause.ToString <> String.Empty Then
                _sqlStr.Append(" AND " & strwhereclause)
            End If



            ' The connection opens only after the full text is built. Both the success path and
            ' the Catch close it.
            dbconn.OpenDB()
            opData.SelectCommand = New SqlCommand
            opData.SelectCommand.Connection = dbconn.DBConnection
            opData.SelectCommand.CommandText = _sqlStr.ToString
            opData.SelectCommand.CommandTimeout = gb_SqlCMDTimeOut
            opData.SelectCommand.CommandTimeout = gb_SqlCMDTimeOut

            opData.Fill(ds, "MasterDetails")

            opData.Dispose()
            dbconn.CloseDB()
            _sqlStr = Nothing
            Me.ds = Nothing
        Catch ex As Exception
            gb_ErrorState = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            opData.Dispose()
            dbconn.CloseDB()
            _sqlStr = Nothing
            Me.ds = Nothing
        End Try

        Return ds
    End Function
#End Region

#End Region

End Class
