Partial Public Class SalesReportScheme
    Inherits Global.System.Data.DataSet
    
    Partial Public Class sales_return_detailDataTable
        Inherits Global.System.Data.TypedTableBase(Of sales_return_detailRow)
        
        Private columnmaster_id As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function Addsales_return_detailRow( _
                    ByVal parentsales_return_masterRowBysales_return_master_sales_return_detail As sales_return_masterRow,  _
                    ByVal txn_no As String,  _
                    ByVal txn_type As String,  _
                    ByVal delivered_date As Date,  _
                    ByVal serial_no As String,  _
                    ByVal item_code As Integer,  _
                    ByVal item_desc As String,  _
                    ByVal uom As String,  _
                    ByVal delivered_qty As Double,  _
                    ByVal returned_qty As Double,  _
                    ByVal reason As String,  _
                    ByVal action As String,  _
                    ByVal reserve_col1 As Double,  _
                    ByVal reserve_col2 As Double,  _
                    ByVal reserve_col3 As String,  _
                    ByVal reserve_col4 As String,  _
                    ByVal reserve_col5 As String,  _
                    ByVal produce_date As String,  _
                    ByVal expiry_date As String,  _
                    ByVal batch_no As String,  _
                    ByVal Lot_no As String,  _
                    ByVal packing As String,  _
                    ByVal wo_no As String,  _
                    ByVal prod_stage As String,  _
                    ByVal reserve_col6 As String,  _
                    ByVal reserve_col7 As String,  _
                    ByVal reserve_col8 As String,  _
                    ByVal reserve_col9 As String,  _
                    ByVal reserve_col10 As String,  _
                    ByVal item_type As String,  _
                    ByVal ratio As String,  _
                    ByVal lct_code As String,  _
                    ByVal store_item_code As String,  _
                    ByVal store_item_uom As String,  _
                    ByVal so_no As String,  _
                    ByVal so_rev_txn_no As String,  _
                    ByVal gen_serial_no As String,  _
                    ByVal store_qty As String,  _
                    ByVal moredesc As String) As sales_return_detailRow
            Dim rowsales_return_detailRow As sales_return_detailRow = CType(Me.NewRow,sales_return_detailRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, txn_no, txn_type, delivered_date, serial_no, item_code, item_desc, uom, delivered_qty, returned_qty, reason, action, reserve_col1, reserve_col2, reserve_col3, reserve_col4, reserve_col5, produce_date, expiry_date, batch_no, Lot_no, packing, wo_no, prod_stage, reserve_col6, reserve_col7, reserve_col8, reserve_col9, reserve_col10, item_type, ratio, lct_code, store_item_code, store_item_uom, so_no, so_rev_txn_no, gen_serial_no, store_qty, moredesc}
            If (Not (parentsales_return_masterRowBysales_return_master_sales_return_detail) Is Nothing) Then
                columnValuesArray(0) = parentsales_return_masterRowBysales_return_master_sales_return_detail(1)
            End If
            rowsales_return_detailRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowsales_return_detailRow)
            Return rowsales_return_detailRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As sales_return_detailDataTable = CType(MyBase.Clone,sales_return_detailDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New sales_return_detailDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnmaster_id = MyBase.Columns("master_id")
            Me.columntxn_no = MyBase.Columns("txn_no")
            Me.columntxn_type = MyBase.Columns("txn_type")
            Me.columndelivered_date = MyBase.Columns("delivered_date")
            Me.columnserial_no = MyBase.Columns("serial_no")
            Me.columnitem_code = MyBase.Columns("item_code")
            Me.columnitem_desc = MyBase.Columns("item_desc")
            Me.columnuom = MyBase.Columns("uom")
            Me.columndelivered_qty = MyBase.Columns("delivered_qty")
            Me.columnreturned_qty = MyBase.Columns("returned_qty")
            Me.columnreason = MyBase.Columns("reason")
            Me.columnaction = MyBase.Columns("action")
            Me.columnreserve_col1 = MyBase.Columns("reserve_col1")
            Me.columnreserve_col2 = MyBase.Columns("reserve_col2")
            Me.columnreserve_col3 = MyBase.Columns("reserve_col3")
            Me.columnreserve_col4 = MyBase.Columns("reserve_col4")
            Me.columnreserve_col5 = MyBase.Columns("reserve_col5")
            Me.columnproduce_date = MyBase.Columns("produce_date")
            Me.columnexpiry_date = MyBase.Columns("expiry_date")
            Me.columnbatch_no = MyBase.Columns("batch_no")
            Me.columnLot_no = MyBase.Columns("Lot_no")
            Me.columnpacking = MyBase.Columns("packing")
            Me.columnwo_no = MyBase.Columns("wo_no")
            Me.columnprod_stage = MyBase.Columns("prod_stage")
            Me.columnreserve_col6 = MyBase.Columns("reserve_col6")
            Me.columnreserve_col7 = MyBase.Columns("reserve_col7")
            Me.columnreserve_col8 = MyBase.Columns("reserve_col8")
            Me.columnreserve_col9 = MyBase.Columns("reserve_col9")
            Me.columnreserve_col10 = MyBase.Columns("reserve_col10")
            Me.columnitem_type = MyBase.Columns("item_type")
            Me.columnratio = MyBase.Columns("ratio")
            Me.columnlct_code = MyBase.Columns("lct_code")
            Me.columnstore_item_code = MyBase.Columns("store_item_code")
            Me.columnstore_item_uom = MyBase.Columns("store_item_uom")
            Me.columnso_no = MyBase.Columns("so_no")
            Me.columnso_rev_txn_no = MyBase.Columns("so_rev_txn_no")
            Me.columngen_serial_no = MyBase.Columns("gen_serial_no")
            Me.columnstore_qty = MyBase.Columns("store_qty")
            Me.columnmoredesc = MyBase.Columns("moredesc")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnmaster_id = New Global.System.Data.DataColumn("master_id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmaster_id)
            Me.columntxn_no = New Global.System.Data.DataColumn("txn_no", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntxn_no)
            Me.columntxn_type = New Global.System.Data.DataColumn("txn_type", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntxn_type)
            Me.columndelivered_date = New Global.System.Data.DataColumn("delivered_date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndelivered_date)
            Me.columnserial_no = New Global.System.Data.DataColumn("serial_no", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnserial_no)
            Me.columnitem_code = New Global.System.Data.DataColumn("item_code", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnitem_code)
            Me.columnitem_desc = New Global.System.Data.DataColumn("item_desc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnitem_desc)
            Me.columnuom = New Global.System.Data.DataColumn("uom", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnuom)
            Me.columndelivered_qty = New Global.System.Data.DataColumn("delivered_qty", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndelivered_qty)
            Me.columnreturned_qty = New Global.System.Data.DataColumn("returned_qty", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreturned_qty)
            Me.columnreason = New Global.System.Data.DataColumn("reason", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreason)
            Me.columnaction = New Global.System.Data.DataColumn("action", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnaction)
            Me.columnreserve_col1 = New Global.System.Data.DataColumn("reserve_col1", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col1)
            Me.columnreserve_col2 = New Global.System.Data.DataColumn("reserve_col2", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col2)
            Me.columnreserve_col3 = New Global.System.Data.DataColumn("reserve_col3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col3)
            Me.columnreserve_col4 = New Global.System.Data.DataColumn("reserve_col4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col4)
            Me.columnreserve_col5 = New Global.System.Data.DataColumn("reserve_col5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col5)
            Me.columnproduce_date = New Global.System.Data.DataColumn("produce_date", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnproduce_date)
            Me.columnexpiry_date = New Global.System.Data.DataColumn("expiry_date", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnexpiry_date)
            Me.columnbatch_no = New Global.System.Data.DataColumn("batch_no", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbatch_no)
            Me.columnLot_no = New Global.System.Data.DataColumn("Lot_no", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLot_no)
            Me.columnpacking = New Global.System.Data.DataColumn("packing", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpacking)
            Me.columnwo_no = New Global.System.Data.DataColumn("wo_no", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnwo_no)
            Me.columnprod_stage = New Global.System.Data.DataColumn("prod_stage", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnprod_stage)
            Me.columnreserve_col6 = New Global.System.Data.DataColumn("reserve_col6", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col6)
            Me.columnreserve_col7 = New Global.System.Data.DataColumn("reserve_col7", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col7)
            Me.columnreserve_col8 = New Global.System.Data.DataColumn("reserve_col8", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col8)
            Me.columnreserve_col9 = New Global.System.Data.DataColumn("reserve_col9", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col9)
            Me.columnreserve_col10 = New Global.System.Data.DataColumn("reserve_col10", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col10)
            Me.columnitem_type = New Global.System.Data.DataColumn("item_type", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnitem_type)
            Me.columnratio = New Global.System.Data.DataColumn("ratio", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnratio)
            Me.columnlct_code = New Global.System.Data.DataColumn("lct_code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlct_code)
            Me.columnstore_item_code = New Global.System.Data.DataColumn("store_item_code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstore_item_code)
            Me.columnstore_item_uom = New Global.System.Data.DataColumn("store_item_uom", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstore_item_uom)
            Me.columnso_no = New Global.System.Data.DataColumn("so_no", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnso_no)
            Me.columnso_rev_txn_no = New Global.System.Data.DataColumn("so_rev_txn_no", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnso_rev_txn_no)
            Me.columngen_serial_no = New Global.System.Data.DataColumn("gen_serial_no", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columngen_serial_no)
            Me.columnstore_qty = New Global.System.Data.DataColumn("store_qty", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstore_qty)
            Me.columnmoredesc = New Global.System.Data.DataColumn("moredesc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmoredesc)
            Me.columntxn_no.MaxLength = 50
            Me.columntxn_type.MaxLength = 50
            Me.columnserial_no.MaxLength = 50
            Me.columnitem_desc.MaxLength = 90
            Me.columnuom.MaxLength = 90
            Me.columnreason.MaxLength = 90
            Me.columnaction.MaxLength = 90
            Me.columnreserve_col3.MaxLength = 90
            Me.columnreserve_col4.MaxLength = 90
            Me.columnreserve_col5.MaxLength = 90
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Newsales_return_detailRow() As sales_return_detailRow
            Return CType(Me.NewRow,sales_return_detailRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New sales_return_detailRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(sales_return_detailRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.sales_return_detailRowChangedEvent) Is Nothing) Then
                RaiseEvent sales_return_detailRowChanged(Me, New sales_return_detailRowChangeEvent(CType(e.Row,sales_return_detailRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.sales_return_detailRowChangingEvent) Is Nothing) Then
                RaiseEvent sales_return_detailRowChanging(Me, New sales_return_detailRowChangeEvent(CType(e.Row,sales_return_detailRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.sales_return_detailRowDeletedEvent) Is Nothing) Then
                RaiseEvent sales_return_detailRowDeleted(Me, New sales_return_detailRowChangeEvent(CType(e.Row,sales_return_detailRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.sales_return_detailRowDeletingEvent) Is Nothing) Then
                RaiseEvent sales_return_detailRowDeleting(Me, New sales_return_detailRowChangeEvent(CType(e.Row,sales_return_detailRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Removesales_return_detailRow(ByVal row As sales_return_detailRow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class
