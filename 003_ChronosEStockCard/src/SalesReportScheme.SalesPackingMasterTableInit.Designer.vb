Option Strict Off
Option Explicit On

Partial Public Class SalesReportScheme
    Inherits Global.System.Data.DataSet
    
    Partial Public Class sales_packing_masterDataTable
        Inherits Global.System.Data.TypedTableBase(Of sales_packing_masterRow)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event sales_packing_masterRowChanged As sales_packing_masterRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event sales_packing_masterRowDeleting As sales_packing_masterRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event sales_packing_masterRowDeleted As sales_packing_masterRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub Addsales_packing_masterRow(ByVal row As sales_packing_masterRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function Addsales_packing_masterRow( _
                    ByVal packing_no As Integer,  _
                    ByVal rev_txn_no As Integer,  _
                    ByVal revision_no As String,  _
                    ByVal status_desc As Integer,  _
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
                    ByVal remark As String,  _
                    ByVal company_id As Integer,  _
                    ByVal multiple_sono As String,  _
                    ByVal pack_by As String,  _
                    ByVal priority As String,  _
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
                    ByVal reserve_col15 As String) As sales_packing_masterRow
            Dim rowsales_packing_masterRow As sales_packing_masterRow = CType(Me.NewRow,sales_packing_masterRow)
            Dim columnValuesArray() As Object = New Object() {packing_no, rev_txn_no, revision_no, status_desc, txn_datetime, creator_user, modified_user, modified_datetime, multiple_cust, cust_code, cust_name, bill_to, contact, fax, tel, cust_po_no, pay_term, sales_rep, currency, ship_to, shiptosame, remark, company_id, multiple_sono, pack_by, priority, reserve_col1, reserve_col2, reserve_col3, reserve_col4, reserve_col5, reserve_col6, reserve_col7, reserve_col8, reserve_col9, reserve_col10, reserve_col11, reserve_col12, reserve_col13, reserve_col14, reserve_col15}
            rowsales_packing_masterRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowsales_packing_masterRow)
            Return rowsales_packing_masterRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As sales_packing_masterDataTable = CType(MyBase.Clone,sales_packing_masterDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New sales_packing_masterDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnpacking_no = MyBase.Columns("packing_no")
            Me.columnrev_txn_no = MyBase.Columns("rev_txn_no")
            Me.columnrevision_no = MyBase.Columns("revision_no")
            Me.columnstatus_desc = MyBase.Columns("status_desc")
            Me.columntxn_datetime = MyBase.Columns("txn_datetime")
            Me.columncreator_user = MyBase.Columns("creator_user")
            Me.columnmodified_user = MyBase.Columns("modified_user")
            Me.columnmodified_datetime = MyBase.Columns("modified_datetime")
            Me.columnmultiple_cust = MyBase.Columns("multiple_cust")
            Me.columncust_code = MyBase.Columns("cust_code")
            Me.columncust_name = MyBase.Columns("cust_name")
            Me.columnbill_to = MyBase.Columns("bill_to")
            Me.columncontact = MyBase.Columns("contact")
            Me.columnfax = MyBase.Columns("fax")
            Me.columntel = MyBase.Columns("tel")
            Me.columncust_po_no = MyBase.Columns("cust_po_no")
            Me.columnpay_term = MyBase.Columns("pay_term")
            Me.columnsales_rep = MyBase.Columns("sales_rep")
            Me.columncurrency = MyBase.Columns("currency")
            Me.columnship_to = MyBase.Columns("ship_to")
            Me.columnshiptosame = MyBase.Columns("shiptosame")
            Me.columnremark = MyBase.Columns("remark")
            Me.columncompany_id = MyBase.Columns("company_id")
            Me.columnmultiple_sono = MyBase.Columns("multiple_sono")
            Me.columnpack_by = MyBase.Columns("pack_by")
            Me.columnpriority = MyBase.Columns("priority")
            Me.columnreserve_col1 = MyBase.Columns("reserve_col1")
            Me.columnreserve_col2 = MyBase.Columns("reserve_col2")
            Me.columnreserve_col3 = MyBase.Columns("reserve_col3")
            Me.columnreserve_col4 = MyBase.Columns("reserve_col4")
            Me.columnreserve_col5 = MyBase.Columns("reserve_col5")
            Me.columnreserve_col6 = MyBase.Columns("reserve_col6")
            Me.columnreserve_col7 = MyBase.Columns("reserve_col7")
            Me.columnreserve_col8 = MyBase.Columns("reserve_col8")
            Me.columnreserve_col9 = MyBase.Columns("reserve_col9")
            Me.columnreserve_col10 = MyBase.Columns("reserve_col10")
            Me.columnreserve_col11 = MyBase.Columns("reserve_col11")
            Me.columnreserve_col12 = MyBase.Columns("reserve_col12")
            Me.columnreserve_col13 = MyBase.Columns("reserve_col13")
            Me.columnreserve_col14 = MyBase.Columns("reserve_col14")
            Me.columnreserve_col15 = MyBase.Columns("reserve_col15")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnpacking_no = New Global.System.Data.DataColumn("packing_no", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpacking_no)
            Me.columnrev_txn_no = New Global.System.Data.DataColumn("rev_txn_no", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrev_txn_no)
            Me.columnrevision_no = New Global.System.Data.DataColumn("revision_no", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrevision_no)
            Me.columnstatus_desc = New Global.System.Data.DataColumn("status_desc", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstatus_desc)
            Me.columntxn_datetime = New Global.System.Data.DataColumn("txn_datetime", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntxn_datetime)
            Me.columncreator_user = New Global.System.Data.DataColumn("creator_user", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncreator_user)
            Me.columnmodified_user = New Global.System.Data.DataColumn("modified_user", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmodified_user)
            Me.columnmodified_datetime = New Global.System.Data.DataColumn("modified_datetime", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmodified_datetime)
            Me.columnmultiple_cust = New Global.System.Data.DataColumn("multiple_cust", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmultiple_cust)
            Me.columncust_code = New Global.System.Data.DataColumn("cust_code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncust_code)
            Me.columncust_name = New Global.System.Data.DataColumn("cust_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncust_name)
            Me.columnbill_to = New Global.System.Data.DataColumn("bill_to", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbill_to)
            Me.columncontact = New Global.System.Data.DataColumn("contact", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncontact)
            Me.columnfax = New Global.System.Data.DataColumn("fax", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfax)
            Me.columntel = New Global.System.Data.DataColumn("tel", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntel)
            Me.columncust_po_no = New Global.System.Data.DataColumn("cust_po_no", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncust_po_no)
            Me.columnpay_term = New Global.System.Data.DataColumn("pay_term", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpay_term)
            Me.columnsales_rep = New Global.System.Data.DataColumn("sales_rep", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsales_rep)
            Me.columncurrency = New Global.System.Data.DataColumn("currency", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncurrency)
            Me.columnship_to = New Global.System.Data.DataColumn("ship_to", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnship_to)
            Me.columnshiptosame = New Global.System.Data.DataColumn("shiptosame", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnshiptosame)
            Me.columnremark = New Global.System.Data.DataColumn("remark", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnremark)
            Me.columncompany_id = New Global.System.Data.DataColumn("company_id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncompany_id)
            Me.columnmultiple_sono = New Global.System.Data.DataColumn("multiple_sono", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmultiple_sono)
            Me.columnpack_by = New Global.System.Data.DataColumn("pack_by", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpack_by)
            Me.columnpriority = New Global.System.Data.DataColumn("priority", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpriority)
            Me.columnreserve_col1 = New Global.System.Data.DataColumn("reserve_col1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col1)
            Me.columnreserve_col2 = New Global.System.Data.DataColumn("reserve_col2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col2)
            Me.columnreserve_col3 = New Global.System.Data.DataColumn("reserve_col3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col3)
            Me.columnreserve_col4 = New Global.System.Data.DataColumn("reserve_col4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col4)
            Me.columnreserve_col5 = New Global.System.Data.DataColumn("reserve_col5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col5)
            Me.columnreserve_col6 = New Global.System.Data.DataColumn("reserve_col6", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col6)
            Me.columnreserve_col7 = New Global.System.Data.DataColumn("reserve_col7", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col7)
            Me.columnreserve_col8 = New Global.System.Data.DataColumn("reserve_col8", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col8)
            Me.columnreserve_col9 = New Global.System.Data.DataColumn("reserve_col9", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col9)
            Me.columnreserve_col10 = New Global.System.Data.DataColumn("reserve_col10", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col10)
            Me.columnreserve_col11 = New Global.System.Data.DataColumn("reserve_col11", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col11)
            Me.columnreserve_col12 = New Global.System.Data.DataColumn("reserve_col12", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col12)
            Me.columnreserve_col13 = New Global.System.Data.DataColumn("reserve_col13", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col13)
            Me.columnreserve_col14 = New Global.System.Data.DataColumn("reserve_col14", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col14)
            Me.columnreserve_col15 = New Global.System.Data.DataColumn("reserve_col15", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col15)
            Me.columnpacking_no.Caption = "Label"
            Me.columnrevision_no.MaxLength = 50
            Me.columnstatus_desc.Caption = "Quantity"
            Me.columncreator_user.MaxLength = 50
            Me.columnmodified_user.MaxLength = 50
            Me.columncust_code.MaxLength = 50
            Me.columncust_name.MaxLength = Integer.MaxValue
            Me.columnbill_to.MaxLength = Integer.MaxValue
            Me.columncontact.MaxLength = 50
            Me.columnfax.MaxLength = 50
            Me.columntel.MaxLength = 50
            Me.columncust_po_no.MaxLength = Integer.MaxValue
            Me.columnpay_term.MaxLength = 50
            Me.columnsales_rep.MaxLength = 50
            Me.columncurrency.MaxLength = 50
            Me.columnship_to.MaxLength = Integer.MaxValue
            Me.columnremark.MaxLength = Integer.MaxValue
            Me.columnmultiple_sono.MaxLength = Integer.MaxValue
            Me.columnpack_by.MaxLength = 90
            Me.columnpriority.MaxLength = 50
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
        Public Function Newsales_packing_masterRow() As sales_packing_masterRow
            Return CType(Me.NewRow,sales_packing_masterRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New sales_packing_masterRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(sales_packing_masterRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent sales_packing_masterRowChanged(Me, New sales_packing_masterRowChangeEvent(CType(e.Row,sales_packing_masterRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent sales_packing_masterRowChanging(Me, New sales_packing_masterRowChangeEvent(CType(e.Row,sales_packing_masterRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent sales_packing_masterRowDeleted(Me, New sales_packing_masterRowChangeEvent(CType(e.Row,sales_packing_masterRow), e.Action))
        End Sub
        
    End Class
    
End Class
