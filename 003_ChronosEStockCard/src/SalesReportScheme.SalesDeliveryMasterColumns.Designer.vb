Option Strict Off
Option Explicit On

Partial Public Class SalesReportScheme
    Inherits Global.System.Data.DataSet
    
    Partial Public Class sales_delivery_masterDataTable
        Inherits Global.System.Data.TypedTableBase(Of sales_delivery_masterRow)
        
        Private columndo_no As Global.System.Data.DataColumn
        
        Private columnrev_txn_no As Global.System.Data.DataColumn
        
        Private columnrevision_no As Global.System.Data.DataColumn
        
        Private columnstatus As Global.System.Data.DataColumn
        
        Private columntxn_datetime As Global.System.Data.DataColumn
        
        Private columncreator_user As Global.System.Data.DataColumn
        
        Private columnmodified_user As Global.System.Data.DataColumn
        
        Private columnmodified_datetime As Global.System.Data.DataColumn
        
        Private columnmultiple_cust As Global.System.Data.DataColumn
        
        Private columncust_code As Global.System.Data.DataColumn
        
        Private columncust_name As Global.System.Data.DataColumn
        
        Private columnbill_to As Global.System.Data.DataColumn
        
        Private columncontact As Global.System.Data.DataColumn
        
        Private columnfax As Global.System.Data.DataColumn
        
        Private columntel As Global.System.Data.DataColumn
        
        Private columncust_po_no As Global.System.Data.DataColumn
        
        Private columnpay_term As Global.System.Data.DataColumn
        
        Private columnsales_rep As Global.System.Data.DataColumn
        
        Private columncurrency As Global.System.Data.DataColumn
        
        Private columnship_to As Global.System.Data.DataColumn
        
        Private columnshiptosame As Global.System.Data.DataColumn
        
        Private columncompany_id As Global.System.Data.DataColumn
        
        Private columnremark As Global.System.Data.DataColumn
        
        Private columnmultiple_sono As Global.System.Data.DataColumn
        
        Private columnreserve_col1 As Global.System.Data.DataColumn
        
        Private columnreserve_col2 As Global.System.Data.DataColumn
        
        Private columnreserve_col3 As Global.System.Data.DataColumn
        
        Private columnreserve_col4 As Global.System.Data.DataColumn
        
        Private columnreserve_col5 As Global.System.Data.DataColumn
        
        Private columnreserve_col6 As Global.System.Data.DataColumn
        
        Private columnreserve_col7 As Global.System.Data.DataColumn
        
        Private columnreserve_col8 As Global.System.Data.DataColumn
        
        Private columnreserve_col9 As Global.System.Data.DataColumn
        
        Private columnreserve_col10 As Global.System.Data.DataColumn
        
        Private columnreserve_col11 As Global.System.Data.DataColumn
        
        Private columnreserve_col12 As Global.System.Data.DataColumn
        
        Private columnreserve_col13 As Global.System.Data.DataColumn
        
        Private columnreserve_col14 As Global.System.Data.DataColumn
        
        Private columnreserve_col15 As Global.System.Data.DataColumn
        
        Private columndelivery_date As Global.System.Data.DataColumn
        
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
        Public ReadOnly Property reserve_col6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnreserve_col6
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property reserve_col7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnreserve_col7
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property reserve_col8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnreserve_col8
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property reserve_col9Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnreserve_col9
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property reserve_col10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnreserve_col10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property reserve_col11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnreserve_col11
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property reserve_col12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnreserve_col12
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property reserve_col13Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnreserve_col13
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property reserve_col14Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnreserve_col14
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property reserve_col15Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnreserve_col15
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
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As sales_delivery_masterRow
            Get
                Return CType(Me.Rows(index),sales_delivery_masterRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub Addsales_delivery_masterRow(ByVal row As sales_delivery_masterRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function Addsales_delivery_masterRow( _
                    ByVal do_no As Integer,  _
                    ByVal rev_txn_no As Integer,  _
                    ByVal revision_no As String,  _
                    ByVal status As Integer,  _
                    ByVal txn_datetime As Date,  _
                    ByVal creator_user As String,  _
                    ByVal modified_user As String,  _
                    ByVal modified_datetime As Date,  _
                    ByVal multiple_cust As Boolean,  _
                    ByVal cust_code As String,  _
                    ByVal cust_name As String,  _
                    ByVal bill_to As String,  _
                    ByVal contact As String,  _
                    ByVal fax As String,  _
                    ByVal tel As String,  _
                    ByVal cust_po_no As String,  _
                    ByVal pay_term As String,  _
                    ByVal sales_rep As String,  _
                    ByVal currency As String,  _
                    ByVal ship_to As String,  _
                    ByVal shiptosame As Boolean,  _
                    ByVal company_id As Integer,  _
                    ByVal remark As String,  _
                    ByVal multiple_sono As String,  _
                    ByVal reserve_col1 As String,  _
                    ByVal reserve_col2 As String,  _
                    ByVal reserve_col3 As String,  _
                    ByVal reserve_col4 As String,  _
                    ByVal reserve_col5 As String,  _
                    ByVal reserve_col6 As String,  _
                    ByVal reserve_col7 As String,  _
                    ByVal reserve_col8 As String,  _
                    ByVal reserve_col9 As Date,  _
                    ByVal reserve_col10 As Date,  _
                    ByVal reserve_col11 As Double,  _
                    ByVal reserve_col12 As Double,  _
                    ByVal reserve_col13 As Double,  _
                    ByVal reserve_col14 As Double,  _
                    ByVal reserve_col15 As String,  _
                    ByVal delivery_date As Date) As sales_delivery_masterRow
            Dim rowsales_delivery_masterRow As sales_delivery_masterRow = CType(Me.NewRow,sales_delivery_masterRow)
            Dim columnValuesArray() As Object = New Object() {do_no, rev_txn_no, revision_no, status, txn_datetime, creator_user, modified_user, modified_datetime, multiple_cust, cust_code, cust_name, bill_to, contact, fax, tel, cust_po_no, pay_term, sales_rep, currency, ship_to, shiptosame, company_id, remark, multiple_sono, reserve_col1, reserve_col2, reserve_col3, reserve_col4, reserve_col5, reserve_col6, reserve_col7, reserve_col8, reserve_col9, reserve_col10, reserve_col11, reserve_col12, reserve_col13, reserve_col14, reserve_col15, delivery_date}
            rowsales_delivery_masterRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowsales_delivery_masterRow)
            Return rowsales_delivery_masterRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As sales_delivery_masterDataTable = CType(MyBase.Clone,sales_delivery_masterDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New sales_delivery_masterDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columndo_no = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1801988))
            Me.columnrev_txn_no = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1802002))
            Me.columnrevision_no = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1802026))
            Me.columnstatus = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1802052))
            Me.columntxn_datetime = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1802068))
            Me.columncreator_user = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1802096))
            Me.columnmodified_user = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1802124))
            Me.columnmodified_datetime = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1802154))
            Me.columnmultiple_cust = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1802192))
            Me.columncust_code = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1802222))
            Me.columncust_name = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1802244))
            Me.columnbill_to = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1802266))
            Me.columncontact = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1802284))
            Me.columnfax = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1802302))
            Me.columntel = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1802312))
            Me.columncust_po_no = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1802322))
            Me.columnpay_term = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1802346))
            Me.columnsales_rep = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1802366))
            Me.columncurrency = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1802388))
            Me.columnship_to = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1802408))
            Me.columnshiptosame = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1802426))
            Me.columncompany_id = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1802450))
            Me.columnremark = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1802474))
            Me.columnmultiple_sono = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1802490))
            Me.columnreserve_col1 = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1802520))
            Me.columnreserve_col2 = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1802548))
            Me.columnreserve_col3 = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1802576))
            Me.columnreserve_col4 = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1802604))
            Me.columnreserve_col5 = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1802632))
            Me.columnreserve_col6 = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1802660))
            Me.columnreserve_col7 = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1802688))
            Me.columnreserve_col8 = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1802716))
            Me.columnreserve_col9 = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1802744))
            Me.columnreserve_col10 = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1802772))
            Me.columnreserve_col11 = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1802802))
            Me.columnreserve_col12 = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1802832))
            Me.columnreserve_col13 = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1802862))
            Me.columnreserve_col14 = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1802892))
            Me.columnreserve_col15 = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1802922))
            Me.columndelivery_date = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1802952))
        End Sub
        
    End Class
    
End Class
