Option Strict Off
Option Explicit On

Partial Public Class SalesReportScheme
    Inherits Global.System.Data.DataSet
    
    Partial Public Class sales_cash_masterDataTable
        Inherits Global.System.Data.TypedTableBase(Of sales_cash_masterRow)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event sales_cash_masterRowDeleting As sales_cash_masterRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event sales_cash_masterRowDeleted As sales_cash_masterRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub Addsales_cash_masterRow(ByVal row As sales_cash_masterRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function Addsales_cash_masterRow( _
                    ByVal cash_no As Integer,  _
                    ByVal rev_txn_no As Integer,  _
                    ByVal revision_no As String,  _
                    ByVal status As Integer,  _
                    ByVal txn_datetime As Date,  _
                    ByVal creator_user As String,  _
                    ByVal modified_user As String,  _
                    ByVal modified_datetime As Date,  _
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
                    ByVal request_delivery As Date,  _
                    ByVal price_scheme As String,  _
                    ByVal tax_scheme As Integer,  _
                    ByVal remark As String,  _
                    ByVal delivery_charges As Decimal,  _
                    ByVal less_deposit As Decimal,  _
                    ByVal net_amount As Decimal,  _
                    ByVal company_id As Integer,  _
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
                    ByVal txn_tax_amount As Decimal) As sales_cash_masterRow
            Dim rowsales_cash_masterRow As sales_cash_masterRow = CType(Me.NewRow,sales_cash_masterRow)
            Dim columnValuesArray() As Object = New Object() {cash_no, rev_txn_no, revision_no, status, txn_datetime, creator_user, modified_user, modified_datetime, cust_code, cust_name, bill_to, contact, fax, tel, cust_po_no, pay_term, sales_rep, currency, ship_to, shiptosame, request_delivery, price_scheme, tax_scheme, remark, delivery_charges, less_deposit, net_amount, company_id, reserve_col1, reserve_col2, reserve_col3, reserve_col4, reserve_col5, reserve_col6, reserve_col7, reserve_col8, reserve_col9, reserve_col10, reserve_col11, reserve_col12, reserve_col13, reserve_col14, reserve_col15, txn_tax_amount}
            rowsales_cash_masterRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowsales_cash_masterRow)
            Return rowsales_cash_masterRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As sales_cash_masterDataTable = CType(MyBase.Clone,sales_cash_masterDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New sales_cash_masterDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columncash_no = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1810818))
            Me.columnrev_txn_no = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1810836))
            Me.columnrevision_no = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1810860))
            Me.columnstatus = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1810886))
            Me.columntxn_datetime = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1810902))
            Me.columncreator_user = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1810930))
            Me.columnmodified_user = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1810958))
            Me.columnmodified_datetime = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1810988))
            Me.columncust_code = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1811026))
            Me.columncust_name = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1811048))
            Me.columnbill_to = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1811070))
            Me.columncontact = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1811088))
            Me.columnfax = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1811106))
            Me.columntel = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1811116))
            Me.columncust_po_no = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1811126))
            Me.columnpay_term = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1811150))
            Me.columnsales_rep = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1811170))
            Me.columncurrency = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1811192))
            Me.columnship_to = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1811212))
            Me.columnshiptosame = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1811230))
            Me.columnrequest_delivery = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1811254))
            Me.columnprice_scheme = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1811290))
            Me.columntax_scheme = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1811318))
            Me.columnremark = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1811342))
            Me.columndelivery_charges = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1811358))
            Me.columnless_deposit = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1811394))
            Me.columnnet_amount = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1811422))
            Me.columncompany_id = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1811446))
            Me.columnreserve_col1 = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1811470))
            Me.columnreserve_col2 = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1811498))
            Me.columnreserve_col3 = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1811526))
            Me.columnreserve_col4 = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1811554))
            Me.columnreserve_col5 = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1811582))
            Me.columnreserve_col6 = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1811610))
            Me.columnreserve_col7 = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1811638))
            Me.columnreserve_col8 = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1811666))
            Me.columnreserve_col9 = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1811694))
            Me.columnreserve_col10 = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1811722))
            Me.columnreserve_col11 = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1811752))
            Me.columnreserve_col12 = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1811782))
            Me.columnreserve_col13 = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1811812))
            Me.columnreserve_col14 = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1811842))
            Me.columnreserve_col15 = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1811872))
            Me.columntxn_tax_amount = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1811902))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columncash_no = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1811934), GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncash_no)
            Me.columnrev_txn_no = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1811952), GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrev_txn_no)
            Me.columnrevision_no = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1811976), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrevision_no)
            Me.columnstatus = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1812002), GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstatus)
            Me.columntxn_datetime = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1812018), GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntxn_datetime)
            Me.columncreator_user = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1812046), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncreator_user)
            Me.columnmodified_user = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1812074), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmodified_user)
            Me.columnmodified_datetime = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1812104), GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmodified_datetime)
            Me.columncust_code = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1812142), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncust_code)
            Me.columncust_name = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1812164), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncust_name)
            Me.columnbill_to = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1812186), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbill_to)
            Me.columncontact = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1812204), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncontact)
            Me.columnfax = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1812222), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfax)
            Me.columntel = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1812232), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntel)
            Me.columncust_po_no = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1812242), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncust_po_no)
            Me.columnpay_term = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1812266), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpay_term)
            Me.columnsales_rep = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1812286), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsales_rep)
            Me.columncurrency = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1812308), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncurrency)
            Me.columnship_to = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1812328), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnship_to)
            Me.columnshiptosame = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1812346), GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnshiptosame)
            Me.columnrequest_delivery = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1812370), GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrequest_delivery)
            Me.columnprice_scheme = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1812406), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnprice_scheme)
            Me.columntax_scheme = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1812434), GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntax_scheme)
            Me.columnremark = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1812458), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnremark)
            Me.columndelivery_charges = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1812474), GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndelivery_charges)
            Me.columnless_deposit = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1812510), GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnless_deposit)
            Me.columnnet_amount = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1812538), GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnet_amount)
            Me.columncompany_id = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1812562), GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncompany_id)
            Me.columnreserve_col1 = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1812586), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col1)
            Me.columnreserve_col2 = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1812614), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col2)
            Me.columnreserve_col3 = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1812642), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col3)
            Me.columnreserve_col4 = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1812670), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col4)
            Me.columnreserve_col5 = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1812698), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col5)
            Me.columnreserve_col6 = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1812726), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col6)
            Me.columnreserve_col7 = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1812754), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col7)
            Me.columnreserve_col8 = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1812782), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col8)
            Me.columnreserve_col9 = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1812810), GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col9)
            Me.columnreserve_col10 = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1812838), GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col10)
            Me.columnreserve_col11 = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1812868), GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col11)
            Me.columnreserve_col12 = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1812898), GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col12)
            Me.columnreserve_col13 = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1812928), GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col13)
            Me.columnreserve_col14 = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1812958), GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col14)
            Me.columnreserve_col15 = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1812988), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col15)
            Me.columntxn_tax_amount = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1813018), GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntxn_tax_amount)
            Me.columncash_no.Caption = Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1813050)
            Me.columnrevision_no.MaxLength = 50
            Me.columnstatus.Caption = Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1813082)
            Me.columncreator_user.MaxLength = 50
            Me.columnmodified_user.MaxLength = 50
            Me.columncust_code.MaxLength = 50
            Me.columncust_name.MaxLength = 90
            Me.columnbill_to.MaxLength = 2147483647
            Me.columncontact.MaxLength = 50
            Me.columnfax.MaxLength = 50
            Me.columntel.MaxLength = 50
            Me.columncust_po_no.MaxLength = 50
            Me.columnpay_term.MaxLength = 50
            Me.columnsales_rep.MaxLength = 50
            Me.columncurrency.MaxLength = 50
            Me.columnship_to.MaxLength = 2147483647
            Me.columnprice_scheme.MaxLength = 50
            Me.columntax_scheme.Caption = Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1813104)
            Me.columnremark.MaxLength = 2147483647
            Me.columnreserve_col1.MaxLength = 90
            Me.columnreserve_col2.MaxLength = 90
            Me.columnreserve_col3.MaxLength = 90
            Me.columnreserve_col4.MaxLength = 90
            Me.columnreserve_col5.MaxLength = 90
            Me.columnreserve_col6.MaxLength = 90
            Me.columnreserve_col7.MaxLength = 90
            Me.columnreserve_col8.MaxLength = 90
            Me.columnreserve_col15.MaxLength = 90
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Newsales_cash_masterRow() As sales_cash_masterRow
            Return CType(Me.NewRow,sales_cash_masterRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New sales_cash_masterRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(sales_cash_masterRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.sales_cash_masterRowChangedEvent) Is Nothing) Then
                RaiseEvent sales_cash_masterRowChanged(Me, New sales_cash_masterRowChangeEvent(CType(e.Row,sales_cash_masterRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.sales_cash_masterRowChangingEvent) Is Nothing) Then
                RaiseEvent sales_cash_masterRowChanging(Me, New sales_cash_masterRowChangeEvent(CType(e.Row,sales_cash_masterRow), e.Action))
            End If
        End Sub
        
    End Class
    
End Class
