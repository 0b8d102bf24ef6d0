Partial Public Class SalesReportScheme
    Inherits Global.System.Data.DataSet
    
    Partial Public Class sales_delivery_detailDataTable
        Inherits Global.System.Data.TypedTableBase(Of sales_delivery_detailRow)
        
        Private columndelivery_key As Global.System.Data.DataColumn
        
        Private columnexpiry_date As Global.System.Data.DataColumn
        
        Private columnproduce_date As Global.System.Data.DataColumn
        
        Private columncompany_id As Global.System.Data.DataColumn
        
        Private columnreserve_col1 As Global.System.Data.DataColumn
        
        Private columnreserve_col2 As Global.System.Data.DataColumn
        
        Private columnreserve_col3 As Global.System.Data.DataColumn
        
        Private columnreserve_col4 As Global.System.Data.DataColumn
        
        Private columnreserve_col5 As Global.System.Data.DataColumn
        
        Private columnin_reserve_col2 As Global.System.Data.DataColumn
        
        Private columnin_reserve_col3 As Global.System.Data.DataColumn
        
        Private columnin_reserve_col5 As Global.System.Data.DataColumn
        
        Private columnin_reserve_col4 As Global.System.Data.DataColumn
        
        Private columnin_reserve_col6 As Global.System.Data.DataColumn
        
        Private columnin_reserve_col7 As Global.System.Data.DataColumn
        
        Private columnin_reserve_col8 As Global.System.Data.DataColumn
        
        Private columnin_reserve_col9 As Global.System.Data.DataColumn
        
        Private columnin_reserve_col10 As Global.System.Data.DataColumn
        
        Private columnout_reserve_col1 As Global.System.Data.DataColumn
        
        Private columnout_reserve_col2 As Global.System.Data.DataColumn
        
        Private columnin_reserve_col1 As Global.System.Data.DataColumn
        
        Private columnout_reserve_col4 As Global.System.Data.DataColumn
        
        Private columnout_reserve_col3 As Global.System.Data.DataColumn
        
        Private columnout_reserve_col5 As Global.System.Data.DataColumn
        
        Private columnout_reserve_col6 As Global.System.Data.DataColumn
        
        Private columnout_reserve_col7 As Global.System.Data.DataColumn
        
        Private columnout_reserve_col8 As Global.System.Data.DataColumn
        
        Private columnout_reserve_col9 As Global.System.Data.DataColumn
        
        Private columnout_reserve_col10 As Global.System.Data.DataColumn
        
        Private columnmoredesc As Global.System.Data.DataColumn
        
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
        Public ReadOnly Property in_reserve_col5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnin_reserve_col5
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
        Public ReadOnly Property in_reserve_col1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnin_reserve_col1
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
        Public ReadOnly Property out_reserve_col3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnout_reserve_col3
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
        Default Public ReadOnly Property Item(ByVal index As Integer) As sales_delivery_detailRow
            Get
                Return CType(Me.Rows(index),sales_delivery_detailRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub Addsales_delivery_detailRow(ByVal row As sales_delivery_detailRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function Addsales_delivery_detailRow( _
                    ByVal parentsales_delivery_masterRowBysales_delivery_master_sales_delivery_detail As sales_delivery_masterRow,  _
                    ByVal item_code As Integer,  _
                    ByVal item_desc As String,  _
                    ByVal qty As Double,  _
                    ByVal uom As String,  _
                    ByVal serial_no As String,  _
                    ByVal batch_no As String,  _
                    ByVal lot_no As String,  _
                    ByVal packing As String,  _
                    ByVal expiry_date As Date,  _
                    ByVal produce_date As Date,  _
                    ByVal company_id As Integer,  _
                    ByVal reserve_col1 As Double,  _
                    ByVal reserve_col2 As Double,  _
                    ByVal reserve_col3 As String,  _
                    ByVal reserve_col4 As String,  _
                    ByVal reserve_col5 As String,  _
                    ByVal in_reserve_col2 As String,  _
                    ByVal in_reserve_col3 As String,  _
                    ByVal in_reserve_col5 As String,  _
                    ByVal in_reserve_col4 As String,  _
                    ByVal in_reserve_col6 As String,  _
                    ByVal in_reserve_col7 As String,  _
                    ByVal in_reserve_col8 As String,  _
                    ByVal in_reserve_col9 As String,  _
                    ByVal in_reserve_col10 As String,  _
                    ByVal out_reserve_col1 As String,  _
                    ByVal out_reserve_col2 As String,  _
                    ByVal in_reserve_col1 As String,  _
                    ByVal out_reserve_col4 As String,  _
                    ByVal out_reserve_col3 As String,  _
                    ByVal out_reserve_col5 As String,  _
                    ByVal out_reserve_col6 As String,  _
                    ByVal out_reserve_col7 As String,  _
                    ByVal out_reserve_col8 As String,  _
                    ByVal out_reserve_col9 As String,  _
                    ByVal out_reserve_col10 As String,  _
                    ByVal moredesc As String) As sales_delivery_detailRow
            Dim rowsales_delivery_detailRow As sales_delivery_detailRow = CType(Me.NewRow,sales_delivery_detailRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, item_code, item_desc, qty, uom, serial_no, batch_no, lot_no, packing, expiry_date, produce_date, company_id, reserve_col1, reserve_col2, reserve_col3, reserve_col4, reserve_col5, in_reserve_col2, in_reserve_col3, in_reserve_col5, in_reserve_col4, in_reserve_col6, in_reserve_col7, in_reserve_col8, in_reserve_col9, in_reserve_col10, out_reserve_col1, out_reserve_col2, in_reserve_col1, out_reserve_col4, out_reserve_col3, out_reserve_col5, out_reserve_col6, out_reserve_col7, out_reserve_col8, out_reserve_col9, out_reserve_col10, moredesc}
            If (Not (parentsales_delivery_masterRowBysales_delivery_master_sales_delivery_detail) Is Nothing) Then
                columnValuesArray(0) = parentsales_delivery_masterRowBysales_delivery_master_sales_delivery_detail(1)
            End If
            rowsales_delivery_detailRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowsales_delivery_detailRow)
            Return rowsales_delivery_detailRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As sales_delivery_detailDataTable = CType(MyBase.Clone,sales_delivery_detailDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New sales_delivery_detailDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columndelivery_key = MyBase.Columns(Global.Chronos.EStockCard.EncodedStrings.Decoder.GetString(1804336))
            Me.columnitem_code = MyBase.Columns(Global.Chronos.EStockCard.EncodedStrings.Decoder.GetString(1804360))
            Me.columnitem_desc = MyBase.Columns(Global.Chronos.EStockCard.EncodedStrings.Decoder.GetString(1804382))
            Me.columnqty = MyBase.Columns(Global.Chronos.EStockCard.EncodedStrings.Decoder.GetString(1804404))
            Me.columnuom = MyBase.Columns(Global.Chronos.EStockCard.EncodedStrings.Decoder.GetString(1804414))
            Me.columnserial_no = MyBase.Columns(Global.Chronos.EStockCard.EncodedStrings.Decoder.GetString(1804424))
            Me.columnbatch_no = MyBase.Columns(Global.Chronos.EStockCard.EncodedStrings.Decoder.GetString(1804446))
            Me.columnlot_no = MyBase.Columns(Global.Chronos.EStockCard.EncodedStrings.Decoder.GetString(1804466))
            Me.columnpacking = MyBase.Columns(Global.Chronos.EStockCard.EncodedStrings.Decoder.GetString(1804482))
            Me.columnexpiry_date = MyBase.Columns(Global.Chronos.EStockCard.EncodedStrings.Decoder.GetString(1804500))
            Me.columnproduce_date = MyBase.Columns(Global.Chronos.EStockCard.EncodedStrings.Decoder.GetString(1804526))
            Me.columncompany_id = MyBase.Columns(Global.Chronos.EStockCard.EncodedStrings.Decoder.GetString(1804554))
            Me.columnreserve_col1 = MyBase.Columns(Global.Chronos.EStockCard.EncodedStrings.Decoder.GetString(1804578))
            Me.columnreserve_col2 = MyBase.Columns(Global.Chronos.EStockCard.EncodedStrings.Decoder.GetString(1804606))
            Me.columnreserve_col3 = MyBase.Columns(Global.Chronos.EStockCard.EncodedStrings.Decoder.GetString(1804634))
            Me.columnreserve_col4 = MyBase.Columns(Global.Chronos.EStockCard.EncodedStrings.Decoder.GetString(1804662))
            Me.columnreserve_col5 = MyBase.Columns(Global.Chronos.EStockCard.EncodedStrings.Decoder.GetString(1804690))
            Me.columnin_reserve_col2 = MyBase.Columns(Global.Chronos.EStockCard.EncodedStrings.Decoder.GetString(1804718))
            Me.columnin_reserve_col3 = MyBase.Columns(Global.Chronos.EStockCard.EncodedStrings.Decoder.GetString(1804752))
            Me.columnin_reserve_col5 = MyBase.Columns(Global.Chronos.EStockCard.EncodedStrings.Decoder.GetString(1804786))
            Me.columnin_reserve_col4 = MyBase.Columns(Global.Chronos.EStockCard.EncodedStrings.Decoder.GetString(1804820))
            Me.columnin_reserve_col6 = MyBase.Columns(Global.Chronos.EStockCard.EncodedStrings.Decoder.GetString(1804854))
            Me.columnin_reserve_col7 = MyBase.Columns(Global.Chronos.EStockCard.EncodedStrings.Decoder.GetString(1804888))
            Me.columnin_reserve_col8 = MyBase.Columns(Global.Chronos.EStockCard.EncodedStrings.Decoder.GetString(1804922))
            Me.columnin_reserve_col9 = MyBase.Columns(Global.Chronos.EStockCard.EncodedStrings.Decoder.GetString(1804956))
            Me.columnin_reserve_col10 = MyBase.Columns(Global.Chronos.EStockCard.EncodedStrings.Decoder.GetString(1804990))
            Me.columnout_reserve_col1 = MyBase.Columns(Global.Chronos.EStockCard.EncodedStrings.Decoder.GetString(1805026))
            Me.columnout_reserve_col2 = MyBase.Columns(Global.Chronos.EStockCard.EncodedStrings.Decoder.GetString(1805062))
            Me.columnin_reserve_col1 = MyBase.Columns(Global.Chronos.EStockCard.EncodedStrings.Decoder.GetString(1805098))
            Me.columnout_reserve_col4 = MyBase.Columns(Global.Chronos.EStockCard.EncodedStrings.Decoder.GetString(1805132))
            Me.columnout_reserve_col3 = MyBase.Columns(Global.Chronos.EStockCard.EncodedStrings.Decoder.GetString(1805168))
            Me.columnout_reserve_col5 = MyBase.Columns(Global.Chronos.EStockCard.EncodedStrings.Decoder.GetString(1805204))
            Me.columnout_reserve_col6 = MyBase.Columns(Global.Chronos.EStockCard.EncodedStrings.Decoder.GetString(1805240))
            Me.columnout_reserve_col7 = MyBase.Columns(Global.Chronos.EStockCard.EncodedStrings.Decoder.GetString(1805276))
            Me.columnout_reserve_col8 = MyBase.Columns(Global.Chronos.EStockCard.EncodedStrings.Decoder.GetString(1805312))
            Me.columnout_reserve_col9 = MyBase.Columns(Global.Chronos.EStockCard.EncodedStrings.Decoder.GetString(1805348))
            Me.columnout_reserve_col10 = MyBase.Columns(Global.Chronos.EStockCard.EncodedStrings.Decoder.GetString(1805384))
            Me.columnmoredesc = MyBase.Columns(Global.Chronos.EStockCard.EncodedStrings.Decoder.GetString(1805422))
        End Sub
        
    End Class
    
End Class
