' Defines part of a typed DataSet with two tables: a master table and a line-level detail table
' whose columns are named for item, quantity, price, currency, tax and balance values. Each table
' creates its columns once in InitClass and caches them in private fields. InitVars re-binds those
' fields by name when the columns already exist, as after Clone or deserialization. Detail rows
' are filled positionally from an object array whose order must match the column order in
' InitClass, and the first value can come from a master row. Row events are re-raised as typed
' events after the base DataTable handles them, and GetTypedTableSchema adds the dataset schema to
' a schema set only when no matching one is already there.
Option Strict Off
Option Explicit On

Partial Public Class Report
    Inherits Global.System.Data.DataSet
    
    Partial Public Class purchase_order_detailDataTable
        Inherits Global.System.Data.TypedTableBase(Of purchase_order_detailRow)
        
        ''' <summary>
        ''' Creates a row, fills every column in one ItemArray assignment and appends it, so
        ''' Rows.Add raises the changing/changed events handled by the overrides below. Values are
        ''' positional: the array order must match the order in which InitClass adds columns. Adding
        ''' or reordering a column there needs the same change in this parameter list and array.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function Addpurchase_order_detailRow( _
                    ByVal parentpurchase_order_masterRowBypurchase_order_master_purchase_order_detail As purchase_order_masterRow,  _
                    ByVal item_id As Integer,  _
                    ByVal item_desc As String,  _
                    ByVal supp_item_code As String,  _
                    ByVal order_qty As Double,  _
                    ByVal bal_to_receive As Double,  _
                    ByVal received_qty As Double,  _
                    ByVal uom As String,  _
                    ByVal unit_price As Decimal,  _
                    ByVal line_total As Decimal,  _
                    ByVal from_curr As Integer,  _
                    ByVal to_curr As Integer,  _
                    ByVal ratio As Decimal,  _
                    ByVal local_line_total As Decimal,  _
                    ByVal tax_amount As Decimal,  _
                    ByVal tax_scheme As String,  _
                    ByVal reserve_col1 As Double,  _
                    ByVal reserve_col2 As Double,  _
                    ByVal reserve_col3 As String,  _
                    ByVal reserve_col4 As String,  _
                    ByVal reserve_col5 As String,  _
                    ByVal bal_to_bill As Decimal,  _
                    ByVal bal_to_pay As Decimal,  _
                    ByVal item_code As String,  _
                    ByVal moredesc As String) As purchase_order_detailRow
            ' NewRow goes through NewRowFromBuilder, which is why the cast to the typed row class
            ' succeeds.
            Dim rowpurchase_order_detailRow As purchase_order_detailRow = CType(Me.NewRow,purchase_order_detailRow)
            ' Slot 0 belongs to rev_txn_no; it starts as Nothing and is replaced only when a
            ' parent row is passed.
            Dim columnValuesArray() As Object = New Object() {Nothing, item_id, item_desc, supp_item_code, order_qty, bal_to_receive, received_qty, uom, unit_price, line_total, from_curr, to_curr, ratio, local_line_total, tax_amount, tax_scheme, reserve_col1, reserve_col2, reserve_col3, reserve_col4, reserve_col5, bal_to_bill, bal_to_pay, item_code, moredesc}
            ' With no parent row the first column keeps the Nothing from the array, so this method
            ' then sets no link value.
            If (Not (parentpurchase_order_masterRowBypurchase_order_master_purchase_order_detail) Is Nothing) Then
                ' Copies the parent row's column at index 1 into this row's first column, so the
                ' parent must come from a table whose second column holds the value the detail
                ' rows share.
                columnValuesArray(0) = parentpurchase_order_masterRowBypurchase_order_master_purchase_order_detail(1)
            End If
            ' ItemArray writes all columns at once; an array longer than the column count makes
            ' the assignment throw.
            rowpurchase_order_detailRow.ItemArray = columnValuesArray
            ' Only after this call is the row part of Rows; adding raises the typed RowChanging
            ' and RowChanged events before the row is returned.
            Me.Rows.Add(rowpurchase_order_detailRow)
            Return rowpurchase_order_detailRow
        End Function
        
        ''' <summary>
        ''' Base Clone copies the schema into a new instance obtained from CreateInstance; InitVars
        ''' then binds the clone's typed column fields to the entries in the clone's own Columns
        ''' collection by name.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As purchase_order_detailDataTable = CType(MyBase.Clone,purchase_order_detailDataTable)
            cln.InitVars
            Return cln
        End Function
        
        ''' <summary>
        ''' The base DataTable calls this when it needs a fresh instance, as in Clone, so the copy
        ''' is of this typed class rather than a plain DataTable.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New purchase_order_detailDataTable()
        End Function
        
        ''' <summary>
        ''' Re-binds each typed column field by looking its name up in the existing Columns
        ''' collection. It creates nothing, so it only helps once the columns exist. A name that is
        ''' not found leaves that field as Nothing instead of raising an error.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            ' Each lookup result must equal the name InitClass gave the column; otherwise the
            ' field stays Nothing and its accessor returns Nothing.
            Me.columnrev_txn_no = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1703856))
            Me.columnitem_id = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1703880))
            Me.columnitem_desc = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1703898))
            Me.columnsupp_item_code = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1703920))
            Me.columnorder_qty = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1703952))
            Me.columnbal_to_receive = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1703974))
            Me.columnreceived_qty = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1704006))
            Me.columnuom = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1704034))
            Me.columnunit_price = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1704044))
            Me.columnline_total = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1704068))
            Me.columnfrom_curr = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1704092))
            Me.columnto_curr = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1704114))
            Me.columnratio = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1704132))
            Me.columnlocal_line_total = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1704146))
            Me.columntax_amount = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1704182))
            Me.columntax_scheme = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1704206))
            Me.columnreserve_col1 = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1704230))
            Me.columnreserve_col2 = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1704258))
            Me.columnreserve_col3 = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1704286))
            Me.columnreserve_col4 = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1704314))
            Me.columnreserve_col5 = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1704342))
            Me.columnbal_to_bill = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1704370))
            Me.columnbal_to_pay = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1704396))
            Me.columnitem_code = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1704420))
            Me.columnmoredesc = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1704442))
        End Sub
        
        ''' <summary>
        ''' Builds the column set from scratch. Each column gets its value type and Element mapping,
        ''' so it is written as a child element in XML. Columns are added in the exact order that
        ''' Addpurchase_order_detailRow's array relies on.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            ' rev_txn_no is added first because it is array slot 0, the slot
            ' Addpurchase_order_detailRow fills from the parent row.
            Me.columnrev_txn_no = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1704462), GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrev_txn_no)
            Me.columnitem_id = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1704486), GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnitem_id)
            Me.columnitem_desc = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1704504), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnitem_desc)
            Me.columnsupp_item_code = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1704526), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsupp_item_code)
            ' Quantity columns are Double, while the price, total, tax and balance columns below
            ' are Decimal. Quantities are therefore floating-point values and money amounts are
            ' exact decimals.
            Me.columnorder_qty = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1704558), GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnorder_qty)
            Me.columnbal_to_receive = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1704580), GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbal_to_receive)
            Me.columnreceived_qty = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1704612), GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreceived_qty)
            Me.columnuom = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1704640), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnuom)
            Me.columnunit_price = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1704650), GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnunit_price)
            Me.columnline_total = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1704674), GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnline_total)
            ' The two currency columns hold integers and ratio is Decimal. Nothing here computes
            ' local_line_total from line_total and ratio; callers supply all three values.
            Me.columnfrom_curr = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1704698), GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfrom_curr)
            Me.columnto_curr = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1704720), GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnto_curr)
            Me.columnratio = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1704738), GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnratio)
            Me.columnlocal_line_total = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1704752), GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlocal_line_total)
            Me.columntax_amount = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1704788), GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntax_amount)
            Me.columntax_scheme = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1704812), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntax_scheme)
            ' The reserve columns are two Double columns followed by three String columns, and
            ' only the String ones get a MaxLength below.
            Me.columnreserve_col1 = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1704836), GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col1)
            Me.columnreserve_col2 = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1704864), GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col2)
            Me.columnreserve_col3 = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1704892), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col3)
            Me.columnreserve_col4 = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1704920), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col4)
            Me.columnreserve_col5 = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1704948), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col5)
            Me.columnbal_to_bill = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1704976), GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbal_to_bill)
            Me.columnbal_to_pay = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1705002), GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbal_to_pay)
            ' item_code and moredesc are given no MaxLength below, so they keep the DataColumn
            ' default of no length limit.
            Me.columnitem_code = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1705026), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnitem_code)
            Me.columnmoredesc = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1705048), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmoredesc)
            ' MaxLength limits are set after all columns are added. Assigning a longer string to
            ' one of these columns throws. For example, a 91-character item_desc is rejected while
            ' 90 characters are accepted.
            Me.columnitem_desc.MaxLength = 90
            Me.columnsupp_item_code.MaxLength = 90
            Me.columnuom.MaxLength = 50
            Me.columntax_scheme.MaxLength = 50
            Me.columnreserve_col3.MaxLength = 90
            Me.columnreserve_col4.MaxLength = 90
            Me.columnreserve_col5.MaxLength = 90
        End Sub
        
        ''' <summary>
        ''' Returns a detached row with this table's schema; it does not appear in Rows until it is
        ''' passed to Rows.Add.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Newpurchase_order_detailRow() As purchase_order_detailRow
            Return CType(Me.NewRow,purchase_order_detailRow)
        End Function
        
        ''' <summary>
        ''' NewRow calls this, so every row the table creates is a purchase_order_detailRow; the
        ''' casts in the event overrides depend on that.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New purchase_order_detailRow(builder)
        End Function
        
        ''' <summary>
        ''' Tells the base table which row class it holds, for example when it builds typed row
        ''' arrays.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(purchase_order_detailRow)
        End Function
        
        ''' <summary>
        ''' The base handler runs first, so subscribers to the plain DataTable RowChanged event are
        ''' notified before the typed event is raised with the same action.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent purchase_order_detailRowChanged(Me, New purchase_order_detailRowChangeEvent(CType(e.Row,purchase_order_detailRow), e.Action))
        End Sub
        
        ''' <summary>
        ''' RowChanging fires before the change is applied, so a handler that throws from either the
        ''' base or the typed event stops the change.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent purchase_order_detailRowChanging(Me, New purchase_order_detailRowChangeEvent(CType(e.Row,purchase_order_detailRow), e.Action))
        End Sub
        
        ''' <summary>
        ''' Deleted is raised after the row has been marked deleted and Deleting before it; both
        ''' follow the same base-then-typed order as the change events.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent purchase_order_detailRowDeleted(Me, New purchase_order_detailRowChangeEvent(CType(e.Row,purchase_order_detailRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent purchase_order_detailRowDeleting(Me, New purchase_order_detailRowChangeEvent(CType(e.Row,purchase_order_detailRow), e.Action))
        End Sub
        
        ''' <summary>
        ''' Rows.Remove drops the row from the collection outright rather than marking it Deleted as
        ''' DataRow.Delete would, so no pending deletion remains to be written back.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Removepurchase_order_detailRow(ByVal row As purchase_order_detailRow)
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' Supplies the XML schema type for this table when it is serialized on its own. The type
        ''' is a sequence of any XML Schema content followed by one diffgram element. It carries
        ''' fixed attributes naming the dataset namespace and this table class. The dataset's full
        ''' schema is added to the set at most once per matching content.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            ' A Report instance is created only to read its namespace and its serializable schema.
            Dim ds As Report = New Report()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            ' Any number of schema elements, zero included, are allowed, and lax processing means
            ' unknown ones are not rejected.
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            ' The diffgram element is required once; MaxOccurs keeps its default of one.
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "purchase_order_detailDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' A byte comparison is needed only when the set already holds a schema in the same
            ' target namespace; otherwise the schema is added directly below.
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    ' The candidate schema is written to s1 once, and each existing schema in that
                    ' namespace is written in turn to s2 for comparison.
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        ' s2 is reused for every existing schema, so it is truncated before each
                        ' write to stop leftovers from a longer schema skewing its length.
                        s2.SetLength(0)
                        schema.Write(s2)
                        ' Bytes are compared only when the lengths are equal. For example, a
                        ' 500-byte candidate checked against a 480-byte existing schema is skipped
                        ' at once.
                        If (s1.Length = s2.Length) Then
                            ' Both streams are rewound because writing leaves each Position at the
                            ' end of its data.
                            s1.Position = 0
                            s2.Position = 0
                            
                            ' Reads one byte from each stream in step and stops at the end of s1
                            ' or at the first pair that differs.
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            ' Reaching the end of s1 counts as a match, so the type is returned
                            ' without adding the schema again.
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    ' Closing the streams in Finally also releases them when the early Return
                    ' inside the loop is taken.
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            ' Reached when the namespace held no schema or no existing schema counted as a match.
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class purchase_order_masterDataTable
        Inherits Global.System.Data.TypedTableBase(Of purchase_order_masterRow)
        
        ''' <summary>
        ''' The typed column fields are set by InitClass in the default constructor or by InitVars
        ''' in the deserialization constructor, and the accessor properties below return them.
        ''' </summary>
        Private columnpo_no As Global.System.Data.DataColumn
        
        Private columnrev_txn_no As Global.System.Data.DataColumn
        
        Private columnrevision_no As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Fields column03 to column43 hold further columns and are cached the same way as the
        ''' named ones above.
        ''' </summary>
        Private column03 As Global.System.Data.DataColumn
        
        Private column04 As Global.System.Data.DataColumn
        
        Private column05 As Global.System.Data.DataColumn
        
        Private column06 As Global.System.Data.DataColumn
        
        Private column07 As Global.System.Data.DataColumn
        
        Private column08 As Global.System.Data.DataColumn
        
        Private column09 As Global.System.Data.DataColumn
        
        Private column10 As Global.System.Data.DataColumn
        
        Private column11 As Global.System.Data.DataColumn
        
        Private column12 As Global.System.Data.DataColumn
        
        Private column13 As Global.System.Data.DataColumn
        
        Private column14 As Global.System.Data.DataColumn
        
        Private column15 As Global.System.Data.DataColumn
        
        Private column16 As Global.System.Data.DataColumn
        
        Private column17 As Global.System.Data.DataColumn
        
        Private column18 As Global.System.Data.DataColumn
        
        Private column19 As Global.System.Data.DataColumn
        
        Private column20 As Global.System.Data.DataColumn
        
        Private column21 As Global.System.Data.DataColumn
        
        Private column22 As Global.System.Data.DataColumn
        
        Private column23 As Global.System.Data.DataColumn
        
        Private column24 As Global.System.Data.DataColumn
        
        Private column25 As Global.System.Data.DataColumn
        
        Private column26 As Global.System.Data.DataColumn
        
        Private column27 As Global.System.Data.DataColumn
        
        Private column28 As Global.System.Data.DataColumn
        
        Private column29 As Global.System.Data.DataColumn
        
        Private column30 As Global.System.Data.DataColumn
        
        Private column31 As Global.System.Data.DataColumn
        
        Private column32 As Global.System.Data.DataColumn
        
        Private column33 As Global.System.Data.DataColumn
        
        Private column34 As Global.System.Data.DataColumn
        
        Private column35 As Global.System.Data.DataColumn
        
        Private column36 As Global.System.Data.DataColumn
        
        Private column37 As Global.System.Data.DataColumn
        
        Private column38 As Global.System.Data.DataColumn
        
        Private column39 As Global.System.Data.DataColumn
        
        Private column40 As Global.System.Data.DataColumn
        
        Private column41 As Global.System.Data.DataColumn
        
        Private column42 As Global.System.Data.DataColumn
        
        Private column43 As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Creates the table from scratch: the table name comes from the lookup call, then the
        ''' columns are built between BeginInit and EndInit so initialization is treated as one
        ''' batch.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1705338)
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Copies table-level settings from an existing table but builds no columns. The source
        ''' table must belong to a DataSet, because its settings are compared against table.DataSet.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            ' CaseSensitive, Locale and Namespace are copied only when they differ from the owning
            ' dataset's, so otherwise this table goes on taking those values from its own dataset.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by their string names rather than as objects.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            ' Prefix and MinimumCapacity are copied unconditionally.
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        ''' <summary>
        ''' The base constructor restores the table from the serialized data, so only InitVars runs
        ''' here to bind the typed fields to the restored columns by name.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        ''' <summary>
        ''' The column accessors return the cached fields, which stay Nothing until InitClass or
        ''' InitVars has run.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property po_noColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpo_no
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property rev_txn_noColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrev_txn_no
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property revision_noColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrevision_no
            End Get
        End Property
        
    End Class
    
End Class
