Partial Public Class SalesReportScheme
    Inherits Global.System.Data.DataSet
    
    Partial Public Class sales_picking_detailDataTable
        Inherits Global.System.Data.TypedTableBase(Of sales_picking_detailRow)
        
        Private columnitem_desc As Global.System.Data.DataColumn
        
        Private columnrequired_qty As Global.System.Data.DataColumn
        
        Private columnrequired_uom As Global.System.Data.DataColumn
        
        Private columntotal_pick_qty As Global.System.Data.DataColumn
        
        Private columnbal_to_deliver As Global.System.Data.DataColumn
        
        Private columnbal_to_invoice As Global.System.Data.DataColumn
        
        Private columnreserve_col1 As Global.System.Data.DataColumn
        
        Private columnreserve_col2 As Global.System.Data.DataColumn
        
        Private columnreserve_col3 As Global.System.Data.DataColumn
        
        Private columnreserve_col4 As Global.System.Data.DataColumn
        
        Private columnreserve_col5 As Global.System.Data.DataColumn
        
        Private columnserial_no As Global.System.Data.DataColumn
        
        Private columnstock_item_code As Global.System.Data.DataColumn
        
        Private columnlct_code As Global.System.Data.DataColumn
        
        Private columnstock_uom As Global.System.Data.DataColumn
        
        Private columnreserve_qty As Global.System.Data.DataColumn
        
        Private columnactual_qty As Global.System.Data.DataColumn
        
        Private columnrelease_by As Global.System.Data.DataColumn
        
        Private columnlot_no As Global.System.Data.DataColumn
        
        Private columnbatch_no As Global.System.Data.DataColumn
        
        Private columnexpiry_date As Global.System.Data.DataColumn
        
        Private columnproduce_date As Global.System.Data.DataColumn
        
        Private columncompany_id As Global.System.Data.DataColumn
        
        Private columnstock_pack As Global.System.Data.DataColumn
        
        Private columnratio As Global.System.Data.DataColumn
        
        Private columnwo_no As Global.System.Data.DataColumn
        
        Private columnin_reserve_col1 As Global.System.Data.DataColumn
        
        Private columnin_reserve_col2 As Global.System.Data.DataColumn
        
        Private columnin_reserve_col3 As Global.System.Data.DataColumn
        
        Private columnin_reserve_col4 As Global.System.Data.DataColumn
        
        Private columnin_reserve_col5 As Global.System.Data.DataColumn
        
        Private columnin_reserve_col6 As Global.System.Data.DataColumn
        
        Private columnin_reserve_col7 As Global.System.Data.DataColumn
        
        Private columnin_reserve_col8 As Global.System.Data.DataColumn
        
        Private columnin_reserve_col9 As Global.System.Data.DataColumn
        
        Private columnin_reserve_col10 As Global.System.Data.DataColumn
        
        Private columnout_reserve_col1 As Global.System.Data.DataColumn
        
        Private columnout_reserve_col2 As Global.System.Data.DataColumn
        
        Private columnout_reserve_col3 As Global.System.Data.DataColumn
        
        Private columnout_reserve_col4 As Global.System.Data.DataColumn
        
        Private columnout_reserve_col5 As Global.System.Data.DataColumn
        
        Private columnout_reserve_col6 As Global.System.Data.DataColumn
        
        Private columnout_reserve_col7 As Global.System.Data.DataColumn
        
        Private columnout_reserve_col8 As Global.System.Data.DataColumn
        
        Private columnout_reserve_col9 As Global.System.Data.DataColumn
        
        Private columnout_reserve_col10 As Global.System.Data.DataColumn
        
        Private columnmoredesc As Global.System.Data.DataColumn
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event sales_picking_detailRowChanging As sales_picking_detailRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event sales_picking_detailRowChanged As sales_picking_detailRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event sales_picking_detailRowDeleting As sales_picking_detailRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event sales_picking_detailRowDeleted As sales_picking_detailRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property item_descColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnitem_desc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property required_qtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrequired_qty
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property required_uomColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrequired_uom
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property total_pick_qtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntotal_pick_qty
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property bal_to_deliverColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbal_to_deliver
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property bal_to_invoiceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbal_to_invoice
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property reserve_col1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnreserve_col1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property reserve_col2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnreserve_col2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property reserve_col3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnreserve_col3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property reserve_col4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnreserve_col4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property reserve_col5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnreserve_col5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property serial_noColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnserial_no
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property stock_item_codeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnstock_item_code
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property lct_codeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlct_code
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property stock_uomColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnstock_uom
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property reserve_qtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnreserve_qty
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property actual_qtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnactual_qty
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property release_byColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrelease_by
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property lot_noColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlot_no
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property batch_noColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbatch_no
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property expiry_dateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnexpiry_date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property produce_dateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnproduce_date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property company_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncompany_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property stock_packColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnstock_pack
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ratioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnratio
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property wo_noColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnwo_no
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property in_reserve_col1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnin_reserve_col1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property in_reserve_col2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnin_reserve_col2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property in_reserve_col3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnin_reserve_col3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property in_reserve_col4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnin_reserve_col4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property in_reserve_col5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnin_reserve_col5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property in_reserve_col6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnin_reserve_col6
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property in_reserve_col7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnin_reserve_col7
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property in_reserve_col8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnin_reserve_col8
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property in_reserve_col9Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnin_reserve_col9
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property in_reserve_col10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnin_reserve_col10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property out_reserve_col1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnout_reserve_col1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property out_reserve_col2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnout_reserve_col2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property out_reserve_col3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnout_reserve_col3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property out_reserve_col4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnout_reserve_col4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property out_reserve_col5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnout_reserve_col5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property out_reserve_col6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnout_reserve_col6
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property out_reserve_col7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnout_reserve_col7
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property out_reserve_col8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnout_reserve_col8
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property out_reserve_col9Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnout_reserve_col9
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property out_reserve_col10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnout_reserve_col10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property moredescColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmoredesc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As sales_picking_detailRow
            Get
                Return CType(Me.Rows(index),sales_picking_detailRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub Addsales_picking_detailRow(ByVal row As sales_picking_detailRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function Addsales_picking_detailRow( _
                    ByVal txn_no As Integer,  _
                    ByVal parentsales_picking_masterRowBysales_picking_master_sales_picking_detail As sales_picking_masterRow,  _
                    ByVal so_no As String,  _
                    ByVal so_rev_txn_no As Integer,  _
                    ByVal item_code As Integer,  _
                    ByVal item_desc As String,  _
                    ByVal required_qty As Double,  _
                    ByVal required_uom As String,  _
                    ByVal total_pick_qty As Double,  _
                    ByVal bal_to_deliver As Double,  _
                    ByVal bal_to_invoice As Double,  _
                    ByVal reserve_col1 As Double,  _
                    ByVal reserve_col2 As Double,  _
                    ByVal reserve_col3 As String,  _
                    ByVal reserve_col4 As String,  _
                    ByVal reserve_col5 As String,  _
                    ByVal serial_no As String,  _
                    ByVal stock_item_code As String,  _
                    ByVal lct_code As String,  _
                    ByVal stock_uom As String,  _
                    ByVal reserve_qty As Double,  _
                    ByVal actual_qty As Double,  _
                    ByVal release_by As String,  _
                    ByVal lot_no As String,  _
                    ByVal batch_no As String,  _
                    ByVal expiry_date As Date,  _
                    ByVal produce_date As Date,  _
                    ByVal company_id As Integer,  _
                    ByVal stock_pack As String,  _
                    ByVal ratio As Double,  _
                    ByVal wo_no As String,  _
                    ByVal in_reserve_col1 As String,  _
                    ByVal in_reserve_col2 As String,  _
                    ByVal in_reserve_col3 As String,  _
                    ByVal in_reserve_col4 As String,  _
                    ByVal in_reserve_col5 As String,  _
                    ByVal in_reserve_col6 As String,  _
                    ByVal in_reserve_col7 As String,  _
                    ByVal in_reserve_col8 As String,  _
                    ByVal in_reserve_col9 As String,  _
                    ByVal in_reserve_col10 As String,  _
                    ByVal out_reserve_col1 As String,  _
                    ByVal out_reserve_col2 As String,  _
                    ByVal out_reserve_col3 As String,  _
                    ByVal out_reserve_col4 As String,  _
                    ByVal out_reserve_col5 As String,  _
                    ByVal out_reserve_col6 As String,  _
                    ByVal out_reserve_col7 As String,  _
                    ByVal out_reserve_col8 As String,  _
                    ByVal out_reserve_col9 As String,  _
                    ByVal out_reserve_col10 As String,  _
                    ByVal moredesc As String) As sales_picking_detailRow
            Dim rowsales_picking_detailRow As sales_picking_detailRow = CType(Me.NewRow,sales_picking_detailRow)
            Dim columnValuesArray() As Object = New Object() {txn_no, Nothing, so_no, so_rev_txn_no, item_code, item_desc, required_qty, required_uom, total_pick_qty, bal_to_deliver, bal_to_invoice, reserve_col1, reserve_col2, reserve_col3, reserve_col4, reserve_col5, serial_no, stock_item_code, lct_code, stock_uom, reserve_qty, actual_qty, release_by, lot_no, batch_no, expiry_date, produce_date, company_id, stock_pack, ratio, wo_no, in_reserve_col1, in_reserve_col2, in_reserve_col3, in_reserve_col4, in_reserve_col5, in_reserve_col6, in_reserve_col7, in_reserve_col8, in_reserve_col9, in_reserve_col10, out_reserve_col1, out_reserve_col2, out_reserve_col3, out_reserve_col4, out_reserve_col5, out_reserve_col6, out_reserve_col7, out_reserve_col8, out_reserve_col9, out_reserve_col10, moredesc}
            If (Not (parentsales_picking_masterRowBysales_picking_master_sales_picking_detail) Is Nothing) Then
                columnValuesArray(1) = parentsales_picking_masterRowBysales_picking_master_sales_picking_detail(1)
            End If
            rowsales_picking_detailRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowsales_picking_detailRow)
            Return rowsales_picking_detailRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As sales_picking_detailDataTable = CType(MyBase.Clone,sales_picking_detailDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New sales_picking_detailDataTable()
        End Function
        
    End Class
    
End Class
