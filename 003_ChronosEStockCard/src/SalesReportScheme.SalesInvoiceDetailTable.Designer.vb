Option Strict Off
Option Explicit On

Partial Public Class SalesReportScheme
    Inherits Global.System.Data.DataSet
    
    Partial Public Class sales_invoice_detailDataTable
        Inherits Global.System.Data.TypedTableBase(Of sales_invoice_detailRow)
        
        Private columnsales_invoice_id As Global.System.Data.DataColumn
        
        Private columnline_total As Global.System.Data.DataColumn
        
        Private columnfrom_curr As Global.System.Data.DataColumn
        
        Private columnto_curr As Global.System.Data.DataColumn
        
        Private columnratio As Global.System.Data.DataColumn
        
        Private columnlocal_line_total As Global.System.Data.DataColumn
        
        Private columntax_scheme As Global.System.Data.DataColumn
        
        Private columndelivery_date As Global.System.Data.DataColumn
        
        Private columncompany_id As Global.System.Data.DataColumn
        
        Private columnreserve_col1 As Global.System.Data.DataColumn
        
        Private columnreserve_col2 As Global.System.Data.DataColumn
        
        Private columnreserve_col3 As Global.System.Data.DataColumn
        
        Private columnreserve_col4 As Global.System.Data.DataColumn
        
        Private columnreserve_col5 As Global.System.Data.DataColumn
        
        Private columnmoredesc As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property discountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndiscount
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property line_totalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnline_total
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property from_currColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfrom_curr
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property to_currColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnto_curr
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
        Public ReadOnly Property local_line_totalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlocal_line_total
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property tax_schemeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntax_scheme
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property tax_amountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntax_amount
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property delivery_dateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndelivery_date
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
        Public ReadOnly Property moredescColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmoredesc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(False)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As sales_invoice_detailRow
            Get
                Return CType(Me.Rows(index),sales_invoice_detailRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub Addsales_invoice_detailRow(ByVal row As sales_invoice_detailRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function Addsales_invoice_detailRow( _
                    ByVal parentsales_invoice_masterRowBysales_invoice_master_sales_invoice_detail As sales_invoice_masterRow,  _
         ByVal item_code As Integer,  _
         ByVal item_desc As String,  _
         ByVal qty As Double,  _
         ByVal uom As String,  _
         ByVal unit_price As Decimal,  _
         ByVal discount As Double,  _
         ByVal line_total As Decimal,  _
         ByVal from_curr As Integer,  _
         ByVal to_curr As Integer,  _
         ByVal ratio As Decimal,  _
         ByVal local_line_total As Decimal,  _
         ByVal tax_scheme As String,  _
         ByVal tax_amount As Decimal,  _
         ByVal delivery_date As Date,  _
         ByVal company_id As Integer,  _
         ByVal reserve_col1 As Double,  _
         ByVal reserve_col2 As Double,  _
         ByVal reserve_col3 As String,  _
         ByVal reserve_col4 As String,  _
         ByVal reserve_col5 As String,  _
         ByVal moredesc As String) As sales_invoice_detailRow
            Dim rowsales_invoice_detailRow As sales_invoice_detailRow = CType(Me.NewRow,sales_invoice_detailRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, item_code, item_desc, qty, uom, unit_price, discount, line_total, from_curr, to_curr, ratio, local_line_total, tax_scheme, tax_amount, delivery_date, company_id, reserve_col1, reserve_col2, reserve_col3, reserve_col4, reserve_col5, moredesc}
            If (Not (parentsales_invoice_masterRowBysales_invoice_master_sales_invoice_detail) Is Nothing) Then
                columnValuesArray(0) = parentsales_invoice_masterRowBysales_invoice_master_sales_invoice_detail(1)
            End If
            rowsales_invoice_detailRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowsales_invoice_detailRow)
            Return rowsales_invoice_detailRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As sales_invoice_detailDataTable = CType(MyBase.Clone,sales_invoice_detailDataTable)
            cln.InitVars()
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New sales_invoice_detailDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnsales_invoice_id = MyBase.Columns(StringResources.Decoder.GetString(1817544))
            Me.columnitem_code = MyBase.Columns(StringResources.Decoder.GetString(1817568))
            Me.columnitem_desc = MyBase.Columns(StringResources.Decoder.GetString(1817590))
            Me.columnqty = MyBase.Columns(StringResources.Decoder.GetString(1817612))
            Me.columnuom = MyBase.Columns(StringResources.Decoder.GetString(1817622))
            Me.columnunit_price = MyBase.Columns(StringResources.Decoder.GetString(1817632))
            Me.columndiscount = MyBase.Columns(StringResources.Decoder.GetString(1817656))
            Me.columnline_total = MyBase.Columns(StringResources.Decoder.GetString(1817676))
            Me.columnfrom_curr = MyBase.Columns(StringResources.Decoder.GetString(1817700))
            Me.columnto_curr = MyBase.Columns(StringResources.Decoder.GetString(1817722))
            Me.columnratio = MyBase.Columns(StringResources.Decoder.GetString(1817740))
            Me.columnlocal_line_total = MyBase.Columns(StringResources.Decoder.GetString(1817754))
            Me.columntax_scheme = MyBase.Columns(StringResources.Decoder.GetString(1817790))
            Me.columntax_amount = MyBase.Columns(StringResources.Decoder.GetString(1817814))
            Me.columndelivery_date = MyBase.Columns(StringResources.Decoder.GetString(1817838))
            Me.columncompany_id = MyBase.Columns(StringResources.Decoder.GetString(1817868))
            Me.columnreserve_col1 = MyBase.Columns(StringResources.Decoder.GetString(1817892))
            Me.columnreserve_col2 = MyBase.Columns(StringResources.Decoder.GetString(1817920))
            Me.columnreserve_col3 = MyBase.Columns(StringResources.Decoder.GetString(1817948))
            Me.columnreserve_col4 = MyBase.Columns(StringResources.Decoder.GetString(1817976))
            Me.columnreserve_col5 = MyBase.Columns(StringResources.Decoder.GetString(1818004))
            Me.columnmoredesc = MyBase.Columns(StringResources.Decoder.GetString(1818032))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnsales_invoice_id = New Global.System.Data.DataColumn(StringResources.Decoder.GetString(1818052), GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsales_invoice_id)
            Me.columnitem_code = New Global.System.Data.DataColumn(StringResources.Decoder.GetString(1818076), GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnitem_code)
            Me.columnitem_desc = New Global.System.Data.DataColumn(StringResources.Decoder.GetString(1818098), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnitem_desc)
            Me.columnqty = New Global.System.Data.DataColumn(StringResources.Decoder.GetString(1818120), GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnqty)
            Me.columnuom = New Global.System.Data.DataColumn(StringResources.Decoder.GetString(1818130), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnuom)
            Me.columnunit_price = New Global.System.Data.DataColumn(StringResources.Decoder.GetString(1818140), GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnunit_price)
            Me.columndiscount = New Global.System.Data.DataColumn(StringResources.Decoder.GetString(1818164), GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndiscount)
            Me.columnline_total = New Global.System.Data.DataColumn(StringResources.Decoder.GetString(1818184), GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnline_total)
            Me.columnfrom_curr = New Global.System.Data.DataColumn(StringResources.Decoder.GetString(1818208), GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfrom_curr)
            Me.columnto_curr = New Global.System.Data.DataColumn(StringResources.Decoder.GetString(1818230), GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnto_curr)
            Me.columnratio = New Global.System.Data.DataColumn(StringResources.Decoder.GetString(1818248), GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnratio)
            Me.columnlocal_line_total = New Global.System.Data.DataColumn(StringResources.Decoder.GetString(1818262), GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlocal_line_total)
            Me.columntax_scheme = New Global.System.Data.DataColumn(StringResources.Decoder.GetString(1818298), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntax_scheme)
            Me.columntax_amount = New Global.System.Data.DataColumn(StringResources.Decoder.GetString(1818322), GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntax_amount)
            Me.columndelivery_date = New Global.System.Data.DataColumn(StringResources.Decoder.GetString(1818346), GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndelivery_date)
            Me.columncompany_id = New Global.System.Data.DataColumn(StringResources.Decoder.GetString(1818376), GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncompany_id)
            Me.columnreserve_col1 = New Global.System.Data.DataColumn(StringResources.Decoder.GetString(1818400), GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col1)
            Me.columnreserve_col2 = New Global.System.Data.DataColumn(StringResources.Decoder.GetString(1818428), GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col2)
            Me.columnreserve_col3 = New Global.System.Data.DataColumn(StringResources.Decoder.GetString(1818456), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col3)
            Me.columnreserve_col4 = New Global.System.Data.DataColumn(StringResources.Decoder.GetString(1818484), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col4)
            Me.columnreserve_col5 = New Global.System.Data.DataColumn(StringResources.Decoder.GetString(1818512), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col5)
            Me.columnmoredesc = New Global.System.Data.DataColumn(StringResources.Decoder.GetString(1818540), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmoredesc)
            Me.columnitem_code.Caption = StringResources.Decoder.GetString(1818560)
            Me.columnitem_desc.MaxLength = 90
            Me.columnuom.MaxLength = 50
            Me.columntax_scheme.MaxLength = 50
            Me.columnreserve_col3.MaxLength = 90
            Me.columnreserve_col4.MaxLength = 90
            Me.columnreserve_col5.MaxLength = 90
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Newsales_invoice_detailRow() As sales_invoice_detailRow
            Return CType(Me.NewRow,sales_invoice_detailRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New sales_invoice_detailRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(sales_invoice_detailRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.sales_invoice_detailRowChangedEvent) Is Nothing) Then
                RaiseEvent sales_invoice_detailRowChanged(Me, New sales_invoice_detailRowChangeEvent(CType(e.Row,sales_invoice_detailRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.sales_invoice_detailRowChangingEvent) Is Nothing) Then
                RaiseEvent sales_invoice_detailRowChanging(Me, New sales_invoice_detailRowChangeEvent(CType(e.Row,sales_invoice_detailRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.sales_invoice_detailRowDeletedEvent) Is Nothing) Then
                RaiseEvent sales_invoice_detailRowDeleted(Me, New sales_invoice_detailRowChangeEvent(CType(e.Row,sales_invoice_detailRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.sales_invoice_detailRowDeletingEvent) Is Nothing) Then
                RaiseEvent sales_invoice_detailRowDeleting(Me, New sales_invoice_detailRowChangeEvent(CType(e.Row,sales_invoice_detailRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Removesales_invoice_detailRow(ByVal row As sales_invoice_detailRow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class
